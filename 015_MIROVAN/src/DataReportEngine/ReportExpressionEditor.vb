' Supplies a property-grid type editor for an expression value; GetEditStyle decides whether the
' grid shows a button or a drop-down, and the grid calls EditValue when the user opens one of
' those.
Namespace DataReportEngine

    Public Class ReportExpressionEditor
        Inherits System.Drawing.Design.UITypeEditor

#Region " Methods "

        Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

            Return Nothing

        End Function

        Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, _
                                            ByVal provider As System.IServiceProvider, _
                                            ByVal value As Object) _
                                                As Object

            Return Nothing

        End Function

#End Region

    End Class

End Namespace
