Imports System.IO
Imports MIROVAN.UtilityLibrary

Public Class AppTests
    Inherits LicensedTest

    <Fact>
    Public Sub FileEncryption_StoresAFileCompressedAndEncryptedAndReadsItBack()
        ' Each run gets its own folder under the temp path, named with a dashless GUID, so
        ' repeated or parallel runs never share files; the Finally deletes it with everything in
        ' it.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "AppTests_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Try
            Dim plain As String = Path.Combine(folder, "orders.csv")
            Dim stored As String = Path.Combine(folder, "orders.ecf")
            Dim restored As String = Path.Combine(folder, "orders.restored.csv")
            ' Written as ASCII so that reading the stored file the same way can show whether the
            ' header word "amount" survived in clear text.
            File.WriteAllText(plain, "id,amount" & vbCrLf & "1,250" & vbCrLf & "2,75", Text.Encoding.ASCII)

            FileEncryption.DESEncryptFile(plain, stored, "pass phrase")
            Assert.DoesNotContain("amount", File.ReadAllText(stored, Text.Encoding.ASCII))

            FileEncryption.DESDecryptFile(stored, restored, "pass phrase")
            ' Comparing whole texts checks that the round trip restores every line, not just part
            ' of the file.
            Assert.Equal(File.ReadAllText(plain), File.ReadAllText(restored))
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub WebScraperBuilderControl_ReopensTheLastScraperFileWhenItLoads()
        Dim list As String = Path.Combine(Path.GetTempPath(), "AppTests_urls_" & Guid.NewGuid().ToString("N") & ".csv")
        File.WriteAllText(list, "http://example.org/")
        ' The setting points at the list before the control exists, so the control's load can pick
        ' it up; the Finally empties it again so later tests start without it.
        Global.My.MySettings.Default.LastWebscraper = list
        Try
            Using host As New Windows.Forms.Form(), control As New DataUriScraperBuilderDesigner.DataUriScraperBuilderControl()
                host.Controls.Add(control)
                ' Show makes the control load inside its host, which is where it reads the
                ' setting.
                host.Show()

                Assert.Equal(New Uri(list).AbsoluteUri, control.ConnectionString)
                Assert.Equal(list, control.lblDataURI.Text)
            End Using
        Finally
            Global.My.MySettings.Default.LastWebscraper = String.Empty
            File.Delete(list)
        End Try
    End Sub

End Class
