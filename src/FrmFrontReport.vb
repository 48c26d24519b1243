''' <summary>
''' Shows the result message over a picture: once this form is shown it opens a FrmBackReport with
''' the bitmap and passes itself to it, so the back window can bring it forward again. The caller
''' reads isSendMailBtnclicked after the dialog returns to learn whether mail was asked for. Closing
''' this form by either button also closes the back window.
''' </summary>
Public Class FrmFrontReport
    Public isSendMailBtnclicked As Boolean = False
    Private mBackBitmap As Bitmap
    Private mBack As FrmBackReport = Nothing

    Public Sub New(ByVal bmp As Bitmap, ByVal msg As String)
        ' この呼び出しは Windows フォーム デザイナーで必要です。
        InitializeComponent()
        mBackBitmap = bmp
        LblMsg.Text = msg
    End Sub

    Private Sub FrmFrontReport_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The back window is shown behind this one; its timer brings this one back to the front.
        mBack = New FrmBackReport(mBackBitmap, Me)
        mBack.Show()
        mBack.MoveFront(True)
        mBack.Timer1.Start()
    End Sub

    Private Sub BtnMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMail.Click
        ' The flag is set before Close so that the caller still sees it once ShowDialog has
        ' returned.
        isSendMailBtnclicked = True
        Me.Close()
    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    Private Sub FrmFrontReport_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mBack.Close()
    End Sub
End Class
