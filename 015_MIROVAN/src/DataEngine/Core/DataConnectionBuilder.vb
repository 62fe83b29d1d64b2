Imports System.ComponentModel
Imports System.Xml.Serialization

Imports System.Data.Common
Imports System.Windows.Forms.Design
Imports System.IO

Imports MIROVAN.DataEngine.Core.Engine

Imports MIROVAN.DataURIHelper
Imports MIROVAN.DataURIHelper.DataURIBuilder


Namespace DataEngine.Core

    ''' <summary>
    ''' The Connection Builder Class for the Data Connection Object.
    ''' </summary>
    <Serializable()>
    Public Class DataConnectionBuilder : Inherits EngineClassBase

        ''' <summary>
        ''' dbBuilder is created with the instance, and Clear replaces it with a new, empty builder.
        ''' </summary>
        Private dbBuilder As New DbConnectionStringBuilder()
        Private dsType As DataSourceTypes
        Private conString As String
        Private connUserID As String
        Private userPass As String

        ''' <summary>
        ''' Constructor.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub


        ''' <summary>
        ''' Constructor.
        ''' </summary>
        Public Sub New(ByVal dataType As DataSourceTypes)
            dsType = dataType
        End Sub


        ''' <summary>
        ''' Constructor.
        ''' </summary>
        Public Sub New(ByVal dataType As DataSourceTypes, ByVal connString As String)
            dsType = dataType
            Me.ConnectionString = connString
        End Sub


        ''' <summary>
        ''' Releases the resources used by the Data Connection Builder.
        ''' </summary>
        ''' <param name="disposing">True to release managed resources.</param>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            MyBase.Dispose(disposing)
            ' Finalization is suppressed after the base cleanup on every call, so no finalizer
            ' runs once Dispose has been called.
            GC.SuppressFinalize(Me)
        End Sub


        ''' <summary>
        ''' Gets the Database Connection String Builder.
        ''' </summary>
        <Browsable(False), XmlIgnore()>
        Public ReadOnly Property DBConnectionStringBuilder As DbConnectionStringBuilder
            Get
                Return dbBuilder
            End Get
        End Property


        ''' <summary>
        ''' Gets or Sets the Data Source Type.
        ''' </summary>
        <Category("Data Source"), DefaultValue(GetType(DataSourceTypes), "Microsoft SQL Server"),
         Description("Gets or sets the Data Source Type associated with the Data Connection."),
         DisplayName("Data Source Type")>
        Public Property DataSourceType As DataSourceTypes
            Get
                ' HasType and the Is properties below test this same dsType.
                Return dsType
            End Get
            Set(ByVal kind As DataSourceTypes)
                dsType = kind
            End Set
        End Property


        ''' <summary>
        ''' Returns a Value indicating if Data Connection Type has been set.
        ''' </summary>
        <Browsable(False), XmlIgnore()>
        Public ReadOnly Property HasType() As Boolean
            Get
                Return DbConnHasType(dsType)
            End Get
        End Property


        ''' <summary>
        ''' Returns a Value indicating if Data Source is a Data File.
        ''' </summary>
        <Browsable(False), XmlIgnore()>
        Public ReadOnly Property IsDataFile() As Boolean
            Get
                Return DbSourceIsDataFile(dsType)
            End Get
        End Property


        ''' <summary>
        ''' Returns a Value indicating if Data Source is a Web Service.
        ''' </summary>
        <Browsable(False), XmlIgnore()>
        Public ReadOnly Property IsWebService() As Boolean
            Get
                Return DbSourceIsWebService(dsType)
            End Get
        End Property


        ''' <summary>
        ''' Returns a Value indicating if Data Source is a Database.
        ''' </summary>
        <Browsable(False), XmlIgnore()>
        Public ReadOnly Property IsDatabase() As Boolean
            Get
                Return DbSourceIsDatabase(dsType)
            End Get
        End Property


        ''' <summary>
        ''' Gets or Sets the Connection String for the Data Connection Builder.
        ''' </summary>
        <Category("Data Source"), DisplayName("Connection String"),
         Description("Gets or sets the Connection String associated with the Data Connection.")>
        Public Property ConnectionString As String
            Get
                Return conString
            End Get
            Set(ByVal connstring As String)
                ' Setting the text parses it into dbBuilder, whose keys the name lookups read.
                ' SetKey does not change this text.
                Me.conString = connstring
                dbBuilder.ConnectionString = connstring
            End Set
        End Property


        ''' <summary>
        ''' Gets the Data Server Name for the Data Connection.
        ''' </summary>
        <Category("Data Connection"), Description("The Name of the Data Server or Data Source used in the Connection String."),
         DisplayName("Data Server Name"), [ReadOnly](True)>
        Public ReadOnly Property DataServerName() As String
            Get
                ' The indexer throws ArgumentException when the key is absent. The base
                ' DbConnectionStringBuilder has no synonyms, so "server" and "Data Source" are
                ' separate keys.
                Return dbBuilder("server")
            End Get
        End Property


        ''' <summary>
        ''' Gets the Database Name for the Connection String.
        ''' </summary>
        <Category("Data Connection"), Description("The Database to be used in the Data Connection."),
         DisplayName("Database Name"), [ReadOnly](True)>
        Public ReadOnly Property DatabaseName() As String
            Get
                Return dbBuilder("database")
            End Get
        End Property


        ''' <summary>
        ''' Gets the Connection Validity.
        ''' </summary>
        <Browsable(False), XmlIgnore()>
        Public ReadOnly Property IsValid() As Boolean
            Get
                Return DbConnValid(dsType, conString)
            End Get
        End Property


        ''' <summary>
        ''' Gets or Sets the User ID for the Data Connection Builder.
        ''' </summary>
        <Category("Data Connection"), Description("The User ID of the Security Credentials for the Data Connection."),
         DisplayName("User ID"), [ReadOnly](True)>
        Public Property UserID() As String
            Get
                Return connUserID
            End Get
            Set(ByVal id As String)
                ' The User ID is kept apart from dbBuilder, so setting it adds no key to the
                ' connection string.
                connUserID = id
            End Set
        End Property


        ''' <summary>
        ''' Gets or Sets the User Password for the Data Connection Builder.
        ''' </summary>
        <Category("Data Connection"), Description("The Password of the Security Credentials for the Data Connection."),
         DisplayName("User Password"), [ReadOnly](True), PasswordPropertyText(True)>
        Public Property UserPassword() As String
            Get
                Return userPass
            End Get
            Set(value As String)
                userPass = value
            End Set
        End Property


        ''' <summary>
        ''' Gets the Data File URI from the Data Connection.
        ''' </summary>
        Public Function GetDataFileURI() As String
            ' New Uri throws when the Data Source value is Nothing or is not an absolute URI.
            Dim uriBuilder As DataURIBuilder = New DataURIBuilder(New Uri(GetDataSourceName()))

            ' The key's text is converted numerically to URIOptions, so it must hold numeric text
            ' or the conversion throws.
            uriBuilder.Options = CType(GetSecurityInfo(), DataURIBuilder.URIOptions)

            GetDataFileURI = uriBuilder.ToString
            uriBuilder.Dispose()
            uriBuilder = Nothing
        End Function
        ''' <summary>
        ''' Gets the Value for a Connection String Property Key.
        ''' </summary>
        ''' <param name="key">String parameter</param>
        Public Function GetKey(ByVal key As String) As String
            Dim value As String

            ' Unlike the indexer, a missing key makes this return Nothing instead of throwing.
            If dbBuilder.TryGetValue(key, value) Then
                GetKey = value
            End If
        End Function
        Private Function GetDataSourceName() As String
            Return dbBuilder("Data Source")
        End Function
        Private Function GetSecurityInfo() As String
            Return dbBuilder("Persist Security Info")
        End Function


        ''' <summary>
        ''' Sets the Value for a Connection String Property Key.
        ''' </summary>
        Public Sub SetKey(ByVal key As String, ByVal value As String)
            ' This adds the key or replaces its value. A value of Nothing removes the key.
            ' conString is not updated.
            dbBuilder(key) = value
        End Sub


        ''' <summary>
        ''' Clears the Data Connection.
        ''' </summary>
        Public Sub Clear()
            ' UserID and UserPassword survive Clear. Only the string, the key builder and the type
            ' are reset.
            conString = ""
            dbBuilder = New DbConnectionStringBuilder()
            dsType = DataSourceTypes.Null_Data
        End Sub

    End Class


End Namespace
