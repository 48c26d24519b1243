''' <summary>
''' Runs the options step of a batch task and ends the application once the task succeeds. Continue
''' hides this form and shows FrmProgress modally. A positive result from FrmProgress opens the
''' report, and the mail form if the report asked for it, then closes everything and exits. Any
''' other result sets ReturnVal to False and disposes FrmProgress so the task can be retried.
''' Editing the size boxes or the multiple combo checks the matching radio button.
''' </summary>
Public Class FrmOption
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts True and is set False here after a run whose result is not positive.
    ''' </summary>
    Private ret As Boolean = True
    Public Property ReturnVal() As Boolean
        Get
            Return ret
        End Get
        Set(ByVal value As Boolean)
            ret = value
        End Set
    End Property

    Private Sub BtnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnContinue.Click
        Me.Hide()
        My.Forms.FrmProgress.ShowDialog()

        ' A result of zero or below, such as 0, counts as a failed run.
        If My.Forms.FrmProgress.ReturnVal > 0 Then
            aFrmReport = New FrmFrontReport(My.Resources.report, My.Forms.FrmProgress.getResultMsg())
            aFrmReport.ShowDialog()
            If aFrmReport.isSendMailBtnclicked Then
                My.Forms.MailFront.ShowDialog()
                aFrmReport.isSendMailBtnclicked = False
                My.Forms.MailFront.Close()
            End If
            aFrmReport.Close()
            My.Forms.FrmProgress.Close()
            Me.Close()
            Application.Exit()
        Else
            ReturnVal = False
            ' The next try needs a new FrmProgress: its Load, which starts the work, runs only once.
            My.Forms.FrmProgress.Dispose()
        End If

    End Sub

    Private Sub LblWidth_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles LblWidth.KeyPress, LblHeight.KeyPress
        ' Only digits and backspace get through, so "a" is swallowed; RadSize is still checked on
        ' every key, even a rejected one.
        If (e.KeyChar > "9"c Or e.KeyChar < "0"c) And e.KeyChar <> vbBack Then e.Handled = True
        RadSize.Checked = True
    End Sub

    Private Sub ComboMultiple_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboMultiple.SelectedIndexChanged
        RadMultiple.Checked = True
    End Sub

    Private Sub Label1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseDown
        ' Releasing capture and faking a caption click lets a drag on Label1 move the window.
        ReleaseCapture()
        Call SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub

    Private Sub FrmOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Going from no selection to index 0 raises SelectedIndexChanged, so RadMultiple is
        ' checked as the form loads.
        ComboMultiple.SelectedIndex = 0
    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
        Application.Exit()
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
