' Provides a property-grid type editor for expression content: the grid asks GetEditStyle how to
' present the property, then calls EditValue, whose returned object becomes the property's new
' value.
Namespace DataReportEngine

    Public Class ReportExpressionContentEditor
        Inherits System.Drawing.Design.UITypeEditor

#Region " Methods "

        Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

            Return Nothing

        End Function

        ''' <summary>
        ''' The provider is where the grid's editing services, such as the one for showing dialogs,
        ''' are obtained while the edit runs.
        ''' </summary>
        Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, _
                                            ByVal provider As System.IServiceProvider, _
                                            ByVal value As Object) _
                                                As Object

            Return Nothing

        End Function

#End Region

    End Class

End Namespace
