''' <summary>
''' Drives the mail form end to end against a local SMTP server and checks what that server received
''' and what the settings file keeps. The Driver steps process two photos with zip output, ask for
''' mail from the report, and try to send three times: with no server chosen, then after adding a
''' server while nothing listens, and finally with the server running. Each attempt is answered by
''' one closed message box. A second run opens a fresh MailFront to check that the fields come back
''' from samesize.xml.
''' </summary>
Public Class MailTests

    ''' <summary>Debian's aiosmtpd on this machine's port 25; it prints each mail it takes.</summary>
    Private Shared Function SmtpServer() As Process
        Dim server As Process = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-u -m aiosmtpd -n -l 127.0.0.1:25") With {
                                                  .UseShellExecute = False, .RedirectStandardOutput = True})
        ' Gives the server time to start listening before the test goes on.
        Threading.Thread.Sleep(1500)
        Return server
    End Function

    <Fact>
    Public Sub MailGoesThroughTheChosenServerOnlyAndTheSettingsAreKept()
        FreshSettings()
        FreshFolders()
        Dim photos As String() = {Photo("a.jpg", 64, 48), Photo("c.jpg", 30, 40)}
        Dim server As Process = Nothing
        Dim run As New Driver
        ' Zip output makes thumb.zip the single result file, and so the single attachment checked
        ' below.
        run.Window(Of FrmOption)(Sub(f)
                                     f.ChkZip.Checked = True
                                     f.BtnContinue.PerformClick()
                                 End Sub) _
           .Window(Of FrmFrontReport)(Sub(f) f.BtnMail.PerformClick()) _
           .Window(Of MailFront)(Sub(f)
                                     f.TxtMymail.Text = "me@example.com"
                                     f.TxtPassword.Text = "secret"
                                     f.TxtTomail.Text = "a@example.com;b@example.com"
                                     f.TxtCCmail.Text = "c@example.com"
                                     f.TxtServerName.Text = "local"
                                     f.TxtIPAddress.Text = "127.0.0.1"
                                     f.BtnSend.PerformClick()
                                 End Sub) _
           .Message() _
           .Window(Of MailFront)(Sub(f)
                                     f.BtnAdd.PerformClick()
                                     f.BtnSend.PerformClick()
                                 End Sub) _
           .Message() _
           .Window(Of MailFront)(Sub(f)
                                     ' The server is started only now, so it can receive only this
                                     ' third send.
                                     server = SmtpServer()
                                     f.BtnSend.PerformClick()
                                 End Sub) _
           .Message()
        Try
            run.Run(Sub() ProcessingTests.ShowOptions(photos))

            ' No server chosen, then the server not there: a message each, and the form stays.
            Assert.StartsWith("メールを送信できませんでした。", run.Messages(0))
            Assert.StartsWith("メールを送信できませんでした。", run.Messages(1))
            Assert.Equal("メールを送信しました。", run.Messages(2))
            server.Kill()
            Dim received As String = server.StandardOutput.ReadToEnd()
            ' Exactly one mail arrives, which shows the two failed attempts delivered nothing.
            Assert.Single(Text.RegularExpressions.Regex.Matches(received, "MESSAGE FOLLOWS"))
            Assert.Contains("To: a@example.com, b@example.com", received)
            Assert.Contains("Cc: c@example.com", received)
            Assert.Contains("filename=thumb.zip", received)
            ' The body is the part after its base64 transfer-encoding header, up to the next MIME
            ' boundary line that starts with dashes; it is decoded as UTF-8.
            Dim body As String = received.Split({"content-transfer-encoding: base64"}, StringSplitOptions.None)(1)
            body = body.Substring(0, body.IndexOf("----", StringComparison.Ordinal)).Trim()
            Assert.StartsWith("処理対象：2件", Text.Encoding.UTF8.GetString(Convert.FromBase64String(body)))
        Finally
            If server IsNot Nothing AndAlso Not server.HasExited Then server.Kill()
        End Try

        ' The password comes back in the second run, yet its plain text does not appear in the
        ' file.
        Assert.DoesNotContain("secret", IO.File.ReadAllText("samesize.xml"))
        ' The next start fills the form in from samesize.xml.
        globaldeclare.xmlUtility = New XMLUtility
        globaldeclare.xmlUtility.readXML()
        Dim kept As String() = Nothing
        run = New Driver
        run.Window(Of MailFront)(Sub(f)
                                     kept = {f.TxtMymail.Text, f.TxtPassword.Text, f.TxtTomail.Text, f.TxtCCmail.Text, _
                                             CStr(f.ComboServer.SelectedItem), f.TxtIPAddress.Text}
                                     f.BtnClose.PerformClick()
                                 End Sub)
        ' A new instance, not the default form, so nothing is left over from the first run's form.
        run.Run(Sub() Call New MailFront().ShowDialog())
        ' "local" comes back as the selected server through the saved last index.
        Assert.Equal({"me@example.com", "secret", "a@example.com;b@example.com", "c@example.com", "local", "127.0.0.1"}, kept)
    End Sub

    <Fact>
    Public Sub SettingsWithoutRecipientsGiveEmptyAddresses()
        IO.File.WriteAllText("samesize.xml", "<SameSize><lic>None</lic><size>0</size></SameSize>")
        Dim settings As New XMLUtility
        settings.readXML()
        Assert.Equal("", settings.friendsMail())
        Assert.Equal("", settings.ccMail())
    End Sub
End Class
