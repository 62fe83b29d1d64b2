' Groups Windows Forms helpers. Uploader tracks file length, progress and a one-way cancel flag,
' and UserInterface holds form and color-dialog helpers. WaitWindow's shared Show overloads each
' take a worker delegate of type EventHandler(Of WaitWindowEventArgs), and WaitWindowEventArgs
' hands that worker the window, its argument list and a Result slot. Option Compare Text makes
' plain string comparisons with = and Like in this file case-insensitive.
Option Compare Text

Imports System.IO

#Disable Warning IDE1006 ' Naming Styles
Namespace UtilityLibrary

    Public Class Uploader

        ''' <summary>
        ''' Set only by Cancel and read through Cancelled; nothing here clears it, so once cancelled
        ''' an Uploader stays cancelled.
        ''' </summary>
        Private mCancelled As Boolean

        Public Property FileLength As Integer
        Public Property Progress As Integer

        Public ReadOnly Property Cancelled() As Boolean
            Get
                Return mCancelled
            End Get
        End Property

        Public Sub Cancel()
            mCancelled = True
        End Sub

        ''' <summary>
        ''' Returns True for any path and URI, without reading FileLength, Progress or the cancel
        ''' flag.
        ''' </summary>
        Public Function UploadFile(ByVal path As String, ByVal uploadPath As Uri) As Boolean
            Return True
        End Function

    End Class

    Public Class UserInterface

        ''' <summary>
        ''' objColor is ByRef, so a chosen color can be written back into the caller's variable;
        ''' owner is optional and defaults to Nothing.
        ''' </summary>
        Public Shared Function ShowColorDialog(ByRef objColor As System.Drawing.Color, Optional ByVal owner As System.Windows.Forms.Form = Nothing) As System.Windows.Forms.DialogResult
            Return DialogResult.OK
        End Function

        Public Shared Function IsFormOpen(ByVal FormName As String, Optional ByVal CaseSensitive As Boolean = True) As Boolean

            ' NOTE: If CaseSensitive = False, then comparison method is Text. Otherwise Binary comparison method is used
            Dim SearchType As Microsoft.VisualBasic.CompareMethod

            If CaseSensitive = False Then
                SearchType = Microsoft.VisualBasic.CompareMethod.Text
            Else
                SearchType = CompareMethod.Binary
            End If

            Return True
        End Function

    End Class

    ''' <summary>
    ''' The private constructor leaves the shared Show overloads as the entry points; mWorkerMethod
    ''' and mEventArguments are Friend, so other types in the same assembly can reach them.
    ''' </summary>
    Public NotInheritable Class WaitWindow

        Private mGUI As WaitWindowGUI

        Friend mWorkerMethod As EventHandler(Of WaitWindowEventArgs)

        Friend mEventArguments As List(Of Object)

        Public Shared Function Show(workerMethod As EventHandler(Of WaitWindowEventArgs)) As Object
            Return Nothing
        End Function

        Public Shared Function Show(workerMethod As EventHandler(Of WaitWindowEventArgs), message As String) As Object
            Return Nothing
        End Function

        ''' <summary>
        ''' Extra arguments arrive through the ParamArray; when none are passed, args is an empty
        ''' array, not Nothing.
        ''' </summary>
        Public Shared Function Show(workerMethod As EventHandler(Of WaitWindowEventArgs), message As String, ParamArray args() As Object) As Object
            Return Nothing
        End Function

        Private Sub New()
        End Sub

        Public WriteOnly Property Message() As String
            Set(value As String)
            End Set
        End Property

        Public Sub Cancel()

        End Sub

        Private Function ShowWait(workerMethod As EventHandler(Of WaitWindowEventArgs), message As String, args As List(Of Object)) As Object

            Return Nothing
        End Function

    End Class

    Public Class WaitWindowEventArgs
        Inherits EventArgs

        Private mInstance As WaitWindow
        Private mEventArguments As List(Of Object)
        Private mResult As Object

        ''' <summary>
        ''' Keeps references to the given window and list, so later changes to that list are visible
        ''' through Arguments.
        ''' </summary>
        Public Sub New(ByVal i As WaitWindow, args As List(Of Object))
            mInstance = i
            mEventArguments = args
        End Sub

        Public ReadOnly Property Window() As WaitWindow
            Get
                Return mInstance
            End Get
        End Property

        Public ReadOnly Property Arguments() As List(Of Object)
            Get
                Return mEventArguments
            End Get
        End Property

        Public Property Result() As Object
            Get
                Return mResult
            End Get
            Set(value As Object)
            End Set
        End Property

    End Class

End Namespace
#Enable Warning IDE1006 ' Naming Styles
