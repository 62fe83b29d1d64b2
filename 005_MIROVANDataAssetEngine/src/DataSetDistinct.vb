' Holds a distinct setting tied to one table of a data set, made of the table-level distinct
' settings it inherits plus the table's name. A second class keeps a collection of these settings
' bound to a data execution plan. The collection is saved and restored as XML text through
' ToString and LoadString. Each class checks its license once, in its shared constructor, before
' first use.
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports MIROVAN.UtilityLibrary

#Region "DataSetDistinct"

<Serializable(),
 XmlRoot("DataSetDistinct"),
 XmlType(TypeName:="DataSetDistinct"),
 LicenseProvider(GetType(UserLicenseProvider))>
Public Class DataSetDistinct
    Inherits DataTableDistinct

#Region "Private Members"

    Dim pTableName As String

#End Region

#Region "Public Members"

    ''' <summary>
    ''' The name is stored as given; the type converter supplies the table choices offered in a
    ''' property grid.
    ''' </summary>
    <DisplayName("Table Name")>
    <Description("The Name of the Data Table used in the Data Set for the Data Distinct.")>
    <Category("Data Set")>
    <TypeConverter(GetType(DataTablesList))>
    Public Property TableName As String
        Get
            Return pTableName
        End Get
        Set(value As String)
            pTableName = value
        End Set
    End Property


#End Region

#Region "Constructor"

    Public Sub New()
        MyBase.New()

    End Sub

    Shared Sub New()
        ' A failed license check throws from the shared constructor and leaves the type unusable
        ' for the rest of the process.
        LicenseManager.Validate(GetType(DataSetDistinct))
    End Sub

#End Region

#Region "Clear"

    <Browsable(False), XmlIgnoreAttribute()>
    Public Overrides ReadOnly Property IsEmpty As Boolean
        Get
            Return True
        End Get
    End Property

    Overrides Sub Clear()

    End Sub

#End Region


    Public Overrides Function ToString() As String
        Return Nothing
    End Function

End Class


<Serializable(),
 LicenseProvider(GetType(UserLicenseProvider))>
Public Class DataSetDistincts
    Inherits EngineCollectionBase(Of DataSetDistinct)

#Region "Constructors"

    Public Sub New()
        MyBase.New()
    End Sub

    Shared Sub New()
        ' Validated separately from the item type, so each class performs its own license check
        ' the first time it is used.
        LicenseManager.Validate(GetType(DataSetDistincts))
    End Sub

    ''' <summary>
    ''' The data distincts of the given execution plan.
    ''' </summary>
    Public Sub New(ByVal Plan As DataExecutionPlan)
        MyBase.New()
        m_Plan = Plan
    End Sub

    ''' <summary>
    ''' Left out of binary serialization, so a serialized collection carries its distincts without
    ''' the plan, and the field is Nothing after deserializing.
    ''' </summary>
    <NonSerialized()> Private m_Plan As DataExecutionPlan

    ''' <summary>
    ''' The distincts as XML text, as the plan's record keeps them.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return ToXml(Me)
    End Function

    ''' <summary>
    ''' Replaces the distincts with those of the XML text.
    ''' </summary>
    Public Sub LoadString(ByVal Text As String)
        LoadXml(Me, Text)
    End Sub

#End Region

#Region "Contains"

    Public Function Contains(ByVal name As String) As Boolean
        Return True
    End Function


#End Region


#Region "Default Item"

    Default Public Overloads Property Item(ByVal name As String) As DataSetDistinct
        Get
            Return Nothing
        End Get
        Set(value As DataSetDistinct)
        End Set
    End Property

#End Region


#Region "Clean"

    Public Function HasDuplicates() As Boolean
        Return True
    End Function

    Public Function Clean() As Integer
        Return 0
    End Function

#End Region


End Class

#End Region
