Imports System
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

Namespace DataReportEngine
''' <summary>
''' Summary description for ReportDataTableFilterEditor.
''' </summary>
Public Class ReportDataTableFilterEditor
    Inherits UITypeEditor


    ''' <summary>
    ''' The designer creates the editor named in the Editor attribute on ReportDataTableFilter by
    ''' reflection, so this public parameterless constructor must remain.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Represents the protected GetEditStyle method for the Report Data Table Filter Editor.
    ''' </summary>
    ''' <param name="context">The type descriptor context for the Report Data Table Filter Editor.</param>
    ''' <returns>The editor style used by the Report Data Table Filter Editor.</returns>
    Public Overloads Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle

    End Function 'GetEditStyle 
    ''' <summary>
    ''' Represents the Edit ValueMethod for the Report Data Table Filter Editor.
    ''' </summary>
    ''' <param name="context">The type descriptor context for the Report Data Table Filter Editor.</param>
    ''' <param name="provider">The service provider for the Report Data Table Filter Editor.</param>
    ''' <param name="value">The value to be edited.</param>
    ''' <returns>The newvalue.</returns>
    Public Overloads Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object
    End Function 'EditValue


End Class 'ReportDataTableFilterEditor
End Namespace
