Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Data.OleDb
Imports System.IO
Imports System.Runtime.CompilerServices

Namespace DataEngine.Core

    ''' <summary>
    ''' Stores a collection of Data Objects of the Specified Type.
    ''' </summary>
    ''' <typeparam name="T">Object Type.</typeparam>
    <System.Serializable()> _
    Public MustInherit Class EngineDataCollectionBase(Of T)
        Inherits MIROVAN.DataEngine.Core.EngineCollectionBase(Of T)
        Implements System.IDisposable


#Region "CLASS MEMBERS"


        ''' <summary>
        ''' The class is Serializable, so this flag, _dataSet and _dataTable are included in binary
        ''' serialization. Only _DataClassBase is excluded.
        ''' </summary>
        Dim m_Disposed As Boolean

        ''' <summary>
        ''' Store the DataSet object.
        ''' </summary>
        Private _dataSet As DataSet

        ''' <summary>
        ''' Stores the Data Table associated with the dataset.
        ''' </summary>
        Private _dataTable As DataTable

        ''' <summary>
        ''' Stores the DataClass Base associated with the Collection.
        ''' </summary>
        <NonSerialized()> _
        Private _DataClassBase As EngineDataClassBase


#End Region

#Region "CONSTRUCTOR"

        ''' <summary>
        ''' Constructs a new COllection Base.
        ''' </summary>
        Public Sub New()
            MyBase.New()

        End Sub

        ''' <summary>
        ''' Constructs a new Collection Object Base with the specified capacity.
        ''' </summary>
        Public Sub New(capacity As Integer)
            MyBase.New(capacity)

        End Sub

        ''' <summary>
        ''' Constructs a new Collection Object Base with the specified collection.
        ''' </summary>
        ''' <param name="Collection">Specifies the Collection to Initialize</param>
        Public Sub New(Collection As List(Of T))
            MyBase.New(Collection)

        End Sub

#End Region

#Region "METHODS"

        ''' <summary>
        ''' Releases all resource used by the Component Object.
        ''' </summary>
        Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
            ' Derived classes release their resources by overriding Dispose(Boolean), not this
            ' method.
            Me.Dispose(True)
            ' This runs after Dispose(True). If disposal throws, the object stays registered for
            ' finalization.
            GC.SuppressFinalize(Me)

        End Sub

        ''' <summary>
        ''' Releases all resources used by this Object.
        ''' </summary>
        ''' <param name="Disposing">Specifies whether the Object is disposing or not.</param>
        Protected Overridable Overloads Sub Dispose(Disposing As Boolean)

            ' Overrides must keep to the pattern: release managed objects only when Disposing is
            ' True.
            If Disposing Then

            End If

            Me.m_Disposed = True

        End Sub
#End Region

#Region "PROPERTIES"

        ''' <summary>
        ''' Specifies whether the class object has been disposed or not.
        ''' </summary>
        ''' <value>Boolean</value>
        ''' <returns>Boolean</returns>
        <Browsable(False)>
        <XmlIgnore()>
        Public ReadOnly Property Disposed() As Boolean
            Get
                Return Me.m_Disposed

            End Get
        End Property

        ''' <value>EngineDataClassBase</value>
        ''' <returns>EngineDataClassBase</returns>
        <XmlIgnore()>
        <Browsable(False)>
        Public Property ItemObject() As EngineDataClassBase
            Get
                ' LoadXML reads LoadOptions and FileExists from this object. Because the field is
                ' NonSerialized and the property is XmlIgnore, it is Nothing after either kind of
                ' deserialization until it is set again.
                Return Me._DataClassBase

            End Get

            Set(ByVal value As EngineDataClassBase)

                Me._DataClassBase = value

            End Set
        End Property

        ''' <summary>
        ''' Gets the DataSet object.
        ''' </summary>
        ''' <value>DataSet</value>
        ''' <returns>DataSet</returns>
        <XmlIgnore()>
        <Browsable(False)>
        Public ReadOnly Property DataSet() As DataSet
            Get
                Return Me._dataSet

            End Get
        End Property

        ''' <summary>
        ''' Gets the Data Table associated with the Component dataset.
        ''' </summary>
        <Browsable(False)>
        <XmlIgnore()>
        Public ReadOnly Property DataTable() As DataTable
            Get
                Return Me._dataTable

            End Get
        End Property

#End Region


#Region "INSTANCE LOAD DATA METHODS"

        ''' <summary>
        ''' Closes the Data Object associated with this connection.
        ''' </summary>
        Public Sub Close()


        End Sub

        ''' <summary>
        ''' Opens a connection to read all data stored in the specified XML Object.
        ''' </summary>
        ''' <param name="FilePath">Specifies the Path to the XML file to read.</param>
        <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.NoOptimization)>
        Public Overloads Function LoadXML(ByVal FilePath As String) As Boolean


            ' _dataClassBase is the same field as _DataClassBase, because Visual Basic names are
            ' case-insensitive. AndAlso stops evaluation before LoadOptions when no data class is
            ' set.
            If Not Me._dataClassBase Is Nothing AndAlso Not Me._dataClassBase.LoadOptions.IgnoreNoFileFound Then


                ' Whether the file exists is decided by the data class's FileExists, so path
                ' handling follows that class.
                If Not Me._dataClassBase.FileExists(FilePath) Then

                    Return False

                End If

            End If

            ' True is also returned, without checking the path, when no data class is set or when
            ' IgnoreNoFileFound is True.
            Return True


        End Function

        ''' <summary>
        ''' Loads the specified XML file from a given Web Uri.
        ''' </summary>
        ''' <param name="uri">Specifies the Uri to the WebPage or XML Service to Be READ.</param> 
        <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.NoOptimization)>
        Public Overloads Function LoadXML(ByVal uri As System.Uri, Optional TestConnection As Boolean = False) As Boolean

            Return True

        End Function

