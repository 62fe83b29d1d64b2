' Property-grid editor that requests the modal edit style, so the grid offers a button that opens
' a dialog. EditValue hands everything to the base UITypeEditor, which returns the value it was
' given.
Imports System
Imports System.ComponentModel
Imports System.Drawing.Design


Namespace DataReportEngine

Public Class ReportConstantContentEditor
    Inherits System.Drawing.Design.UITypeEditor

#Region " Constructors "

    Public Sub New()
        MyBase.New
    End Sub

#End Region

#Region " Procedures "

    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        Return System.Drawing.Design.UITypeEditorEditStyle.Modal
    End Function

    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

        Return MyBase.EditValue(context, provider, value)

    End Function

#End Region

End Class

End Namespace
