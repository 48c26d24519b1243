''' <summary>
''' Shows a report dialog with a message and checks that a back window comes up with it, that the
''' back window's timer is running, and where the report sits against it. Pressing the mail button
''' must set the flag and close both windows.
''' </summary>
Public Class ReportTests

    <Fact>
    Public Sub ReportShowsTheTextOverItsBackAndAsksForMail()
        Dim report As FrmFrontReport = Nothing
        Dim back As FrmBackReport = Nothing
        Dim offset As Point
        Dim realigning As Boolean
        Dim run As New Driver
        run.Window(Of FrmFrontReport)(Sub(f)
                                          back = Application.OpenForms.OfType(Of FrmBackReport).Single()
                                          offset = New Point(f.Left - back.Left, f.Top - back.Top)
                                          realigning = back.Timer1.Enabled
                                          f.BtnMail.PerformClick()
                                      End Sub, Function(f) Application.OpenForms.OfType(Of FrmBackReport).Any())
        run.Run(Sub()
                    report = New FrmFrontReport(My.Resources.report, "処理対象：1件")
                    report.ShowDialog()
                End Sub)

        Assert.Equal("処理対象：1件", report.LblMsg.Text)
        ' The front form sits 220 pixels right of and 36 pixels below the back window's corner.
        Assert.Equal(New Point(220, 36), offset)
        Assert.True(realigning)
        Assert.True(report.isSendMailBtnclicked)
        Assert.True(back.IsDisposed)
    End Sub
End Class
