Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Design
Imports Microsoft.VisualBasic

Namespace DataReportEngine

    ''' <summary>
    ''' The Report Table of Contents Item as a Report Section.
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable(), _
    TypeConverter(GetType(ReportTOCItemPropertiesConverter)), _
    XmlType("ReportSectionTOC"), _
    XmlRoot("ReportSectionTOC")> Public Class ReportSectionTOC
        Inherits ReportTOCItem

        ''' <summary>
        ''' The option to Display an Index for the Report Table of Contents Item. Overrides the Report TOC Index.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("The option to Display an Index for the Report Table of Contents Item. Overrides the Report TOC Index."), _
        DisplayName("Indexing"), _
        RefreshProperties(RefreshProperties.All), _
        Category("Report TOC")> Public Property Index As ReportTOCIndex

        ''' <summary>
        ''' The Report Horizontal Ruler either Above, Below or Both.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Description("The Report Horizontal Ruler either Above, Below or Both."), _
        DisplayName("Horizontal Ruler"), _
        Category("Report TOC")> Public Property Ruler As ReportHorizontalRuler

        ''' <summary>
        ''' Sets the Collection for the Report Table of Contents Item.
        ''' </summary>
        ''' <param name="Owner">The Report for the Report Table of Contents Item.</param>
        ''' <remarks></remarks>
        Public Overrides Sub SetReport(Owner As Report)
            ' A pure pass-through. The TOC item keeps the report exactly as ReportTOCItem does, so
            ' changes to report binding belong in the base.
            MyBase.SetReport(Owner)
        End Sub

        ''' <summary>
        ''' Sets the Parent for the Report Table of Contents Item.
        ''' </summary>
        ''' <param name="Parent">The Parent for the Report Table of Contents Item.</param>
        ''' <remarks></remarks>
        Public Overrides Sub SetParent(Parent As ReportBase)
            ' Parent handling is inherited unchanged. Index and Ruler are not re-parented here, so
            ' they get no report or parent from this call.
            MyBase.SetParent(Parent)
        End Sub

        ''' <summary>
        ''' Sets the Namespace for the Report Table of Contents Item.
        ''' </summary>
        ''' <param name="e">The Namespace for the Report Table of Contents Item.</param>
        ''' <remarks></remarks>
        Public Overrides Sub SetNamespace(e As String)
            ' The namespace argument is passed through untouched, with no fallback value of its
            ' own.
            MyBase.SetNamespace(e)
        End Sub

        ''' <summary>
        ''' Sets the Item for the Report Table of Contents Item.
        ''' </summary>
        ''' <param name="Owner">The Report for the Report Table of Contents Item.</param>
        ''' <param name="Parent">The Parent for the Report Table of Contents Item.</param>
        ''' <remarks></remarks>
        Public Overrides Sub SetItem(Owner As Report, Parent As ReportBase)
            ' This is the two-argument form. The three-argument overload below is a separate
            ' override and does not route through this one.
            MyBase.SetItem(Owner, Parent)
        End Sub

        ''' <summary>
        ''' Sets the Item for the Report Table of Contents Item.
        ''' </summary>
        ''' <param name="Owner">The Report for the Report Table of Contents Item.</param>
        ''' <param name="Parent">The Parent for the Report Table of Contents Item.</param>
        ''' <param name="contextItem">The Source Object for the Report Table of Contents Item.</param>
        ''' <remarks></remarks>
        Public Overrides Sub SetItem(Owner As Report, Parent As ReportBase, contextItem As Object)
            ' The source object is handed to the base as is, with no type check or null check at
            ' this level.
            MyBase.SetItem(Owner, Parent, contextItem)
        End Sub

    End Class

    ''' <summary>
    ''' Class for the User-Interface Type Editor for the Report Table of Contents Item.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ReportSectionTOCEditor
        Inherits UITypeEditor

        ''' <summary>
        ''' Gets the Edit Style for the Report User-Interface Type Editor.
        ''' </summary>
        ''' <param name="context">The object's Context.</param>
        ''' <returns>The Edit style as an UITypeEditorEditStyle Value.</returns>
        ''' <remarks></remarks>
        Public Overrides Function GetEditStyle(context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            ' UITypeEditor's default edit style is None, so the property grid shows no drop-down
            ' or dialog button for this editor.
            Return MyBase.GetEditStyle(context)
        End Function

        ''' <summary>
        ''' Allows the Edit Value to be either Nothing or the Report Item.
        ''' </summary>
        ''' <param name="context">The object's Context.</param>
        ''' <param name="provider">The Service Provider.</param>
        ''' <param name="value">The Object to be edited.</param>
        ''' <returns>The Edited Object.</returns>
        ''' <remarks></remarks>
        Public Overrides Function EditValue(context As System.ComponentModel.ITypeDescriptorContext, provider As System.IServiceProvider, value As Object) As Object
            ' The base UITypeEditor returns the incoming value unchanged. Editing through this
            ' editor therefore never alters the TOC item.
            Return MyBase.EditValue(context, provider, value)
        End Function

    End Class

End Namespace
