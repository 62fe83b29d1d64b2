Imports System.Windows.Forms

''' <summary>
''' Every test class derives from this one: its setup begins behind the licence checks, as the
''' programs do once they are licensed. It sets the licensing stand-in to grant and marks the
''' drawing library's own check as done; no program code does either.
''' </summary>
Public MustInherit Class LicensedTest

    Shared Sub New()
        Global.LicensingStandIn.StandInLicenseProvider.Granted = True
        Global.MIROVAN.DrawingLibrary.License.LicenseChecked = True
    End Sub

    Protected Sub New()
    End Sub

    ''' <summary>A member of a window (its controls and menu items are Friend).</summary>
    Protected Shared Function Member(Of T)(ByVal owner As Object, ByVal name As String) As T
        Return DirectCast(owner.GetType().GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).GetValue(owner), T)
    End Function

    ''' <summary>Clicks a window's menu item or tool bar button, as a user does.</summary>
    Protected Shared Sub Click(ByVal owner As Object, ByVal name As String)
        Member(Of ToolStripItem)(owner, name).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>A left mouse button event (OnMouseDown, OnMouseMove, OnMouseUp...) on a control.</summary>
    Protected Shared Sub Mouse(ByVal canvas As Control, ByVal name As String, ByVal x As Integer, ByVal y As Integer)
        GetType(Control).GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(canvas, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    ''' <summary>The window that IndigoDQM's main window's item opens.</summary>
    Protected Shared Function OpenedFromMain(Of T As Form)(ByVal item As String) As T
        Click(Global.MIROVAN.IndigoDQM.AppUI.ReportingDataView, item)
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ''' <summary>A right click on a control (its context menu message), as a user's opens its menu.</summary>
    Protected Shared Sub RightClick(ByVal control As Control)
        Dim message As Message = Message.Create(control.Handle, &H7B, control.Handle, New IntPtr(-1))
        GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(control, {message})
    End Sub

    ''' <summary>
    ''' A context menu's item, clicked on the control the menu was opened on by a right click (on the
    ''' control's page in front).
    ''' </summary>
    Protected Shared Sub ClickOn(ByVal owner As Object, ByVal control As Control, ByVal item As String)
        Dim page As Control = control
        While Not TypeOf page Is TabPage : page = page.Parent : End While
        DirectCast(page.Parent, TabControl).SelectedTab = DirectCast(page, TabPage)
        RightClick(control)
        Click(owner, item)
        control.ContextMenuStrip.Close()
    End Sub

    ''' <summary>Closes every open window, and disposes one that its close leaves.</summary>
    Protected Shared Sub CloseOpenForms()
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            form.Close()
            If Not form.IsDisposed Then form.Dispose()
        Next
    End Sub

    ''' <summary>A window's controls, at any depth.</summary>
    Protected Shared Function AllControls(ByVal parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each child As Control In parent.Controls
            found.Add(child)
            found.AddRange(AllControls(child))
        Next
        Return found
    End Function

    ''' <summary>
    ''' Acts on the next window that fits (a dialog the click opens) once it shows, as a user would.
    ''' </summary>
    Protected Shared Sub Answer(ByVal fits As Func(Of Form, Boolean), ByVal action As Action(Of Form))
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso fits(f))
                If dialog Is Nothing Then Return
                timer.Stop()
                action(dialog)
            End Sub
        timer.Start()
    End Sub

    ''' <summary>Types the file name into the next file dialog and presses Open or Save.</summary>
    Protected Shared Sub AnswerFileDialog(ByVal fileName As String)
        Answer(Function(f) f.GetType().FullName.Contains("CommonDialog"),
               Sub(dialog)
                   Dim controls As List(Of Control) = AllControls(dialog)
                   controls.OfType(Of ComboBox)().First(Function(c) c.Visible AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                   controls.OfType(Of Button)().First(Function(b) {"Open", "Save"}.Contains(b.Text.Replace("&", ""))).PerformClick()
               End Sub)
    End Sub

    ''' <summary>Presses the given button of the next message box.</summary>
    Protected Shared Sub AnswerMessageBox(ByVal button As String)
        Answer(Function(f) f.GetType().Name.Contains("MessageBox"),
               Sub(box) AllControls(box).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = button).PerformClick())
    End Sub

    ''' <summary>
    ''' The newest e-mail message kept by Outlook (its stand-in here): its subject and its body.
    ''' </summary>
    Protected Shared Function NewestMessage() As String()
        Dim latest = New IO.DirectoryInfo(Outlook.MailItem.DraftsFolder).GetFiles("*.eml").OrderBy(Function(f) f.Name).Last()
        Dim parts = IO.File.ReadAllText(latest.FullName).Split({vbCrLf & vbCrLf}, 2, StringSplitOptions.None)
        Dim subject = parts(0).Split({vbCrLf}, StringSplitOptions.None).First(Function(l) l.StartsWith("Subject: ")).Substring(9)
        Return {subject, Text.Encoding.UTF8.GetString(Convert.FromBase64String(parts(1)))}
    End Function

End Class
