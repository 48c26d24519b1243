Imports System.IO.Compression

Public Class ProcessingTests

    ''' <summary>Fills the list as the photo selection does, then shows the options over it.</summary>
    Friend Shared Sub ShowOptions(ByVal photos As String())
        ' Driver.Run clears the default forms before each run, so this list holds only these
        ' photos.
        My.MyProject.Forms.FrmSelectObject.ListBox1.Items.AddRange(photos)
        My.MyProject.Forms.FrmOption.ShowDialog()
    End Sub

    <Fact>
    Public Sub HalfSizeWithThumbnailsAndZipSkipsTheBadFileAndReports()
        FreshSettings()
        FreshFolders()
        Dim photos As String() = {Photo("a.jpg", 640, 480), Photo("b.jpg", 800, 600), NotAPicture(), _
                                  Photo("c.jpg", 300, 400), Photo("d.png", 1000, 750)}
        Dim report As String = Nothing
        Dim files As String() = Nothing
        Dim highest, maximum As Integer
        Dim run As New Driver
        run.Window(Of FrmOption)(Sub(f)
                                     ' Subscribed before Continue so that every progress report of
                                     ' this run is seen; the highest is checked against the bar's
                                     ' maximum below.
                                     AddHandler My.MyProject.Forms.FrmProgress.Bkgrdwrk.ProgressChanged, _
                                         Sub(sender, e) highest = Math.Max(highest, e.ProgressPercentage)
                                     ' Index 2 is the choice that halves each side, as the sizes
                                     ' checked below show: 640×480 becomes 320×240.
                                     f.ComboMultiple.SelectedIndex = 2
                                     f.ChkZip.Checked = True
                                     f.BtnContinue.PerformClick()
                                 End Sub) _
           .Message() _
           .Window(Of FrmFrontReport)(Sub(f)
                                          report = f.LblMsg.Text
                                          files = My.MyProject.Forms.FrmProgress.resultFiles
                                          maximum = My.MyProject.Forms.FrmProgress.MyProgress1.Maximum
                                          f.BtnClose.PerformClick()
                                      End Sub)
        run.Run(Sub() ShowOptions(photos))

        Assert.Contains(photos(2), run.Messages.Single())
        Assert.InRange(highest, 1, maximum)
        ' The first Replace turns CRLF into CR CR LF, and the second turns CR CRLF back into CRLF,
        ' so a report using either line ending compares equal.
        Assert.Equal("処理対象：4件" & vbCrLf & "処理内容：サイズ変更、サムネイル作成、圧縮" & vbCrLf, report.Replace(vbLf, vbCrLf).Replace(vbCr & vbCrLf, vbCrLf))
        Assert.Equal(New Size(320, 240), SizeOf("a.jpg"))
        Assert.Equal(New Size(400, 300), SizeOf("b.jpg"))
        Assert.Equal(New Size(150, 200), SizeOf("c.jpg"))
        Assert.Equal(New Size(500, 375), SizeOf("d.png"))
        Assert.Equal(New Size(1024, 160), SizeOf("trip.jpg"))
        Dim zipPath As String = IO.Path.Combine(globaldeclare.getResultPath(), "thumb.zip")
        ' With zip output, only the archive is given as the result.
        Assert.Equal({zipPath}, files)
        Using zip As ZipArchive = ZipFile.OpenRead(zipPath)
            ' The photos come in list order, followed by the thumbnail page 0.jpg.
            Assert.Equal({"a.jpg", "b.jpg", "c.jpg", "d.png", "0.jpg"}, zip.Entries.Select(Function(entry) entry.FullName).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub GivenSizeTurnsPortraitsAndThirtyOnePhotosFillAPageAndAShortOne()
        FreshSettings()
        FreshFolders()
        ' p0 is 12×16, a portrait, and each of the other thirty is 16×12, a landscape.
        Dim photos As String() = Enumerable.Range(0, 31).Select(Function(i) Photo("p" & i & ".jpg", If(i = 0, 12, 16), If(i = 0, 16, 12))).ToArray()
        Dim report As String = Nothing
        Dim files As String() = Nothing
        Dim run As New Driver
        run.Window(Of FrmOption)(Sub(f)
                                     f.LblWidth.Text = "800"
                                     f.LblHeight.Text = "600"
                                     f.RadSize.Checked = True
                                     f.BtnContinue.PerformClick()
                                 End Sub) _
           .Window(Of FrmFrontReport)(Sub(f)
                                          report = f.LblMsg.Text
                                          files = My.MyProject.Forms.FrmProgress.resultFiles
                                          f.BtnClose.PerformClick()
                                      End Sub)
        run.Run(Sub() ShowOptions(photos))

        Assert.StartsWith("処理対象：31件", report)
        Assert.DoesNotContain("圧縮", report)
        ' A portrait gets the given size turned: 800×600 becomes 600×800.
        Assert.Equal(New Size(600, 800), SizeOf("p0.jpg"))
        Assert.Equal(New Size(800, 600), SizeOf("p1.jpg"))
        ' Six photos a row and five rows a page: 30 on the first page, one on a short second.
        Assert.Equal(New Size(1024, 720), SizeOf("0.jpg"))
        Assert.Equal(New Size(1024, 160), SizeOf("1.jpg"))
        ' Thirty-one photos and the two thumbnail pages; 1.jpg, the short page, comes last.
        Assert.Equal(33, files.Length)
        Assert.Equal(IO.Path.Combine(globaldeclare.getResultPath(), "1.jpg"), files.Last())
        ' Zip was not checked, so no archive is written.
        Assert.False(IO.File.Exists(IO.Path.Combine(globaldeclare.getResultPath(), "thumb.zip")))
    End Sub

    <Fact>
    Public Sub ZipOfTwoPhotosOfOneNameFailsWithAMessageAndNoReport()
        FreshSettings()
        FreshFolders()
        IO.Directory.CreateDirectory(IO.Path.Combine(Files.Photos, "other"))
        ' Two files named a.jpg, each in its own folder.
        Dim photos As String() = {Photo("a.jpg", 64, 48), Photo(IO.Path.Combine("other", "a.jpg"), 48, 64)}
        Dim progress As FrmProgress = Nothing
        Dim run As New Driver
        run.Window(Of FrmOption)(Sub(f)
                                     ' The instance is kept here because the default forms are
                                     ' cleared when the next run starts.
                                     progress = My.MyProject.Forms.FrmProgress
                                     f.ChkZip.Checked = True
                                     f.BtnContinue.PerformClick()
                                 End Sub) _
           .Message()
        ' No step waits for a report window; if one appeared it would stay open and the run would
        ' time out.
        run.Run(Sub() ShowOptions(photos))

        Assert.StartsWith("処理中にエラーが発生しました。", run.Messages.Single())
        ' ReturnVal is -1 after the failed run.
        Assert.Equal(-1, progress.ReturnVal)
    End Sub

    <Fact>
    Public Sub ProgressBarTakesAnyRangeAndIsDrawnAgainWhenUncovered()
        Dim minimum As Integer
        Dim shown As Color
        Dim run As New Driver
        run.Run(Sub()
                    Using form As New Form With {.FormBorderStyle = FormBorderStyle.None, .StartPosition = FormStartPosition.Manual, _
                                                 .Bounds = New Rectangle(0, 0, 300, 40)}
                        Dim bar As New MyProgressCtrl With {.Dock = DockStyle.Fill}
                        form.Controls.Add(bar)
                        form.Show()
                        ' Minimum is set above the default range before Maximum is raised, and
                        ' still reads back as 10.
                        bar.Minimum = 10
                        minimum = bar.Minimum
                        bar.Maximum = 10
                        bar.Value = 10
                        bar.Minimum = 0
                        ' The range is widened last, so a value of 100 fills the whole bar.
                        bar.Maximum = 100
                        bar.Value = 100
                        ' Invalidate asks for a repaint, as uncovering the bar would; the loop
                        ' then pumps messages so that the painting happens before the screen is
                        ' read.
                        bar.Invalidate()
                        For i As Integer = 1 To 5
                            Application.DoEvents()
                            Threading.Thread.Sleep(50)
                        Next
                        Using screen As New Bitmap(1, 1)
                            Using g As Graphics = Graphics.FromImage(screen)
                                ' One pixel from the middle of the 300×40 bar is read from the
                                ' screen, which a full bar paints blue.
                                g.CopyFromScreen(bar.PointToScreen(New Point(150, 20)), Point.Empty, screen.Size)
                            End Using
                            shown = screen.GetPixel(0, 0)
                        End Using
                    End Using
                End Sub)

        Assert.Equal(10, minimum)
        Assert.Equal(Color.Blue.ToArgb(), shown.ToArgb())
    End Sub

    <Fact>
    Public Sub SizeHelperKeepsTheGivenSizeUprightForPortraitsAndScalesByTheFraction()
        Dim helper As New BitmapSizeHelper
        helper.specifiedsize = New Size(800, 600)
        ' 300×400 is taller than wide, so the given size is turned; the square 400×400 keeps
        ' 800×600.
        Assert.Equal(New Size(600, 800), helper.calculateSize(New Size(300, 400)))
        Assert.Equal(New Size(800, 600), helper.calculateSize(New Size(400, 400)))
        helper.multiple = 0.5
        ' Once multiple is set, the fraction is used instead of the given size: 101×0.5 = 50.5
        ' becomes 50, and 50×0.5 = 25.
        Assert.Equal(New Size(50, 25), helper.calculateSize(New Size(101, 50)))
    End Sub
End Class
