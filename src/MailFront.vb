''' <summary>
''' Collects the mail settings, sends the processing results through a chosen SMTP server, and saves
''' the settings only after a send succeeds. On load it shows a tilted strip picture from the result
''' folder as a separate back window, then fills the fields and the server list from
''' globaldeclare.xmlUtility. A timer polls isActivate, which the back window can set, to bring this
''' form forward again. Closing the form in any way also closes the back window. The server list in
''' xmlUtility and the items of ComboServer are kept at the same indexes, and the IP address field
''' is read from the list by the selected index.
''' </summary>
Public Class MailFront
    Public isActivate As Boolean = False
    Private mBack As MailBackGround = Nothing

    Private Sub MailFront_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The strip picture, tilted, is shown first, so that this form comes up over it; both are
        ' centered on the screen.
        mBack = New MailBackGround(New Bitmap(IO.Path.Combine(globaldeclare.getResultPath(), "trip.jpg")), _
                                   New RectangleF(63, 145, 1024, 160), -10, Me)
        mBack.StartPosition = FormStartPosition.CenterScreen
        mBack.Show()
        Timer1.Start()
        TxtMymail.Text = globaldeclare.xmlUtility.mymail
        TxtPassword.Text = globaldeclare.xmlUtility.password
        TxtTomail.Text = globaldeclare.xmlUtility.friendsMail()
        TxtCCmail.Text = globaldeclare.xmlUtility.ccMail()
        For Each server As smtpserver In globaldeclare.xmlUtility.smtpserverlist
            ComboServer.Items.Add(server.servername)
        Next
        ' A saved index past the end of the list is ignored, so no server is selected and the IP
        ' address field stays empty.
        If globaldeclare.xmlUtility.lastselectedIndex < ComboServer.Items.Count Then
            ComboServer.SelectedIndex = globaldeclare.xmlUtility.lastselectedIndex
        End If
    End Sub

    Private Sub MailFront_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The back window was made after this one; where windows stack in that order, this
        ' brings this one over it.
        Me.BringToFront()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The back window was activated: this form comes back to the front.
        If isActivate Then
            isActivate = False
            Me.Activate()
        End If
    End Sub

    Private Sub ComboServer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboServer.SelectedIndexChanged
        ' Runs on every change of selection, including the ones made in Load and in BtnAdd_Click.
        TxtIPAddress.Text = globaldeclare.xmlUtility.smtpserverlist(ComboServer.SelectedIndex).IPaddress
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Dim server As New smtpserver
        server.servername = TxtServerName.Text
        server.IPaddress = TxtIPAddress.Text
        globaldeclare.xmlUtility.addSmtpServerItem(server)
        ' The server goes into the list before it goes into the combo box: setting SelectedIndex
        ' below raises SelectedIndexChanged, which reads the list at that index and would
        ' otherwise run past its end.
        globaldeclare.xmlUtility.smtpserverlist.Add(server)
        ' Items.Add returns the new item's index, so the new server becomes the selection and its
        ' address is written back into the field.
        ComboServer.SelectedIndex = ComboServer.Items.Add(server.servername)
    End Sub

    Private Sub BtnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSend.Click
        Try
            ' The chosen server keeps the address in the field; with no server chosen this fails.
            globaldeclare.xmlUtility.changeXMLIPAddress(ComboServer.SelectedIndex, TxtIPAddress.Text)
            Dim mail As New Net.Mail.MailMessage()
            mail.From = New Net.Mail.MailAddress(TxtMymail.Text)
            For Each address As String In globaldeclare.xmlUtility.splitMails(TxtTomail.Text)
                mail.To.Add(address)
            Next
            For Each address As String In globaldeclare.xmlUtility.splitMails(TxtCCmail.Text)
                ' Blank entries are skipped for CC, so an empty CC field adds no recipient.
                If address <> "" Then mail.CC.Add(address)
            Next
            mail.Subject = "写真の処理結果"
            mail.Body = FrmProgress.getResultMsg()
            For Each file As String In FrmProgress.resultFiles
                mail.Attachments.Add(New Net.Mail.Attachment(file))
            Next
            Dim client As New Net.Mail.SmtpClient(TxtIPAddress.Text)
            client.Credentials = New Net.NetworkCredential(TxtMymail.Text, TxtPassword.Text)
            ' Any failure from here back to the first step, including an unreachable server,
            ' reaches the Catch: a message is shown and the form stays open with the settings left
            ' unsaved.
            client.Send(mail)
            mail.Dispose()
        Catch ex As Exception
            MsgBox("メールを送信できませんでした。" & vbCrLf & ex.Message)
            Exit Sub
        End Try

        ' Reached only after a successful send, so a failed attempt never changes the saved
        ' settings.
        globaldeclare.xmlUtility.writeXMLMymail(TxtMymail.Text)
        globaldeclare.xmlUtility.writeXMLPassword(TxtPassword.Text)
        globaldeclare.xmlUtility.writeXMLTomaillist(globaldeclare.xmlUtility.splitMails(TxtTomail.Text))
        globaldeclare.xmlUtility.writeXMLCCmaillist(globaldeclare.xmlUtility.splitMails(TxtCCmail.Text))
        globaldeclare.xmlUtility.writeXMLlasttimeIndex(ComboServer.SelectedIndex)
        globaldeclare.xmlUtility.Updatexmlfile()
        MsgBox("メールを送信しました。")
        Me.Close()
    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    Private Sub MailFront_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mBack.Close()
    End Sub
End Class
