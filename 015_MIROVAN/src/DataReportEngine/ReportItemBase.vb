' Base for report items that adds two things to ReportBase: an Enabled switch that starts on, and
' an ErrorOptions choice of Output, Hide or Error. XML attributes fix its serialized type and root
' name as ReportItemBase.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace DataReportEngine
    <XmlType(TypeName:="ReportItemBase"), XmlRoot("ReportItemBase"), Serializable()> Public Class ReportItemBase
        Inherits ReportBase
        Private _enabled As Boolean

        Public Enum ErrorOptions
            Output
            Hide
            [Error]
        End Enum


        ''' <summary>
        ''' Items start enabled, so an item built through this constructor stays enabled unless
        ''' Enabled is set to false afterwards.
        ''' </summary>
        Public Sub New()
            _enabled = True
        End Sub

        <Description("Enables or Disables the Report Item."), Category("Report Item"), DisplayName("Enabled")> _
        Public Overridable Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
            End Set
        End Property


    End Class
End Namespace
