' Extends ReportItem with a Hidden flag, shown in the property grid, and a protected output buffer
' for subclasses. Its XML type and root are both named ReportItemOutput.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Xml.Serialization

Namespace DataReportEngine
    <XmlType(TypeName:="ReportItemOutput"), XmlRoot("ReportItemOutput"), Serializable()> _
        Public Class ReportItemOutput
        Inherits ReportItem

        Private _hidden As Boolean

        ''' <summary>
        ''' The HTML that the item's Build writes and its ToOutput returns.
        ''' </summary>
        Protected strOutput As String

        ''' <summary>
        ''' Overridable so derived items can change how hiding is stored or reported; it is false
        ''' until set.
        ''' </summary>
        <Category("Report Item"), DisplayName("Hidden")> _
        <Description("Builds for Contextual Data but Hides the Report Item Output.")> _
        Public Overridable Property [Hidden] As Boolean
            Get
                Return _hidden
            End Get
            Set(ByVal value As Boolean)
                _hidden = value
            End Set
        End Property

    End Class
End Namespace
