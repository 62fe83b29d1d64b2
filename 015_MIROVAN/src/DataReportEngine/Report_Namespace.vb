' Defines a report namespace entry: a serializable report item that holds a prefix, a URI and a
' default flag. The category, description and display-name attributes present it in a property
' grid, and the XML attributes fix its element names. IsValid and Editor are excluded from
' serialization. ReportNamespaces is the typed collection that holds these entries under its own
' XML root name.
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports MIROVAN.ExprEvalEngine

Namespace DataReportEngine
<Serializable()> _
<XmlRoot("ReportNamespace")> _
<XmlType(TypeName:="ReportNamespace")> _
Public Class ReportNamespace
    Inherits ReportItem

#Region "Class Property Declarations"
    Private mvarPrefix As String
    Private mvarURI As String
    Private mvarIsDefault As Boolean
#End Region

    <Category("Report Namespace"), Description("The Prefix of the Namespace."), DisplayName("Prefix")> _
    Public Property Prefix() As String
        Get
            Return Me.mvarPrefix
        End Get
        Set(ByVal value As String)
            Me.mvarPrefix = value
        End Set
    End Property


    <Category("Report Namespace"), Description("The URI of the Namespace."), DisplayName("URI")> _
    Public Property URI() As String
        Get
            Return Me.mvarURI
        End Get
        Set(ByVal value As String)
            Me.mvarURI = value
        End Set
    End Property

    <Category("Report Namespace"), Description("Enables the Namespace as the Report Default."), DisplayName("Default")> _
    Public Property IsDefault() As Boolean
        Get
            Return Me.mvarIsDefault
        End Get
        Set(ByVal value As Boolean)
            Me.mvarIsDefault = value
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the property grid and from XML output, and it returns True for every instance.
    ''' </summary>
    <Browsable(False)> _
    <XmlIgnore()> _
    Public ReadOnly Property IsValid() As Boolean
        Get
            Return True
        End Get
    End Property
    ''' <summary>
    ''' The getter returns Nothing and the setter discards its value. The Editor attribute makes the
    ''' grid row open ReportBaseEditor, and XmlIgnore keeps the row out of serialized reports.
    ''' </summary>
    <Category("Report Item"), Description("The Report Properties Page Editor for the Report Item."), _
    DisplayName("Editor"), XmlIgnore(), _
    Editor(GetType(ReportBaseEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Overloads Property Editor() As ReportNamespace
        Get
            Return Nothing
        End Get
        Set(ByVal value As ReportNamespace)
        End Set
    End Property

End Class
''' <summary>
''' All list behaviour comes from EngineCollectionBase. This class only supplies the
''' ReportNamespaces XML element and type names.
''' </summary>
<Serializable()> _
<XmlRoot("ReportNamespaces")> _
<XmlType(TypeName:="ReportNamespaces")> _
Public Class ReportNamespaces
    Inherits EngineCollectionBase(Of ReportNamespace)

End Class
End Namespace
