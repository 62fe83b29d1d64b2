' A provider control for delimited text files, where the connection string is the URIString of a
' DataCSVBuilderRead. Both the path text box and the browse button feed the ConnectionString
' setter. That setter builds a new reader and raises Modified only for a non-empty value that
' differs from the current one. ServerName and DataBase split the reader's file path into its
' folder and its file name. TestConnection checks only that the file exists.
Imports MIROVAN
Imports System.ComponentModel
Imports System.Web
Imports System.Web.UI
Imports MIROVAN.DataURIHelper
Namespace Global.DelimitedTextControls
    <ToolboxItem(False)> _
Partial Friend Class DelimitedTextProvider
    Inherits DataProviderControls.DataProviderControl
    ''' <summary>
    ''' Stays Nothing until a usable path is set, and every member treats Nothing as no file chosen.
    ''' </summary>
    Public Property Readfile As DataCSVBuilderRead

    Public Overrides ReadOnly Property DefaultTitle() As String
        Get
            Return "Text Connection"
        End Get
    End Property

    Public Overrides Property ConnectionString() As String
        Get
            If Readfile IsNot Nothing Then
                Return Readfile.URIString
            Else
                Return ""
            End If
        End Get
        Set(ByVal Value As String)
            ' Empty input is ignored, so clearing the text box keeps the previous reader.
            If String.IsNullOrEmpty(Value) Then
                Return
            End If

            ' A value equal to the current URIString creates no new reader and raises no Modified.
            If Value.CompareTo(ConnectionString) = 0 Then
                Return
            End If

            ' If the constructor throws, Readfile and the event stay as they were. The text box
            ' handler catches UriFormatException for this case.
            Readfile = New DataCSVBuilderRead(Value)
            RaiseModified()
        End Set
    End Property

    Private Sub BrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        Using dialog As New OpenFileDialog
            dialog.Multiselect = False
            dialog.FileName = DataUriTextBox.Text
            dialog.Filter = "Delimited Files (*.csv *.txt *.prn *.tab)|*.csv;*.txt;*.prn;*.tab" & _
                "|Comma Separated Files (*.csv)|*.csv" & _
                "|Tab Delimited Files (*.tab)|*.tab" & _
                "|Pipe Delimited Files (*.prn)|*.prn" & _
                "|Text Files (*.txt)|*.txt" & _
                "|All Files (*.*)|*.*"
            If dialog.ShowDialog(Me.FindForm) = Windows.Forms.DialogResult.OK Then
                ' Setting the text raises TextChanged, which already assigns the path. The next
                ' line then returns early when URIString matches it.
                DataUriTextBox.Text = dialog.FileName
                Me.ConnectionString = dialog.FileName
            End If
        End Using
    End Sub

    Private Sub DataUriTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataUriTextBox.TextChanged
        ' Text that is not yet a location, as while a path is typed, keeps the previous file.
        Try
            Me.ConnectionString = DataUriTextBox.Text
        Catch ex As UriFormatException
        End Try
    End Sub

    Public Overrides ReadOnly Property ServerName() As String
        Get
            If Readfile IsNot Nothing Then
                ' For example, "C:\data\sales.csv" gives "C:\data" here and "sales.csv" from
                ' DataBase.
                Return System.IO.Path.GetDirectoryName(Readfile.File)
            Else
                Return ""
            End If
        End Get
    End Property

    Public Overrides ReadOnly Property DataBase() As String
        Get
            If Readfile IsNot Nothing Then
                Return System.IO.Path.GetFileName(Readfile.File)
            Else
                Return ""
            End If
        End Get
    End Property

    <Browsable(False)> _
    Public Overrides ReadOnly Property IsValid() As Boolean
        Get
            ' No file counts as valid. Otherwise the reader's own IsValid decides.
            If Readfile Is Nothing Then
                Return True
            Else
                If Readfile.IsValid Then
                    Return True
                End If
            End If
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Shows a warning and returns False when no reader exists or its file is missing. The file's
    ''' contents are not read.
    ''' </summary>
    Public Overrides Function TestConnection() As Boolean
        If Readfile Is Nothing Then
            MessageBox.Show("Please enter a File Path.", "Invalid File",
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        If System.IO.File.Exists(Readfile.File) Then
            Return True
        Else
            MessageBox.Show("The file could not be found.", "Invalid File",
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
    End Function

    ''' <summary>
    ''' An empty override, so the base version's NotSupportedException is never thrown for this
    ''' control.
    ''' </summary>
    Public Overrides Sub ShowAdvancedProperties()
    End Sub

    Private Sub DelimitedTextProvider_Modified(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Modified
    End Sub

    Private Sub UpdateControls()
    End Sub
End Class
End Namespace
