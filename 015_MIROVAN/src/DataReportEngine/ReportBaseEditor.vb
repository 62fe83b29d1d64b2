Imports MIROVAN.DataReportEngine

Namespace DataReportEngine

    ''' <summary>Displays a Property Page Editor for the Report Item Base Class.</summary>
    Public Class ReportBaseEditor
        Inherits System.Drawing.Design.UITypeEditor

        ''' <summary>Gets the Type of Editor to use to edit the Property.</summary>
        ''' <param name="context">An <see cref="System.ComponentModel.ITypeDescriptorContext"/> that can be used to gain additional context information.</param>
        ''' <returns>A <see cref="System.Drawing.Design.UITypeEditor"/> <c>EditorStyle</c> enumeration value.</returns>
        Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

            ' The property grid reads this style to choose its button: Modal shows an ellipsis and
            ' DropDown shows an arrow. None shows no button, and then EditValue is never reached.
            Return Nothing

        End Function

        ''' <summary>Displays a Property Page Editor for the Report Item Base Class.</summary>
        ''' <param name="context">An <see cref="System.ComponentModel.ITypeDescriptorContext"/> that can be used to gain additional context information.</param>
        ''' <param name="provider">A service provider object through which editing services can be obtained.</param>
        ''' <param name="value">The Property Value to Edit.</param>
        ''' <returns>The new Property Value Modified by the Property Page Editor.</returns>
        Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext,
                                            ByVal provider As System.IServiceProvider,
                                            ByVal value As Object) As Object

            ' The property grid assigns whatever object is returned here back to the property. To
            ' keep the value unchanged, return s itself.
            Return Nothing

        End Function

    End Class

End Namespace
