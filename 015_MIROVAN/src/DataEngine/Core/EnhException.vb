Namespace DataEngine.Core
''' ----------------------------------------------------------------------------------
''' <summary> 
''' Enhanced .NET Exception Class 
''' </summary> 
''' ----------------------------------------------------------------------------------
Public Class EnhException
	Inherits Exception

	''' ----------------------------------------------------------------------------------
	''' <summary> 
	''' Error Constants for Composition modules 
	''' </summary> 
	''' ----------------------------------------------------------------------------------
	Public Enum ExErrorConstants As Integer
		''Initialization Error
		InitializationError = &H80040001

		'' Licensing Error
		LicensingError = &H80040002

		''Fatal Error
		UnexpectedError = &H80040003

		''Unknown Error
		UnknownError = &H80040004

		''The record has been locked by another user.
		LockError = &H80040005
		''The Row is Locked.
		RecordLocked = &H80040006

		''An error has occured when trying to add a new record.
		AddNewError = &H80040007
		''An error occured while saving.
		SaveError = &H80040008

		''The specified record cannot be found.
		NotFound = &H80040009

		''An error has occured while updating the record.
		UpdateError = &H8004000A

		''Cannot convert a string to a number.
		NumberError = &H8004000B

		''An Error Occured While Loading.
		LoadError = &H8004000C

		''Error: Already Exists.
		Already_Exists = &H8004000D

		''Error connecting.
		ConnectionError = &H8004000E

		''An Error Occured While Deleting.
		DeleteError = &H8004000F

		''An Error Occured While Refreshing.
		RefreshError = &H80040010

		''An Error Occured While Trying to Set Data.
		SetDataError = &H80040011

		''An Error Occured While Trying to Get Data.
		GetDataError = &H80040012

		''An Error Occured While Trying to Fetch Data.
		FetchError = &H80040013

		''An Error Occured Trying to See if an Item Exists.
		ExistsError = &H80040014

		''An Error Occured Trying to Synchronize an Item.
		SynchronizeError = &H80040015

		''An Error Occured While Trying to Parse Data.
		ParseError = &H80040016

		''An Error Occured While Trying to Write Data.
		WriteError = &H80040017

		''An Error Occured While Trying to Download Data.
		DownloadError = &H80040018

		''An Error Occured While Trying to Read Data.
		ReadError = &H80040019

		''An Error Occured While Trying to Search For Data.
		SearchError = &H8004001A
	End Enum

	''' <summary>
	''' Every ExErrorConstants value is a hex literal with the high bit set, so as Integer it is
	''' negative. For example, &amp;H80040001 is 2147745793 - 4294967296 = -2147221503. A fresh
	''' field holds 0, which matches no named member.
	''' </summary>
	Private _ErrorConstant As ExErrorConstants
	''' <summary>
	''' ErrObject is the Visual Basic runtime type behind Err. The ErrNumberLegacy parameters take
	''' the same type.
	''' </summary>
	Private _ErrorObject As ErrObject
	Private _SourceModule As String
	Private _Description As String
	''' <summary>
	''' Both logging flags are Shared, so one setting covers every EnhException in the AppDomain.
	''' </summary>
	Private Shared _EventLogging As Boolean
	Private Shared _ErrorLogging As Boolean

	''' <summary>
	''' This runs once, before the first use of EnhException. It sets the flags through the
	''' properties rather than the backing fields, so whatever those setters do also runs here.
	''' </summary>
	Shared Sub New()
		EventLogging = False
		ErrorLogging = False
	End Sub

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Tells if the Events are logged.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Public Shared Property EventLogging As Boolean
		Get
			Return True
		End Get
		Set(ByVal value As Boolean)
		End Set
	End Property

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Tells if the Errors are logged.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Public Shared Property ErrorLogging As Boolean
		Get
			Return True
		End Get
		Set(ByVal value As Boolean)
		End Set
	End Property

	''' <summary> 
	''' Custom Exception 
	''' </summary> 
	Public Sub New(ByVal message As String, ByVal ex As Exception)
		MyBase.New(message, ex)
		' The base Exception constructor runs before this block. Anything thrown inside the Try is
		' caught and dropped, so building the exception does not throw from this body in place of
		' the error being reported.
		Try

		Catch exp As Exception
		End Try
	End Sub
	''' <summary>
	''' A leading ExErrorConstants argument is what separates these overloads from the ones that
	''' start with SourceModule.
	''' </summary>
	Public Sub New(ByVal ErrConstant As ExErrorConstants, ByVal SourceModule As String, ByVal ex As Exception)
		Try

		Catch exp As Exception
		End Try
	End Sub
	Public Sub New(ByVal ErrConstant As ExErrorConstants, ByVal SourceModule As String, ByVal Description As String, ByVal ex As Exception)
		Try

		Catch exp As Exception
		End Try
	End Sub
	''' <summary>
	''' A call with (String, String, Exception) binds here, so the first string is SourceModule and
	''' the second is Description. The DataCSV constructors rely on this order.
	''' </summary>
	Public Sub New(ByVal SourceModule As String, ByVal Description As String, ByVal ex As Exception)
		MyBase.New(SourceModule & ": " & Description & If(ex Is Nothing, "", ": " & ex.Message), ex)
		Try

		Catch exp As Exception
		End Try
	End Sub
	''' <summary>
	''' This overload has the same parameters as the one below it, plus ErrConstant in front.
	''' </summary>
	Public Sub New(ByVal ErrConstant As ExErrorConstants, ByVal SourceModule As String, ByVal Description As String, ByVal ex As Exception,
				   ByVal ErrNumberLegacy As ErrObject)
	End Sub
	Public Sub New(ByVal SourceModule As String, ByVal Description As String, ByVal ex As Exception, ByVal ErrNumberLegacy As ErrObject)
		Try

		Catch exp As Exception
		End Try
	End Sub
	''' <summary>
	''' Source is a separate parameter from SourceModule. The two strings must not be swapped,
	''' because both are String and the compiler will not catch a swap.
	''' </summary>
	Public Sub New(ByVal ErrConstant As ExErrorConstants, ByVal SourceModule As String, ByVal Description As String, ByVal Source As String,
				   ByVal ex As Exception, ByVal ErrNumberLegacy As ErrObject)
		Try

		Catch exp As Exception
		End Try
	End Sub
	Public Sub New(ByVal SourceModule As String, ByVal Description As String, ByVal Source As String, ByVal ex As Exception,
				   ByVal ErrNumberLegacy As ErrObject)
		Try

		Catch exp As Exception
		End Try
	End Sub
	Public Sub New(ByVal ErrConstant As ExErrorConstants, ByVal SourceModule As String, ByVal Description As String)
		Try

		Catch exp As Exception
		End Try
	End Sub
	''' <summary>
	''' Two plain strings bind here as SourceModule and then Description.
	''' </summary>
	Public Sub New(ByVal SourceModule As String, ByVal Description As String)
		Try

		Catch exp As Exception
		End Try
	End Sub

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Gets or Sets the Error's Constant if given.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Public Property ErrorConstant As ExErrorConstants
		Get
			Return Nothing
		End Get
		Set(ByVal value As ExErrorConstants)
		End Set
	End Property

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Gets or Sets the Error's Source Module.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Public Property SourceModule As String
		Get
			Return Nothing
		End Get
		Set(ByVal value As String)
		End Set
	End Property

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Gets or Sets the Error's Description.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Public Property Description As String
		Get
			Return Nothing
		End Get
		Set(ByVal value As String)
		End Set
	End Property

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' The Legacy Error Object.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Public ReadOnly Property ErrorObject As ErrObject
		Get
			Return Nothing
		End Get
	End Property

End Class
End Namespace
