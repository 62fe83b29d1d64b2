' Adds hyperlink, image-link and value-styling options to a report field, layered on
' ReportFielding and grouped in the property grid by category. ToOutput is declared Shadows, so
' which version runs depends on the declared type of the reference. The Set hooks are overrides,
' so they replace the base hooks through virtual dispatch.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Xml.Serialization

Namespace DataReportEngine
    <Serializable(), XmlType(TypeName:="ReportField"), XmlRoot("ReportField")> Public Class ReportField

        Inherits ReportFielding

#Region " Variables "

        ''' <summary>
        ''' Protected Friend makes it visible to derived types and to the rest of the assembly; it
        ''' defaults to False.
        ''' </summary>
        Protected Friend HasStyle As Boolean

#End Region

#Region " Properties "

        <Category("Link Formatting"), Description("The Report Data Field is a Hyperlink."), DisplayName("Hyperlink")> Public Property HyperLink() As Boolean

        <Category("Link Formatting"), Description("The Report Data Field Hyperlink Target."), DisplayName("Hyperlink Target")> Public Property HyperLinkTarget() As HTML.LinkTargets

        <Category("Link Formatting"), Description("The Report Data Field is an Image Link."), DisplayName("Image Link")> Public Property ImageLink() As Boolean

        ''' <summary>
        ''' Auto-implemented, so it is Nothing until it is assigned or deserialized.
        ''' </summary>
        <Category("Report Field"), Description("The Value Stylings of the Report Field."), DisplayName("Value Stylings"), SizeAttribute(700, 600), Title("Report Value Stylings")> Public Property ValueStylings() As ReportDataTableCellValueStylings

#End Region

#Region " Methods "

        ''' <summary>
        ''' Because of Shadows, a ReportField held in a ReportFielding or ReportFieldBase variable
        ''' runs the base ToOutput, not this one.
        ''' </summary>
        Public Shadows Function ToOutput() As String
            Return Nothing
        End Function

        ''' <summary>
        ''' Empty and without MyBase calls, so the base owner, parent, namespace and item wiring
        ''' does not run for ReportField.
        ''' </summary>
        Public Overrides Sub SetReport(ByVal Owner As Report)

        End Sub

        Public Overrides Sub SetParent(ByVal Parent As ReportBase)

        End Sub

        Public Overrides Sub SetNamespace(ByVal e As String)

        End Sub

        Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase)

        End Sub

        Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object)

        End Sub

#End Region

    End Class

End Namespace