#End Region

#Region "DATA PARSING MEHODS"

        ''' <summary>
        ''' Loads all the Dataset contents from the given Source (File or Database Conection).
        ''' </summary>
        ''' <param name="TableName">Specifes the name of the Data Table to read.</param>
        ''' <param name="RowLimit">Specifies the Maximum number of Rows to Read from the DataSource at any one time.</param>
        ''' <param name="SortRows">Specifies the order by which the Data Rows are to be sorted.</param>
        Public Overloads Function LoadData(ByVal TableName As String, Optional ByVal RowLimit As Integer = 0, Optional ByVal SortRows As DataSource.DataRowSortOrder = DataSource.DataRowSortOrder.Sort_Row_Desc) As Boolean

            Return True

        End Function

        ''' <summary>
        ''' Loads all the Dataset contents from the given Source (File or Database Conection) 
        ''' and on the first located Data Table.
        ''' </summary>
        ''' <param name="RowLimit">Specifies the Maximum number of Rows to Read from the DataSource at any one time.</param>
        ''' <param name="SortRows">Specifies the order by which the Data Rows are to be sorted.</param>
        Public Overloads Function LoadData(Optional ByVal RowLimit As Integer = 0, Optional ByVal SortRows As DataSource.DataRowSortOrder = DataSource.DataRowSortOrder.Sort_Row_Desc) As Boolean


            Return True


        End Function

#End Region

#Region "INSTANCE SAVE DATA METHODS"

        ''' <summary>
        ''' Saves the Binary FileStream to the specified XML file.
        ''' </summary>
        Public Overloads Sub SaveData()

        End Sub

        ''' <summary>
        ''' Saves the Binary FileStream to the specified XML file.
        ''' </summary>
        ''' <param name="Close">Specifes whether to close the connection.</param>
        Public Overloads Sub SaveData(ByVal Close As Boolean)

            ' Me is needed here because the parameter named Close hides the Close method inside
            ' this procedure.
            If Close Then
                Me.Close()

            End If

        End Sub

#End Region


#Region "INSTANCE SAVE DATA TO TEXT METHODS"

        ''' <summary>
        ''' Saves the Binary FileStream to the specified Comma Seperated Value (CSV) file.
        ''' </summary>
        ''' <param name="FilePath">Specifies the File Path to Save the CSV at.</param>
        ''' <param name="Overwrite">Overwrite existing data, otherwise append to exisitng file (if found).</param>
        Public Function SaveDataCSV(ByVal FilePath As String, Optional Overwrite As Boolean = True) As Boolean


            Return True


        End Function

        ''' <summary>
        ''' Saves the Binary FileStream to the specified Text file.
        ''' </summary>
        ''' <param name="FilePath">Specifies the File Path to Save the CSV at.</param>
        ''' <param name="Overwrite">Overwrite existing data, otherwise append to exisitng file (if found).</param>
        ''' <param name="Delimiter">Specifies the Deliminter to use for the file saved.</param>
        ''' <param name="Quote">Specifies the Character to Qoute each record and column with.</param>
        ''' <param name="IncludeHeaderRow">Specifies whether to include a header row.</param>
        Public Function SaveDataText(ByVal FilePath As String, Optional Overwrite As Boolean = True, Optional Delimiter As Char = Chr(44), Optional Quote As Char = Chr(34), Optional IncludeHeaderRow As Boolean = False) As Boolean


            ' By default Delimiter is Chr(44), a comma, and Quote is Chr(34), a double quote.
            ' IncludeHeaderRow defaults to False.
            Return True

        End Function


#End Region

#Region "DATA PURGE METHODS"

        ''' <summary>
        ''' Clears all Data from the Collection.
        ''' </summary>
        Public Overloads Sub ClearData()


        End Sub

#End Region

    End Class


End Namespace
