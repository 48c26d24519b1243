''' <summary>
''' Runs the program's start from globaldeclare.main with prepared settings and checks the trial
''' offer on RegisterFrm. A fresh settings file gives thirty days and saves today as the start, and
''' a start date ten days back leaves twenty. After forty days the trial button only closes the
''' program, and a wrong license key is refused and is not saved.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub FirstStartGivesThirtyDaysAndSavesTheDateALaterStartCountsFrom()
        FreshSettings()
        Dim firstTry As String = Nothing
        Dim run As New Driver
        run.Window(Of RegisterFrm)(Sub(f)
                                       firstTry = f.BtnTry.Text
                                       f.BtnTry.PerformClick()
                                   End Sub) _
           .Window(Of FrmSelectObject)(Sub(f) f.Close())
        run.Run(AddressOf globaldeclare.main)
        Assert.Equal("試用する（残る30日)", firstTry)

        ' The next start reads the saved date; moved back ten days, it leaves twenty.
        Dim saved As New XMLUtility
        saved.readXML()
        ' starttick is counted from that date's ticks, so adding them back gives the saved start
        ' date, which must be today.
        Assert.Equal(Today, New Date(saved.starttick + #12/26/1971#.Ticks))
        FreshSettings(startDaysAgo:=10)
        Dim laterTry As String = Nothing
        run = New Driver
        run.Window(Of RegisterFrm)(Sub(f)
                                       laterTry = f.BtnTry.Text
                                       f.BtnTry.PerformClick()
                                   End Sub) _
           .Window(Of FrmSelectObject)(Sub(f) f.Close())
        run.Run(AddressOf globaldeclare.main)
        Assert.Equal("試用する（残る20日)", laterTry)
    End Sub

    <Fact>
    Public Sub ExpiredTrialOnlyClosesAndAWrongKeyIsNotSaved()
        ' Forty days is past the thirty-day trial.
        FreshSettings(startDaysAgo:=40)
        Dim tryText As String = Nothing
        Dim closeShown As Boolean = True
        Dim run As New Driver
        ' The expiry message comes before RegisterFrm is shown, so it is the first step.
        run.Message() _
           .Window(Of RegisterFrm)(Sub(f)
                                       tryText = f.BtnTry.Text
                                       closeShown = f.BtnClose.Visible
                                       f.BtnLic.PerformClick()
                                       f.TxtLic.Text = "WRONG-KEY"
                                       f.BtnOK.PerformClick()
                                   End Sub) _
           .Message() _
           .Window(Of RegisterFrm)(Sub(f) f.BtnTry.PerformClick())
        ' No step closes FrmSelectObject: were it shown, the run would not end.
        run.Run(AddressOf globaldeclare.main)

        Assert.Contains("試用期間が終了しました", run.Messages(0))
        Assert.Equal("閉じる(&C)", tryText)
        Assert.False(closeShown)
        Assert.Contains("ライセンスキーが間違っている", run.Messages(1))
        Dim saved As New XMLUtility
        saved.readXML()
        ' After the wrong key, the license in the file is still "None".
        Assert.Equal("None", saved.license)
    End Sub
End Class
