#Region "Imports"

Imports System.Drawing
Imports System
Imports System.ComponentModel

#End Region

Namespace MIROVAN.UtilityLibrary
#Region "RtfWriter"

    ''' <summary>
    ''' The licence is checked once per AppDomain, when the type is first touched.
    ''' </summary>
    <LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
    Public Class RtfWriter

#Region "Attributes"

        'Private Variables
        Private _RTFSrc As String
        Private NumRTFCtrlWords As Integer
        Private RTFCtrlWD() As String
        Private B_ON, N_FS, S_FT, S_FC As String
        Private RTFTxt As String
        Private m_AutoNewLine As Boolean
        Private m_Unit As String
        Private m_Editing As Boolean

#End Region

#Region "Constructors"

        ''' <summary>
        ''' Bootstrap initialisation must come before validation. A failed validation makes the
        ''' writer unusable for the rest of the AppDomain.
        ''' </summary>
        Shared Sub New()
            Bootstrap.LicenseBootstrap.Initialize()
            LicenseManager.Validate(Type.GetTypeFromHandle(Helpers.TypeHandleResolver.ResolveTypeHandle(33554578)))
        End Sub

#End Region

#Region "Properties"

        Public Property AutoNewLine() As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)
            End Set
        End Property

        Public ReadOnly Property Editing() As Boolean
            Get
                Return True
            End Get
        End Property

        Public Property Text() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)
            End Set
        End Property

#End Region

#Region "Methods"

        ' Start a document
        Public Sub StartDoc()

        End Sub

        Private Sub EndDocument()

        End Sub

        Public Sub SetFont(ByVal cFont As String)

        End Sub

        Private Sub ResetFormat()

        End Sub

        Public Sub SetFontSize(ByVal lFontSize As Short)

        End Sub

        ''' <summary>
        ''' Calling without an argument switches underlining on. Pass False to switch it off.
        ''' </summary>
        Public Sub SetUnderline(Optional ByVal fOn As Boolean = True)

        End Sub

        ''' <summary>
        ''' Calling without an argument switches bold on. Pass False to switch it off.
        ''' </summary>
        Public Sub SetBold(Optional ByVal fOn As Boolean = True)

        End Sub

        ''' <summary>
        ''' Calling without an argument switches italic on. Pass False to switch it off.
        ''' </summary>
        Public Sub SetItalic(Optional ByVal fOn As Boolean = True)

        End Sub

        Public Sub SetFormat(ByVal lTabStops As Short, ByVal nRTFAlignment As String, ByVal nRTFIndent As Short)

        End Sub

        Public Function GetRTFLine(ByVal lReqLineID As String) As String

            Return Nothing

        End Function

        Public Function NormalizeTextToRTF(ByVal cText As String) As String

            Return Nothing

        End Function

        Public Sub NewLine()
        End Sub

        Public Sub ReplaceCRLF()
        End Sub

        Public Sub ConvertTXT(ByVal cSrcTXT As String)

        End Sub

        Public Function GetRTFFromTXT(ByVal cTXT As String) As String

            Return Nothing

        End Function

        Public Function EndDoc() As String

            Return Nothing

        End Function

        Public Sub WriteDoc(ByVal cTxt As String)

        End Sub

        Public Sub SetHeaderParagraph(ByVal p1 As String, ByVal p2 As String)

        End Sub

#End Region

    End Class

#End Region

End Namespace
