' Defines an exception that carries more than its message: an error code from ExErrorConstants, a
' source module name and an optional Visual Basic ErrObject. Some constructors use a description
' as the message. Others build the message from the code's name, optionally followed by a space
' and extra text. Description returns text assigned later, or else that message. Two shared
' logging flags are kept for all instances, and the shared constructor checks the license before
' the first instance is made.
Option Explicit On

Namespace MIROVAN.UtilityLibrary


#Region "Class - EnhException Class"
''' <summary>
''' Base class to handle all errors
''' </summary>
''' <remarks>This class should be avoided as much as possible.  It is legacy support for when error handling wasn't a huge priority.</remarks>
<System.ComponentModel.LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
Public Class EnhException
    Inherits System.Exception

    ' This enumeration is the basic ErrorConstants enumeration.
    Public Enum ExErrorConstants
        ''' <summary>
        ''' Values run one by one from &amp;H80040001 to &amp;H8004001A. Constructors that take a
        ''' code start the message with the code's name, so NotFound with extra text "Order 7" gives
        ''' "NotFound Order 7".
        ''' </summary>
        InitializationError = &H80040001
        LicensingError = &H80040002
        UnexpectedError = &H80040003
        UnknownError = &H80040004
        LockError = &H80040005
        RecordLocked = &H80040006
        AddNewError = &H80040007
        SaveError = &H80040008
        NotFound = &H80040009
        UpdateError = &H8004000A
        NumberError = &H8004000B
        LoadError = &H8004000C
        Already_Exists = &H8004000D
        ConnectionError = &H8004000E
        DeleteError = &H8004000F
        RefreshError = &H80040010
        SetDataError = &H80040011
        GetDataError = &H80040012
        FetchError = &H80040013
        ExistsError = &H80040014
        SynchronizeError = &H80040015
        ParseError = &H80040016
        WriteError = &H80040017
        DownloadError = &H80040018
        ReadError = &H80040019
        SearchError = &H8004001A
    End Enum

    ''' <summary>
    ''' Left at 0 by constructors that take only a description; no name in ExErrorConstants has the
    ''' value 0.
    ''' </summary>
    Private m_ErrorConstant As ExErrorConstants
    Private m_ErrorObject As ErrObject
    ''' <summary>
    ''' Starts as "" so that overloads which do not store a module still return an empty string, not
    ''' Nothing.
    ''' </summary>
    Private m_SourceModule As String = ""
    Private m_Description As String

    ''' <summary>
    ''' Shared auto-properties: one value serves every instance, so changing either flag affects all
    ''' code that reads it.
    ''' </summary>
    Public Shared Property EventLogging As Boolean = True
    Public Shared Property ErrorLogging As Boolean = True

    ''' <summary>
    ''' If LicenseManager.Validate throws, the failure surfaces as TypeInitializationException and
    ''' the type cannot be used for the rest of the application domain.
    ''' </summary>
    Shared Sub New()
        System.ComponentModel.LicenseManager.Validate(GetType(EnhException))
    End Sub

    ''' <summary>
    ''' Message is the description unchanged; ErrorConstant stays 0 and SourceModule stays "".
    ''' </summary>
    Public Sub New(ByVal DescriptionIn As String,
                   ByVal InnerExceptionIn As Exception)

        MyBase.New(DescriptionIn, InnerExceptionIn)
    End Sub

    Public Sub New(ByVal ErrorConstantIn As EnhException.ExErrorConstants,
                   ByVal SourceModuleIn As String,
                   ByVal InnerExceptionIn As Exception)

        MyBase.New(ErrorConstantIn.ToString, InnerExceptionIn)
        m_ErrorConstant = ErrorConstantIn
        m_SourceModule = SourceModuleIn

    End Sub

    Public Sub New(ByVal ErrorConstantIn As EnhException.ExErrorConstants,
                   ByVal SourceModuleIn As String,
                   ByVal AdditionalTextIn As String,
                   ByVal InnerExceptionIn As Exception)

        ' The space is added even when AdditionalTextIn is empty, giving "SaveError " with a
        ' trailing space.
        MyBase.New(ErrorConstantIn.ToString & " " & AdditionalTextIn, InnerExceptionIn)
        m_ErrorConstant = ErrorConstantIn
        m_SourceModule = SourceModuleIn

    End Sub

    Public Sub New(ByVal DescriptionIn As String,
                   ByVal SourceModuleIn As String,
                   ByVal InnerExceptionIn As Exception)

        ' SourceModuleIn is not stored here, so SourceModule keeps its initial empty string.
        MyBase.New(DescriptionIn, InnerExceptionIn)

    End Sub

    Public Sub New(ByVal ErrorConstantIn As EnhException.ExErrorConstants,
                   ByVal SourceModuleIn As String,
                   ByVal AdditionalTextIn As String,
                   ByVal InnerExceptionIn As Exception,
                   ByVal ErrorObjectIn As ErrObject)

        MyBase.New(ErrorConstantIn.ToString & " " & AdditionalTextIn, InnerExceptionIn)
        m_ErrorConstant = ErrorConstantIn
        m_SourceModule = SourceModuleIn
        m_ErrorObject = ErrorObjectIn

    End Sub

    Public Sub New(ByVal DescriptionIn As String,
                   ByVal SourceModuleIn As String,
                   ByVal InnerExceptionIn As Exception,
                   ByVal ErrorObjectIn As ErrObject)

        MyBase.New(DescriptionIn, InnerExceptionIn)
        m_ErrorObject = ErrorObjectIn

    End Sub

    Public Sub New(ByVal ErrorConstantIn As EnhException.ExErrorConstants,
                   ByVal SourceModuleIn As String,
                   ByVal SourceProcedureIn As String,
                   ByVal AdditionalTextIn As String,
                   ByVal InnerExceptionIn As Exception,
                   ByVal ErrorObjectIn As ErrObject)

        ' SourceProcedureIn is accepted but not kept in any field.
        MyBase.New(ErrorConstantIn.ToString & " " & AdditionalTextIn, InnerExceptionIn)
        m_ErrorConstant = ErrorConstantIn
        m_SourceModule = SourceModuleIn
        m_ErrorObject = ErrorObjectIn

    End Sub

    Public Sub New(ByVal DescriptionIn As String,
                   ByVal SourceModuleIn As String,
                   ByVal SourceProcedureIn As String,
                   ByVal InnerExceptionIn As Exception,
                   ByVal ErrorObjectIn As ErrObject)

        ' Only the description, inner exception and ErrObject are kept; the module and procedure
        ' names are not stored.
        MyBase.New(DescriptionIn, InnerExceptionIn)
        m_ErrorObject = ErrorObjectIn

    End Sub

    Public Sub New(ByVal ErrorConstantIn As EnhException.ExErrorConstants,
                   ByVal SourceModuleIn As String,
                   ByVal AdditionalTextIn As String)

        ' No inner exception is passed, so InnerException is Nothing.
        MyBase.New(ErrorConstantIn.ToString & " " & AdditionalTextIn)
        m_ErrorConstant = ErrorConstantIn
        m_SourceModule = SourceModuleIn

    End Sub

    Public Sub New(ByVal DescriptionIn As String,
                   ByVal SourceModuleIn As String)

        MyBase.New(DescriptionIn)
        m_SourceModule = SourceModuleIn

    End Sub

    Public Property ErrorConstant() As ExErrorConstants
        Get
            Return m_ErrorConstant
        End Get
        Set(ByVal value As ExErrorConstants)
            m_ErrorConstant = value
        End Set
    End Property
    Public Property SourceModule() As String
        Get
            Return m_SourceModule
        End Get
        Set(ByVal value As String)
            m_SourceModule = value
        End Set
    End Property

    Public Shadows Property Description() As String
        Get
            ' Unless a description was set, this reads the base Message, so the value is the text the constructor built.
            If m_Description IsNot Nothing Then Return m_Description
            Return MyBase.Message
        End Get
        Set(ByVal value As String)
            ' Assigning Nothing makes the getter fall back to Message again.
            m_Description = value
        End Set
    End Property
    ''' <summary>
    ''' Nothing unless one of the constructors taking ErrorObjectIn was used; it cannot be set
    ''' afterwards.
    ''' </summary>
    Public ReadOnly Property ErrorObject() As ErrObject
        Get
            Return m_ErrorObject
        End Get
    End Property
End Class
#End Region

End Namespace
