Public Class FrmSelectObject

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ListBox1.Items.AddRange(OpenFileDialog1.FileNames)
        End If
    End Sub

    Private Sub BtnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnContinue.Click
        ' After the report FrmOption ends the program; without a result it comes back to this list.
        FrmOption.ShowDialog()
        ' FrmOption's Application.Exit disposed this form too; under Mono the loop of this dialog
        ' then waits for a quit message that never comes, so the program is ended here.
        If Me.IsDisposed Then End
        ' Back without a result. Mono leaves both windows disabled after FrmOption's nested dialog.
        Me.Enabled = True
        FrmOption.Enabled = True
    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
        Application.Exit()
    End Sub
End Class
