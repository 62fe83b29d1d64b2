' Builds the tool's command menu and shows it. Each public entry point fills a
' bvba_menu.frmUICommandList with the file encrypt and decrypt commands, then the restart and exit
' commands. It hands the list to bvba_menu.frmMenu.Configure, sets the host UI's owner to the
' caller's form and shows it. The encrypt and decrypt entry points build the same list.
Namespace DataEncryptTool
Public Class AppUI

    ''' <summary>
    ''' Passes the optional owner form unchanged to ShowFileEncrypt, so both names produce the same
    ''' menu.
    ''' </summary>
    Public Shared Sub ShowFileEncryptionTool(Optional ByVal f As System.Windows.Forms.Form = Nothing)
        ShowFileEncrypt(f)

    End Sub


    Public Shared Sub ShowFileEncrypt(Optional ByVal f As System.Windows.Forms.Form = Nothing)
        Dim ucl As New bvba_menu.frmUICommandList

        ' These delegates point at MIROVAN.UtilityLibrary.UI, not at this class, so choosing a
        ' command runs the library's ShowFileEncrypt or ShowFileDecrypt.
        ucl.Add(New bvba_menu.UICommand("Encrypt File", New bvba_menu.BasicDelegate(AddressOf MIROVAN.UtilityLibrary.UI.ShowFileEncrypt), "@Files", "Encrypt file on disk", MIROVAN.UtilityLibrary.My.Resources.Resources.Encrypt16))
        ucl.Add(New bvba_menu.UICommand("Decrypt File", New bvba_menu.BasicDelegate(AddressOf MIROVAN.UtilityLibrary.UI.ShowFileDecrypt), "@Files", "Decrypt data on disk", MIROVAN.UtilityLibrary.My.Resources.Resources.Unlock16))
        ' Snapshot and Climb are called between command groups, so the file commands, the restart
        ' command and the exit command go in as three separate groups in this order.
        ucl.Snapshot() : ucl.Climb()

        ucl.Add(New bvba_menu.UICommand("&Restart Application", New bvba_menu.BasicDelegate(AddressOf bvba_menu.HostBasic.RestartApp), "@Window", ""))
        ucl.Snapshot() : ucl.Climb()
        ucl.Add(New bvba_menu.UICommand("E&xit", New bvba_menu.BasicDelegate(AddressOf bvba_menu.HostBasic.HostExit), "@Window", ""))

        ' Configure runs only after every Add, so it receives the complete list.
        bvba_menu.frmMenu.Configure(ucl)

        ' The owner is set before Show; f defaults to Nothing and is passed on as given.
        bvba_menu.HostUI.SetOwner(f)
        bvba_menu.HostUI.Show()

    End Sub


    ''' <summary>
    ''' The body matches ShowFileEncrypt line for line, so a menu change must be made in both
    ''' methods.
    ''' </summary>
    Public Shared Sub ShowFileDecrypt(Optional ByVal f As System.Windows.Forms.Form = Nothing)
        Dim ucl As New bvba_menu.frmUICommandList

        ucl.Add(New bvba_menu.UICommand("Encrypt File", New bvba_menu.BasicDelegate(AddressOf MIROVAN.UtilityLibrary.UI.ShowFileEncrypt), "@Files", "Encrypt file on disk", MIROVAN.UtilityLibrary.My.Resources.Resources.Encrypt16))
        ucl.Add(New bvba_menu.UICommand("Decrypt File", New bvba_menu.BasicDelegate(AddressOf MIROVAN.UtilityLibrary.UI.ShowFileDecrypt), "@Files", "Decrypt data on disk", MIROVAN.UtilityLibrary.My.Resources.Resources.Unlock16))
        ucl.Snapshot() : ucl.Climb()

        ucl.Add(New bvba_menu.UICommand("&Restart Application", New bvba_menu.BasicDelegate(AddressOf bvba_menu.HostBasic.RestartApp), "@Window", ""))
        ucl.Snapshot() : ucl.Climb()
        ucl.Add(New bvba_menu.UICommand("E&xit", New bvba_menu.BasicDelegate(AddressOf bvba_menu.HostBasic.HostExit), "@Window", ""))

        bvba_menu.frmMenu.Configure(ucl)

        bvba_menu.HostUI.SetOwner(f)
        bvba_menu.HostUI.Show()

    End Sub

End Class
End Namespace
