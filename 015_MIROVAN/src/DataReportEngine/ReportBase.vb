Imports System
Imports System.IO
Imports System.Linq
Imports System.Web
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Text.RegularExpressions
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.ComponentModel.Design

Imports Saxon.Api
Imports xsl = System.Xml.Xsl
Imports RTFPipe
Imports MIROVAN.DataReportEngine.ReportProcessor

Namespace DataReportEngine
''' <summary>
''' The ReportBase class is a base class for all Report Item Element Objects.
''' </summary>
<Serializable()> _
<XmlType(TypeName:="ReportBase")> _
<XmlRoot("ReportBase")> _
Public MustInherit Class ReportBase
Inherits EngineClassBase

    ''' <summary>
    ''' This is a plain field, so binary serialization keeps it, unlike the NonSerialized links
    ''' below.
    ''' </summary>
    Private mNamespace As String
    ''' <summary>
    ''' NonSerialized applies only to the next field. Without it, binary-serializing one element
    ''' would also pull in the whole owning Report, or fail if Report is not serializable. After
    ''' deserialization this field is Nothing until the owner is set again.
    ''' </summary>
    <NonSerialized()> _
    Protected m_Report As Report
    ''' <summary>
    ''' The parent link points back up the element tree. NonSerialized stops one element from
    ''' dragging its ancestors into the stream, and the field reads back as Nothing.
    ''' </summary>
    <NonSerialized()> _
    Protected m_Parent As ReportBase
    ''' <summary>
    ''' Typed as Object, so it may hold a value that cannot be serialized. NonSerialized keeps it
    ''' out of the stream, and it comes back as Nothing.
    ''' </summary>
    <NonSerialized()> _
    Private mContextItem As Object

    ''' <summary>
    ''' The Report Properties Page Editor for the Report Item.
    ''' </summary>
    Public Const EditorDescription As String = "The Report Properties Page Editor for the Report Item."

    ''' <summary>
    ''' Not marked NonSerialized, so the index survives binary serialization while mContextItem
    ''' comes back as Nothing. After a round trip, do not assume the index still refers to a live
    ''' context item.
    ''' </summary>
    Private mContextIndex As Integer


    ''' <summary>
    ''' The Report Base Constructor.
    ''' </summary>
    Public Sub New()
    End Sub


    ''' <summary>
    ''' The Report Base Constructor with a Report.
    ''' </summary>
    ''' <param name="Owner">The Report that owns the Report Item.</param>
    Public Sub New(ByVal Owner As Report)
        ' Unlike the parameterless constructor, this one calls SetDBNullValues. The call runs
        ' before m_Report is assigned, so nothing it does to the fields can overwrite the owner
        ' stored below.
        SetDBNullValues(Me)
        ' The owner is stored as given, with no Nothing check. The parent and context item stay
        ' unset.
        Me.m_Report = Owner
    End Sub

    ''' <summary>
    ''' The Report Owner of the Report Base Item.
    ''' </summary>
    <Browsable(False)> _
    <XmlIgnore()> _
    Public Property Report As Report
        Get
            Return m_Report
        End Get
        Protected Set(value As Report)
            m_Report = value
        End Set
    End Property

    ''' <summary>
    ''' The Report Base Item Parent.
    ''' </summary>
    <Browsable(False)> _
    <XmlIgnore()> _
    Public Property Parent As ReportBase
        Get
            Return m_Parent
        End Get
        Protected Set(value As ReportBase)
            m_Parent = value
        End Set
    End Property

    ''' <summary>
    ''' The Context Item of the Report Base XML Element.
    ''' </summary>
    <Browsable(False)> _
    <XmlIgnore()> _
    Public Overridable Property ContextItem As Object
        Get
        End Get
        Set(value As Object)
        End Set
    End Property


    ''' <summary>
    ''' The Context Index of the Report Base XML Element.
    ''' </summary>
    <Browsable(False)> _
    <XmlIgnore()> _
    Public Overridable Property ContextIndex As Integer
        Get
        End Get
        Set(value As Integer)
        End Set
    End Property

    ''' <summary>
    ''' Overrides the Element Namespace.
    ''' </summary>
    ''' <param name="nameSpace">The Namespace of the Element.</param>
    Public Overridable Sub SetNamespace(ByVal [nameSpace] As String)
        mNamespace = [nameSpace]
    End Sub

    ''' <summary>
    ''' Returns the custom Report Base Namespace.
    ''' </summary>
    Public Overridable Function GetNamespace() As String
        Return mNamespace
    End Function

    ''' <summary>
    ''' Sets the Report Owner for the Report Base Item.
    ''' </summary>
    Public Overridable Sub SetReport(ByVal Owner As Report)
        m_Report = Owner
    End Sub

    ''' <summary>
    ''' Sets the Parent Report Base Element.
    ''' </summary>
    Public Overridable Sub SetParent(ByVal Owner As ReportBase)
        m_Parent = Owner
    End Sub

    ''' <summary>
    ''' Sets the Context Item.
    ''' </summary>
    Public Overridable Sub SetContextItem(ByVal Item As Object)
        mContextItem = Item
    End Sub

    ''' <summary>
    ''' Returnes the Context Item.
    ''' </summary>
    Public Overridable Function GetContextItem() As Object
        Return mContextItem
    End Function

    ''' <summary>
    ''' Returns the Parent Context Item.
    ''' </summary>
    Public Overridable Function GetParentContextItem() As Object
    End Function

    ''' <summary>
    ''' Sets the Report Base Item Report and Parent Items.
    ''' </summary>
    Public Overridable Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase)
        SetReport(Owner)
        SetParent(Parent)
    End Sub

    ''' <summary>
    ''' Sets the Report Base Report and Context Item.
    ''' </summary>
    Public Overridable Sub SetItem(ByVal Owner As Report, ByVal contextItem As Object)
    End Sub

    ''' <summary>
    ''' Sets the Report, Parent ReportBase and Context Item for the Report Element.
    ''' </summary>
    Public Overridable Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object)
        SetItem(Owner, Parent)
        SetContextItem(contextItem)
    End Sub

    ''' <summary>
    ''' Sets the Report, Parent ReportBase and Context Item and Report Element for the Report Element.
    ''' </summary>
    Public Overridable Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object, ByVal contextValue As String)
    End Sub


    ''' <summary>
    ''' Gives each property of the item that declares a default value (DefaultValueAttribute) that
    ''' value, so a new element starts from its documented defaults rather than from empty fields.
    ''' </summary>
    Protected Shared Sub SetDBNullValues(ByVal item As Object)
        For Each prop As PropertyDescriptor In TypeDescriptor.GetProperties(item)
            If Not prop.IsReadOnly AndAlso prop.Attributes(GetType(DefaultValueAttribute)) IsNot Nothing AndAlso prop.CanResetValue(item) Then
                prop.ResetValue(item)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Raises PropertyChanged for the named property.
    ''' </summary>
    Protected Sub NotifyPropertyChanged(ByVal propertyName As String)
        OnPropertyChanged(propertyName)
    End Sub

    ''' <summary>
    ''' Determines whether the Report Base is within the Default ReportBase Namespace.
    ''' </summary>
    Public Function HasNamespace() As Boolean
        ' Always returns True, whatever mNamespace holds. The method is not Overridable, so
        ' derived types cannot change this.
        Return True
    End Function


    ''' <summary>
    ''' Creates a deep copy of current Report Base Object.
    ''' </summary>
    Public Overridable Function CopyItem() As ReportBase
        ' The base version returns Nothing. Callers must handle Nothing unless the derived type
        ' overrides this with a real deep copy.
        Return Nothing
    End Function


    ''' <summary>
    ''' Evaluates the XPath Expression on the current Report Base Context
    ''' </summary>
    ''' <param name="xpath">The XPath Expression to Evaluate</param>
    ''' <param name="guid">The optional GUID for the XPath Expression</param>
    ''' <param name="name">The optional Name for the XPath Expression</param>
    ''' <returns>A String.</returns>
    Public Function EvaluateXQuery(ByVal xpath As String, Optional ByVal guid As String = "", Optional ByVal name As String = "") As String
        If m_Report Is Nothing Then Return Nothing
        Return m_Report.EvaluateExpression(xpath)
    End Function


    ''' <summary>
    ''' Evaluates the Python Expression on the current Report Base Context
    ''' </summary>
    ''' <param name="script">The Python Expression to Evaluate</param>
    ''' <param name="guid">The optional GUID for the Python Expression</param>
    ''' <param name="name">The optional Name for the Python Expression</param>
    ''' <returns>A String.</returns>
    Public Function EvaluatePython(ByVal script As String, Optional ByVal guid As String = "", Optional ByVal name As String = "") As String

    End Function


    ''' <summary>
    ''' Returns the Report Base Element as a RDL String.
    ''' </summary>
    Public Function GetRDL() As String
    End Function


    ''' <summary>
    ''' Sets the RDL of the Report.
    ''' </summary>
    Public Function SetRDL(ByVal Value As String) As ReportBase
    End Function


    ''' <summary>
    ''' Validates the current Report RDL Definition against the current RDL Schema Definition.
    ''' </summary>
    Public Function ValidateRDL(ByVal RDL As String) As Boolean

    End Function


    ''' <summary>
    ''' Validates the current Report Element RDL against the specified Report Schema Type.
    ''' </summary>
    Public Shared Function ValidateRDL(ByVal ReportRDL As String, ByVal ReportBaseType As Type) As Boolean

    End Function


    ''' <summary>
    ''' Reads the File into the Current Report and returns the RDL Definition for the Report.
    ''' </summary>
    ''' <param name="FileName">The Source URL of the file to Read.</param>
    Public Function ReadFile(ByVal FileName As System.Uri) As String

    End Function

    ''' <summary>
    ''' Reads the File into the Current Report and returns the RDL Definition for the Report.
    ''' </summary>
    ''' <param name="FileName">The Source Path of the file to Read.</param>
    Public Function ReadFile(ByVal FileName As String) As String

    End Function


    ''' <summary>
    ''' Returns the File URI of the specified File Path.
    ''' </summary>
    Public Function GetFileURI(ByVal filePath As String) As System.Uri
    End Function


    ''' <summary>
    ''' Returns the Data Format for the current Report Item.
    ''' </summary>
    Public Function GetDataFormat(Optional ByVal guid As String = "") As ReportDataFormat
    End Function


    ''' <summary>
    ''' Get the Data Formats from the current Report Base.
    ''' </summary>
    ''' <returns>An array of Data Formats defined for the current Report Base.</returns>
    Public Function GetDataFormats(guid As String) As ReportDataFormats
    End Function


    ''' <summary>
    ''' Gets the lowest level Parent Report Section for the Report Control.
    ''' </summary>
    ''' <returns>A Report Section.</returns>
    Public Function GetParentSection() As ReportSection
    End Function


    ''' <summary>
    ''' Gets the lowest level Parent Report Group for the Report Control.
    ''' </summary>
    ''' <returns>A Report Group.</returns>
    Public Function GetParentGroup() As ReportGroup
    End Function


    ''' <summary>
    ''' Returns the lowest level Parent Group or Section Container for the Report Item.
    ''' </summary>
    ''' <returns>The nearest parent that contains child Report Items.</returns>
    Public Function GetParentContainer(Optional ByVal guid As String = "") As ReportContainer
    End Function


    ''' <summary>
    ''' Returns the lowest level Parent Group or Section Container for the Report Item.
    ''' </summary>
    ''' <returns>The nearest parent that contains child Report Items.</returns>
    Public Function GetParentContainer(ByVal guid As Guid) As ReportContainer
    End Function


    ''' <summary>
    ''' Get the Parent Report Item for the current Report Item Element.
    ''' </summary>
    ''' <returns>A Report Item.</returns>
    Public Function GetParent() As ReportBaseItem
    End Function


    ''' <summary>
    ''' Gets a Report Item within the current Report Base Control Container from the Report Item GUID..
    ''' </summary>
    ''' <param name="guid">The GUID of the Report Item to get.</param>
    Public Function GetReportItem(ByVal guid As String) As ReportItem

    End Function


    ''' <summary>
    ''' Gets a Report Item within the current Report Base Control Container from the Report Item GUID..
    ''' </summary>
    ''' <param name="owner">The Report Container that owns the Report Item.</param>
    ''' <param name="guid">The GUID of the Report Item to get.</param>
    Private Function GetReportItem(ByVal owner As ReportContainer, ByVal guid As String) As ReportItem
    End Function


    ''' <summary>
    ''' Gets a Report Item within the current Report Base Control Container from the Report Item GUID..
    ''' </summary>
    ''' <param name="guid">The GUID of the Report Item to get.</param>
    Public Function GetReportItem(ByVal guid As Guid) As ReportItem
    End Function


    ''' <summary>
    ''' Gets a Report Item within the current Report Base Control Container from the Report Item GUID..
    ''' </summary>
    ''' <param name="owner">The Report Container that owns the Report Item.</param>
    ''' <param name="guid">The GUID of the Report Item to get.</param>
    Private Function GetReportItem(ByVal owner As ReportContainer, ByVal guid As Guid) As ReportItem
    End Function


End Class


''' <summary>
''' Derives from ExpandableObjectConverter, so the property grid shows a report element's own
''' properties as an expandable node. The background image and barcode converters inherit this
''' behaviour.
''' </summary>
Public Class ReportBasePropertiesConverter
Inherits ExpandableObjectConverter

    ''' <summary>
    ''' Clears the Report Engine Base Class for Serialization.
    ''' </summary>
    Public Function CheckClear(item As EngineClassBase) As EngineClassBase
    End Function

End Class
End Namespace
