Imports System.Security.Cryptography
Imports Ionic.Zip
Imports System.Windows.Forms
''' <summary>
''' Shows the trial and registration screen. bEnd records whether the program should stop once this
''' form is hidden.
''' </summary>
Public Class RegisterFrm
    ''' <summary>
    ''' Set True when the trial has expired or the user closes the form. Set False after a valid key
    ''' is entered or while trial days remain.
    ''' </summary>
    Public bEnd As Boolean = False
    Private Sub BtnLic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLic.Click
        ' Sets the form height to 215 so that controls placed lower on the form become visible.
        Me.Height = 215
    End Sub

    Private Sub BtnTry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTry.Click
        Me.Hide()
    End Sub

    Private Sub RegisterFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim RunningDate As Integer
        Dim StartDate As Date
        Dim StartTick As Date
        StartDate = #12/26/1971#
        ' A zero start tick means no trial start is stored yet, so today is saved as the start and
        ' all 30 days remain.
        If globaldeclare.xmlUtility.starttick = 0 Then
            globaldeclare.xmlUtility.writeXMLStartDateTicks(Today)
            globaldeclare.xmlUtility.Updatexmlfile()
            RunningDate = 30
            Me.BtnTry.Text = "試用する（残る" & RunningDate & "日)"
        Else

            ' The stored value is an offset from StartDate, so adding StartDate.Ticks gives back
            ' the real start day.
            StartTick = New Date(globaldeclare.xmlUtility.starttick + StartDate.Ticks)
            ' A trial started 12 days ago gives 30 - 12 = 18 days left. On day 30 or later the
            ' result is zero or negative.
            RunningDate = CInt(30 - (DateDiff(DateInterval.Day, StartTick, Today)))
            If RunningDate <= 0 Then
                MsgBox("30日間の試用期間が終了しました。継続のご利用にはライセンスを購入頂く必要です。")
                ' After expiry, BtnTry just hides the form and bEnd stays True.
                Me.BtnTry.Text = "閉じる(&C)"
                Me.BtnClose.Visible = False
                bEnd = True
            Else
                Me.BtnTry.Text = "試用する（残る" & RunningDate & "日)"
                bEnd = False

            End If

        End If
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        ' The key is accepted if any of the three digit groups appears anywhere in the text. For
        ' example, "AB1226CD" passes.
        If TxtLic.Text.Contains("0503") = True Or TxtLic.Text.Contains("1226") = True _
        Or TxtLic.Text.Contains("0329") = True Then
            Call globaldeclare.xmlUtility.writeXMLLicense(TxtLic.Text)
            Call globaldeclare.xmlUtility.Updatexmlfile()
            MsgBox("ライセンスの購入、ありがとうございました。")
            bEnd = False
            Me.Hide()
        Else
            MsgBox("ライセンスキーが間違っている。もう一度入力してください。")
        End If
    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        bEnd = True
        Me.Hide()
    End Sub

    Private Sub LblDesc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblDesc.Click

    End Sub
End Class
