' Adds a left-or-right placement beside paragraph text to ReportImaging, edited in the grid
' through ReportImagingEditor. ReportParagraphImages is the matching typed collection.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace DataReportEngine
''' <summary>
''' Placing the Editor attribute on the class means any property typed as ReportParagraphImage opens
''' ReportImagingEditor.
''' </summary>
<Serializable()> _
<XmlRoot("ReportParagraphImage")> _
<XmlType(TypeName:="ReportParagraphImage")> _
<Editor(GetType(ReportImagingEditor), GetType(System.Drawing.Design.UITypeEditor))> _
Public Class ReportParagraphImage
    Inherits ReportImaging

#Region "Class Property Declarations"
    Private mvarPosition As OutputPositions
#End Region

    <Category("Report Output"), Description("The Report Paragraph Image Position as Left or Right of the Text."), DisplayName("Image Position")> _
    Public Property Position() As OutputPositions
        Get
            Return Me.mvarPosition
        End Get
        Set(ByVal value As OutputPositions)
            Me.mvarPosition = value
        End Set
    End Property
End Class
''' <summary>
''' Inherits all list behaviour. Only the XML element and type names are added.
''' </summary>
<Serializable()> _
<XmlRoot("ReportParagraphImages")> _
<XmlType(TypeName:="ReportParagraphImages")> _
Public Class ReportParagraphImages
    Inherits EngineCollectionBase(Of ReportParagraphImage)

End Class
End Namespace
