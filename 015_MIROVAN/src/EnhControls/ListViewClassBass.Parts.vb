Imports System.Runtime.CompilerServices

Namespace EnhControls

    ''' <summary>
    ''' The parts of the list control that its code uses besides the list itself: the optional file
    ''' browser shown with the list, the export dialogs, the key log and the default picture.
    ''' </summary>
    Partial Public Class ListViewClassBass

        ''' <summary>
        ''' A new list control sets up its list (InitProperties) and shows it, filling the control;
        ''' the loading button stands in its place while the list loads.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            InitProperties()
            lsvItems.Dock = DockStyle.Fill
            lblLoading.Dock = DockStyle.Fill
            Me.Controls.Add(lsvItems)
            Me.Controls.Add(lblLoading)
        End Sub

        ''' <summary>
        ''' The list's default picture (a blank placeholder).
        ''' </summary>
        Private Shared ReadOnly msclsListImage As Image = New Bitmap(16, 16)

        ''' <summary>
        ''' The file browser a derived list shows with its items; Nothing when it has none.
        ''' </summary>
        Protected cmdFsBrowser As FsBrowser

        ''' <summary>
        ''' Whether several items can be selected at once (read when the list is set up).
        ''' </summary>
        <System.ComponentModel.DefaultValue(True)>
        Public Property AllowMultipleSelection As Boolean = True

        ''' <summary>
        ''' Writes the list's key and mode log line to the trace listeners.
        ''' </summary>
        Private Shared Sub WriteMode(ByVal source As String, ByVal text As String)
            Trace.WriteLine(text, source)
        End Sub

        ''' <summary>
        ''' The path with a trailing backslash.
        ''' </summary>
        Private Shared Function AddSlash(ByVal path As String) As String
            If String.IsNullOrEmpty(path) OrElse path.EndsWith("\") Then Return path
            Return path & "\"
        End Function

        ''' <summary>
        ''' The file name in the folder of the path.
        ''' </summary>
        Private Shared Function DTPath(ByVal path As String, ByVal fileName As String) As String
            Dim folder As String = If(String.IsNullOrEmpty(path), String.Empty, IO.Path.GetDirectoryName(path))
            Return IO.Path.Combine(If(folder, String.Empty), If(fileName, String.Empty))
        End Function

        ''' <summary>
        ''' The list's export dialogs.
        ''' </summary>
        Private NotInheritable Class SAV

            Public Const TextFileList As String = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
            Public Const ListFileList As String = "CSV files (*.csv)|*.csv|All files (*.*)|*.*"

            Public Shared Function NewSaveFileDialog() As SaveFileDialog
                Return New SaveFileDialog()
            End Function

            ''' <summary>
            ''' Shows the dialog under the title; with OK the chosen file is given back in fileName.
            ''' </summary>
            Public Shared Function ShowDialog(ByVal dialog As SaveFileDialog, ByRef fileName As String, ByVal title As String) As DialogResult
                dialog.Title = title
                Dim result As DialogResult = dialog.ShowDialog()
                If result = DialogResult.OK Then fileName = dialog.FileName
                Return result
            End Function

        End Class

        ''' <summary>
        ''' Which files the list's browser exports to: a file whose extension the browser's filter
        ''' (or the given extension) names.
        ''' </summary>
        Private NotInheritable Class lstForms

            ''' <summary>
            ''' Whether the file's name matches the pattern (such as *.txt\) or has the extension.
            ''' </summary>
            Public Shared Function IsSupportedFile(ByVal pattern As String, ByVal fileName As String, Optional ByVal extension As String = "") As Boolean
                If String.IsNullOrEmpty(fileName) Then Return False
                Dim name As String = IO.Path.GetFileName(fileName)
                If Not String.IsNullOrEmpty(extension) Then Return name.EndsWith("." & extension.TrimStart("\"c), StringComparison.OrdinalIgnoreCase)
                Return name Like If(pattern, "*").TrimEnd("\"c)
            End Function

            ''' <summary>
            ''' The source's name as a file of the extension (txt when none is given).
            ''' </summary>
            Public Shared Function GetSupportedFile(ByVal source As String, Optional ByVal extension As String = "") As String
                Dim ext As String = If(String.IsNullOrEmpty(extension), "txt", extension.TrimStart("\"c))
                Dim name As String = If(String.IsNullOrEmpty(source), "List", IO.Path.GetFileNameWithoutExtension(source))
                Return name & "." & ext
            End Function

        End Class

    End Class

    ''' <summary>
    ''' The file browser a list control can show with its items: the path it browses, its file
    ''' filter and the source it was opened from.
    ''' </summary>
    <System.ComponentModel.ToolboxItem(False)>
    Public Class FsBrowser
        Inherits UserControl

        Public Property Path As String
        Public Property Filter As String
        Public Property Source As String

    End Class

    ''' <summary>
    ''' Helpers of the list controls.
    ''' </summary>
    Public Module ListControlExtensions

        ''' <summary>
        ''' The image index a sub item keeps in its Tag; -1 when it has none.
        ''' </summary>
        <Extension()>
        Public Function ImageIndex(ByVal subItem As ListViewItem.ListViewSubItem) As Integer
            If subItem IsNot Nothing AndAlso TypeOf subItem.Tag Is Integer Then Return CInt(subItem.Tag)
            Return -1
        End Function

        ''' <summary>
        ''' The text with an "s" added unless the count is 1 (Selected Item, Selected Items).
        ''' </summary>
        <Extension()>
        Public Function Pluralize(ByVal text As String, ByVal count As Integer) As String
            If count = 1 Then Return text
            Return text & "s"
        End Function

    End Module

End Namespace

Namespace FlatStyle

    ''' <summary>
    ''' Makes the list controls' menu items and context menu.
    ''' </summary>
    Public Module FlatStyleMenu

        Public Function MakeMenuItem(ByVal text As String) As MyMenuItem
            Return New MyMenuItem(text)
        End Function

        ''' <summary>
        ''' A context menu of the items in order; "-" gives a separator.
        ''' </summary>
        Public Function MakeContextMenu(ByVal name As String, ByVal tag As String, ByVal ParamArray items() As Object) As ContextMenuClass
            Dim menu As New ContextMenuClass()
            menu.Name = name
            menu.Tag = tag
            For Each item As Object In items
                If TypeOf item Is MenuItem Then
                    menu.MenuItems.Add(DirectCast(item, MenuItem))
                ElseIf item IsNot Nothing Then
                    menu.MenuItems.Add(CStr(item))
                End If
            Next
            Return menu
        End Function

    End Module

End Namespace
