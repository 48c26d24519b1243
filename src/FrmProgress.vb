' Runs a batch of photo jobs on a BackgroundWorker while the form shows a progress bar that counts
' finished work units. Load reads the choices from FrmOption and the photo list from
' FrmSelectObject, sets up the BitmapSizeHelper and starts the worker. DoWork passes the three
' arguments to ChangeSizeMain. ChangeSizeMain resizes each readable photo into the result folder,
' draws a one-row film-strip picture, can draw paged thumbnail sheets, and can pack the resized
' files and pages into one zip. The strip and sheet code share the layout fields that
' CalculateLayout fills, so CalculateLayout must run before pageHeight is used for a given photo
' count. iProgress is shared by ChangeSize, CreateThumbnail and createzip, and errorcnt carries
' the count of skipped files to the completion handler and to getResultMsg.
Imports System.IO

Public Class FrmProgress
    '＜描画の設定？ -------------＞
    '開始座標X
    Dim StartPointRectangleX As Integer = 10
    '開始座標Y
    Dim StartPointRectangleY As Integer = 5
    '囲う長方形の幅
    Dim RectangleX As Integer = 15
    '囲う長方形の高さ
    Dim RectangleY As Integer = 10
    'サムネイルのマージン
    Dim PhotoMargin As Integer = 5
    'CreateStrip,CreateThumbnailメソッドに確保する画面の幅（詳細はメソッドリファレンス参照）
    Dim CanvasWidth As Integer = 1024
    '確保する画面（仮想表示）の最大の高さ
    Dim CanvasMaxHeight As Integer = 768
    'サムネイルの幅
    Dim ThumbnailWidth As Integer = 160
    'サムネイルの高さ
    Dim ThumbnailHeight As Integer = 120
    'ビットマップサイズ変更役立つヘルパー
    Dim bitmapSizeHelper As BitmapSizeHelper = Nothing
    '1列に表示できる写真の最大数
    Dim maxCol1Page As Integer
    '1行に表示できる写真の最大数
    Dim maxRow1Page As Integer
    'きれいなページ高さ
    Dim fullPageHeight As Integer
    'きれいでないページ高さ
    Dim dynaPageHeight As Integer
    'ページ数
    Dim totalPageCnt As Integer
    'きれいなページ数
    Dim fullPageCnt As Integer
    'きれいじゃないページ存在フラグ
    Dim dynaPageExist As Boolean
    'ストリップのぺージの高さ
    Dim stripPageHeight As Integer
    '【詳しくはクラス宣言参照】処理結果格納用クラス
    Dim resultParam As globaldeclare.ResultType = Nothing
    'プログレスバーの値
    Dim iProgress As Integer
    '処理結果のファイル（圧縮した場合はzipファイル）、メールに添付する
    Public resultFiles As String()

    ''' <summary>
    ''' Set only in Bkgrdwrk_RunWorkerCompleted, so until the worker finishes it reads 0, the
    ''' default of ret.
    ''' </summary>
    Public Property ReturnVal() As Integer
        Get
            Return ret
        End Get
        Set(ByVal value As Integer)
            ret = value
        End Set
    End Property
    Private ret As Integer
    ''' <summary>
    ''' Counts the photos ChangeSize could not open. ChangeSize resets it at the start of each run,
    ''' and the completion handler and getResultMsg subtract it from the list count.
    ''' </summary>
    Private errorcnt As Integer = 0

    ''' <summary>
    ''' Draws the film-strip holes as a grid of 15x10 outlines, one every 25 pixels across (x = 10,
    ''' 35, 60 ...) as long as the right edge stays within CanvasWidth. The bands are 140 pixels
    ''' apart and start at y = 5, so each band sits in the 20-pixel gap above a thumbnail row. Page
    ''' heights end with that gap, so the last band falls below the last row; a 720-high page gets
    ''' bands at y = 5, 145, ..., 705. aPenType 1 draws dark gray and any other value draws white.
    ''' </summary>
    Private Sub DrawLittleRectangle(ByRef g As Graphics, ByVal height As Integer, Optional ByVal aPenType As Integer = 1)
        Dim startx, starty As Integer
        startx = StartPointRectangleX + RectangleX
        starty = StartPointRectangleY + RectangleY
        While (starty <= height)
            While (startx <= CanvasWidth)
                If aPenType = 1 Then
                    g.DrawRectangle(Pens.DarkGray, startx - RectangleX, _
                                             starty - RectangleY, _
                                             RectangleX, RectangleY)
                Else
                    g.DrawRectangle(Pens.White, startx - RectangleX, _
                                             starty - RectangleY, _
                                             RectangleX, RectangleY)
                End If

                startx = startx + StartPointRectangleX + RectangleX
            End While
            startx = StartPointRectangleX + RectangleX
            ' Moves down by the same 140-pixel row pitch the thumbnails use: 5 + 10 + 5 of gap and
            ' band, plus the 120-pixel thumbnail.
            starty = starty + StartPointRectangleY * 2 + RectangleY + ThumbnailHeight
        End While
    End Sub


    ''' <summary>
    ''' Integer ceiling of dividend / divisor, used to count thumbnail rows; divisor must not be
    ''' zero. Example: 25 photos at 6 per row give 25 \ 6 + 1 = 5 rows.
    ''' </summary>
    Private Function Ceiling(ByVal dividend, ByVal divisor) As Integer
        ' A remainder means a partly filled last row counts as a whole row. 0 photos give 0 rows,
        ' and 12 photos at 6 per row give exactly 2.
        If dividend Mod divisor > 0 Then
            Ceiling = dividend \ divisor + 1
        Else
            Ceiling = dividend \ divisor
        End If
    End Function

    ''' <summary>
    ''' ストリップ作成とサムネイルの作成を共用するため、この処理を追加
    ''' </summary>
    ''' <param name="photoCnt">リスト中の写真枚数</param>
    ''' <remarks></remarks>
    Private Sub CalculateLayout(ByVal photoCnt As Integer)
        '１行に表示できる写真の数
        maxCol1Page = CanvasWidth \ (PhotoMargin + ThumbnailWidth)
        '１列に表示できる写真の数
        maxRow1Page = (CanvasMaxHeight - 2 * StartPointRectangleY - RectangleY) _
                    \ (StartPointRectangleY * 2 + RectangleY + ThumbnailHeight)
        'ページの高さ計算
        fullPageHeight = maxRow1Page * (StartPointRectangleY * 2 + RectangleY + ThumbnailHeight) + _
                        StartPointRectangleY * 2 + RectangleY
        '一列の数
        Dim onerowcnt As Integer
        ' With the defaults a page holds 1024 \ 165 = 6 columns and (768 - 20) \ 140 = 5 rows, so
        ' a full page is 5 * 140 + 20 = 720 pixels high.
        Dim onepageCnt As Integer
        ' onepageCnt is the number of thumbnail rows, not pages. Example: 40 photos give 7 rows,
        ' so fullPageCnt = 1 and 2 rows are left over.
        onepageCnt = Ceiling(photoCnt, maxCol1Page)

        '92列の場合、１ページめの場合きれいな1ページはいくつあるのか
        fullPageCnt = onepageCnt \ maxRow1Page
        '残った列の数
        onerowcnt = onepageCnt Mod maxRow1Page

        'ストリップページの高さ
        stripPageHeight = StartPointRectangleY * 2 + RectangleY + ThumbnailHeight + _
                          StartPointRectangleY * 2 + RectangleY

        '余った写真描画用のページ高さを計算する
        If onerowcnt > 0 Then
            ' The leftover rows get a shorter last page: 2 rows give 2 * 140 + 20 = 300 pixels,
            ' and totalPageCnt becomes 2. With 30 photos the 5 rows fill the page exactly, so
            ' there is no short page.
            dynaPageExist = True
            dynaPageHeight = onerowcnt * (StartPointRectangleY * 2 + RectangleY + ThumbnailHeight) + _
                        StartPointRectangleY * 2 + RectangleY
            totalPageCnt = fullPageCnt + 1
        Else
            dynaPageExist = False
            dynaPageHeight = 0
            totalPageCnt = fullPageCnt
        End If

    End Sub


    ''' <summary>
    ''' Returns the height of zero-based page pageNo. Only the page just after the full ones (index
    ''' fullPageCnt) can be short; every other index gets fullPageHeight. The result depends on the
    ''' last CalculateLayout call.
    ''' </summary>
    Private Function pageHeight(ByVal pageNo As Integer) As Integer
        If dynaPageExist And (pageNo = fullPageCnt) Then
            pageHeight = dynaPageHeight
        Else
            pageHeight = fullPageHeight
        End If
    End Function


    ''' <summary>
    ''' ストリップ作成
    ''' </summary>
    ''' <param name="items">写真ファイルリスト</param>
    ''' <remarks></remarks>
    Private Sub createstrip(ByVal items)
        'ストリップページの高さ計算
        Try
            Dim bmp As Bitmap
            Dim g As Graphics
            Dim col As Integer
            '写真イメージ格納オブジェクト
            Dim image As System.Drawing.Image
            image = Nothing


            ' Called for maxCol1Page and stripPageHeight. The strip is one row high: 20 + 120 + 20
            ' = 160 pixels.
            CalculateLayout(items.Count)

            '新しいビットマップオブジェクトを確保する
            bmp = New Bitmap(CanvasWidth, stripPageHeight)
            g = Graphics.FromImage(bmp)

            '画面をクリアし、背景色で初期化する
            g.Clear(Color.LightBlue)

            '現在の列数
            col = 0
            Dim row As Integer
            row = 0
            ' Only one row is drawn: row stays 0 and the loop ends once maxCol1Page photos are
            ' placed, so later photos are ignored. Unreadable files are skipped without taking a
            ' slot, and this method reports no progress.
            For Each photo In items
                Try
                    image = Image.FromFile(CStr(photo))
                    '写真１を貼り付ける
                Catch ex As Exception
                    Continue For
                End Try
                ' x steps 165 pixels per column (thumbnail plus margin). y is the row pitch times
                ' row plus the 20-pixel gap that holds the hole band.
                g.DrawImage(image, (ThumbnailWidth + PhotoMargin) * col, _
                            (StartPointRectangleY * 2 + RectangleY + ThumbnailHeight) * row + _
                             2 * StartPointRectangleY + RectangleY, ThumbnailWidth, ThumbnailHeight)
                g.DrawRectangle(Pens.White, (ThumbnailWidth + PhotoMargin) * col, _
                            (StartPointRectangleY * 2 + RectangleY + ThumbnailHeight) * row + _
                             2 * StartPointRectangleY + RectangleY, ThumbnailWidth, ThumbnailHeight)

                ' Each source image is released right after drawing, so the files are not held
                ' open across the loop.
                image.Dispose()

                col = col + 1
                If col >= maxCol1Page Then
                    Exit For
                End If
            Next
            ' White holes in two bands: the 160-pixel height fits band starts at y = 5 and y =
            ' 145, above and below the row.
            DrawLittleRectangle(g, stripPageHeight, 2)
            ' trip.jpg is not added to the list that ChangeSizeMain builds, so it is neither
            ' zipped nor put in resultFiles.
            bmp.Save(IO.Path.Combine(globaldeclare.getResultPath(), "trip.jpg"), System.Drawing.Imaging.ImageFormat.Jpeg)
            g.Dispose()
            bmp.Dispose()
        Catch ex As Exception
            ' Any failure here shows the message and returns normally, so the rest of the batch
            ' still runs.
            MsgBox("An error Occurred in creating background file")
        End Try
    End Sub


    ''' <summary>
    ''' サムネイル作成
    ''' </summary>
    ''' <param name="items">写真ファイルリスト</param>
    ''' <remarks>戻り値はサムネイルファイルパスリスト</remarks>
    Private Function CreateThumbnail(ByVal items) As String()
        Try
            'class name of the photo
            Dim image As System.Drawing.Image
            Dim bmp As Bitmap
            Dim g As Graphics
            Dim col As Integer
            Dim row As Integer
            Dim pagecnt As Integer
            'イメージディレクト変数オブジェクトを初期化し、画面に表示する
            image = Nothing

            CalculateLayout(items.Count)

            ' Sized from the full list count. Skipped files can leave fewer pages, and the ReDim
            ' at the end trims to those.
            Dim filenamelst As String() = New String(totalPageCnt - 1) {}
            '新しいビットマップオブジェクトを確保する
            bmp = New Bitmap(CanvasWidth, pageHeight(0))
            g = Graphics.FromImage(bmp)

            '画面をクリアし、背景色で初期化する
            g.Clear(Color.LightYellow)

            '現在の列数
            col = 0
            '現在の行数
            row = 0
            pagecnt = 0
            For Each photo In items
                'ファイル読込み
                Try
                    image = Image.FromFile(CStr(photo))
                    '写真１を貼り付ける
                Catch ex As Exception
                    Continue For
                End Try

                ' The wrap test runs before a photo is drawn, so a new page opens only when
                ' another readable photo exists and no empty last page is saved. Example with 6x5
                ' pages: photo 31 arrives with col = 6 and row = 4, row becomes 5, page 0 is
                ' saved, and the photo goes to page 1 at col 0, row 0.
                If col >= maxCol1Page Then
                    col = 0
                    row = row + 1
                    If row >= maxRow1Page Then
                        '１行分を貼り付ける
                        DrawLittleRectangle(g, pageHeight(pagecnt), 1)
                        '１画面（１行）を書く
                        filenamelst(pagecnt) = IO.Path.Combine(globaldeclare.getResultPath(), CStr(pagecnt) + ".jpg")
                        ' Pages are named by zero-based index (0.jpg, 1.jpg ...) in the result
                        ' folder.
                        bmp.Save(filenamelst(pagecnt), System.Drawing.Imaging.ImageFormat.Jpeg)
                        '次の行のために初期化する
                        col = 0
                        row = 0
                        pagecnt = pagecnt + 1
                        bmp.Dispose()
                        g.Dispose()
                        bmp = Nothing
                        '新しいビットマップオブジェクトを確保する
                        bmp = New Bitmap(CanvasWidth, pageHeight(pagecnt))
                        ' The new page gets its height from pageHeight, so the page at index
                        ' fullPageCnt is the short one when leftover rows exist.
                        g = Graphics.FromImage(bmp)

                        '画面をクリアし、背景色で初期化する
                        g.Clear(Color.LightYellow)
                    End If
                End If

                g.DrawImage(image, (ThumbnailWidth + PhotoMargin) * col, _
                            (StartPointRectangleY * 2 + RectangleY + ThumbnailHeight) * row + _
                             2 * StartPointRectangleY + RectangleY, ThumbnailWidth, ThumbnailHeight)
                g.DrawRectangle(Pens.DarkGray, (ThumbnailWidth + PhotoMargin) * col, _
                            (StartPointRectangleY * 2 + RectangleY + ThumbnailHeight) * row + _
                             2 * StartPointRectangleY + RectangleY, ThumbnailWidth, ThumbnailHeight)

                image.Dispose()
                col = col + 1
                ' Counted once per drawn photo, which matches the thumbnail share of the progress
                ' Maximum.
                iProgress = iProgress + 1
                Bkgrdwrk.ReportProgress(iProgress)
            Next
            ' The page still open after the loop is always saved, even when it holds only a
            ' partial row.
            DrawLittleRectangle(g, pageHeight(pagecnt), 1)

            filenamelst(pagecnt) = IO.Path.Combine(globaldeclare.getResultPath(), CStr(pagecnt) + ".jpg")
            bmp.Save(filenamelst(pagecnt), System.Drawing.Imaging.ImageFormat.Jpeg)
            g.Dispose()
            bmp.Dispose()

            ' Keeps the pagecnt + 1 names actually written.
            ReDim Preserve filenamelst(pagecnt)
            CreateThumbnail = filenamelst
        Catch
            MsgBox("An error Occurred")
        End Try
    End Function

    ''' <summary>
    ''' データ処理
    ''' </summary>
    ''' <param name="isThumbnail">サムネイル作成判断フラグ</param>
    ''' <param name="items">写真ファイルリスト</param>
    ''' <param name="iszip">ジップファイル作成判断フラグ</param>
    ''' <returns>真：正常、偽：キャンセルされた</returns>
    ''' <remarks></remarks>
    Private Function ChangeSizeMain(ByVal isThumbnail As Boolean, ByVal items As Object, ByVal iszip As Boolean) As Boolean
        ' The stages run in a fixed order and cancellation is checked only between them, so a
        ' cancel during resizing takes effect only after every photo has been resized.
        ChangeSizeMain = True

        '処理進行値
        iProgress = 0

        'リサイズ
        Dim ChangeSizeLst As String()
        ChangeSizeLst = ChangeSize(items)
        Dim ThumbnailLst As String()
        If Bkgrdwrk.CancellationPending Then
            ChangeSizeMain = False
            Exit Function
        End If

        'ストリップ
        Dim thumbnailfilecnt As Integer
        thumbnailfilecnt = 0

        createstrip(items)


        If Bkgrdwrk.CancellationPending Then
            ChangeSizeMain = False
            Exit Function
        End If

        If isThumbnail Then
            ThumbnailLst = CreateThumbnail(items)
            thumbnailfilecnt = ThumbnailLst.Length
        End If


        ' Resized files come first, then the thumbnail pages in page order; the length is the sum
        ' of the two counts.
        Dim filelst(ChangeSizeLst.Length + thumbnailfilecnt - 1) As String
        Dim i As Integer
        i = 0

        For Each file As String In ChangeSizeLst
            filelst(i) = file
            i = i + 1
        Next

        If isThumbnail Then
            For Each file As String In ThumbnailLst
                filelst(i) = file
                i = i + 1
            Next
        End If
        ' With zip on, the zip alone stands for the files it holds.
        If iszip Then
            filelst = New String() {createzip(filelst)}
        End If
        ' Assigned only when every stage ran, so a cancelled run leaves the earlier value in
        ' place.
        resultFiles = filelst

    End Function

    ''' <summary>
    ''' リサイズ
    ''' </summary>
    ''' <param name="items">写真ファイルリスト</param>
    ''' <returns>写真リサイズ後ファイル格納フォルダにおいて委ちフォルダ</returns>
    ''' <remarks></remarks>
    Private Function ChangeSize(ByVal items) As String()
        ' bitmap and g outlive each loop pass, so photos with the same target size reuse one
        ' canvas. They are disposed when the size changes and after the loop.
        Dim bitmap As Bitmap = Nothing
        Dim g As Graphics = Nothing
        Dim sourceImage As System.Drawing.Image = Nothing
        ' Has a slot for every item; it is trimmed at the end to the cnt files written.
        Dim filelst(items.Count - 1) As String
        errorcnt = 0

        'イメージディレクト変数オブジェクトを初期化し、画面に表示する
        Dim height As Integer
        Dim width As Integer
        Dim cnt As Integer

        cnt = 0
        For Each photo In items
            '写真１を独特し
            Try
                '写真１を独特し
                sourceImage = Image.FromFile(CStr(photo))
            Catch ex As Exception
                ' An unreadable file is reported and counted in errorcnt. It leaves no gap in
                ' filelst because cnt advances only on success.
                MsgBox("指定リストにファイル(" + CStr(photo) + ")の処理ができない、スキップします。")
                errorcnt = errorcnt + 1
                Continue For
            End Try

            '新幅期と高さ(指定の大きさ（幅＝１０２４、高さ＝７６８）より小さくて、比率ほど変わる)計算
            Dim original As Size
            original = sourceImage.Size
            ' The target size comes from bitmapSizeHelper, which Load sets either to a fixed size
            ' or to a scale factor.
            height = bitmapSizeHelper.calculateSize(original).Height
            width = bitmapSizeHelper.calculateSize(original).Width

            '新しいビットマップオブジェクトを確保する
            Dim needNewBitmap = True
            If Not bitmap Is Nothing Then
                ' The canvas is reused only when both width and height match the previous photo's
                ' target.
                If bitmap.Width = width And bitmap.Height = height Then
                    needNewBitmap = False
                Else
                    bitmap.Dispose()
                    g.Dispose()
                End If
            End If

            If needNewBitmap Then
                bitmap = New Bitmap(width, height)
                g = Graphics.FromImage(bitmap)
            End If

            '写真１を貼り付ける
            g.DrawImage(sourceImage, 0, 0, width, height)
            sourceImage.Dispose()
            ' The output keeps the source file name but is written as JPEG to the result folder.
            ' Sources that share a name map to the same path, so the later one is written over the
            ' earlier one.
            filelst(cnt) = IO.Path.Combine(globaldeclare.getResultPath(), System.IO.Path.GetFileName(photo))
            bitmap.Save(filelst(cnt), System.Drawing.Imaging.ImageFormat.Jpeg)
            cnt = cnt + 1
            iProgress = iProgress + 1
            Bkgrdwrk.ReportProgress(iProgress)

        Next

        If Not bitmap Is Nothing Then
            bitmap.Dispose()
            g.Dispose()
        End If
        ' If no photo loaded, cnt - 1 is -1 and the result is an empty array.
        ReDim Preserve filelst(cnt - 1)
        ChangeSize = filelst
    End Function

    ''' <summary>
    ''' 用紙サイズ変更実行中に、フォームのロード時間を避けられる
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FrmProgress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim useSpecifiedSize As Boolean
        Dim iszip As Boolean
        iszip = FrmOption.ChkZip.Checked
        useSpecifiedSize = FrmOption.RadSize.Checked
        Dim isthumbnail As Boolean
        isthumbnail = FrmOption.ChkThumbnail.Checked
        ' The size labels' text is converted to Integer implicitly when assigned to specSize.
        If useSpecifiedSize Then
            Dim specSize As Size
            specSize.Height = FrmOption.LblHeight.Text
            specSize.Width = FrmOption.LblWidth.Text
            ' The helper is created on first use and kept, so a reused form keeps the same
            ' instance and only the chosen setting is overwritten.
            If bitmapSizeHelper Is Nothing Then
                bitmapSizeHelper = New BitmapSizeHelper
            End If
            bitmapSizeHelper.specifiedsize = specSize
        Else
            If bitmapSizeHelper Is Nothing Then
                bitmapSizeHelper = New BitmapSizeHelper
            End If
            bitmapSizeHelper.multiple = getMultiple(FrmOption.ComboMultiple.SelectedIndex)
        End If

        ' Maximum is counted in work units, not percent: one per resized photo, one more per photo
        ' when zipping, one more per photo drawn on the thumbnail pages, and the page count when
        ' the pages are zipped too.
        MyProgress1.Maximum = FrmSelectObject.ListBox1.Items.Count
        If iszip Then
            MyProgress1.Maximum = MyProgress1.Maximum + FrmSelectObject.ListBox1.Items.Count
        End If
        If isthumbnail Then
            ' Run here only to get totalPageCnt for the zip share; CreateThumbnail computes the
            ' layout again on the worker.
            CalculateLayout(FrmSelectObject.ListBox1.Items.Count)
            MyProgress1.Maximum = MyProgress1.Maximum + FrmSelectObject.ListBox1.Items.Count
            If iszip Then MyProgress1.Maximum = MyProgress1.Maximum + totalPageCnt
        End If


        ' Captured on the UI thread so the completion handler and getResultMsg can use it after
        ' the work is done.
        resultParam = New globaldeclare.ResultType
        resultParam.fileCnt = FrmSelectObject.ListBox1.Items.Count
        resultParam.isThumbnail = FrmOption.ChkThumbnail.Checked
        resultParam.isZip = FrmOption.ChkZip.Checked


        Me.Bkgrdwrk.WorkerReportsProgress = True
        Me.Bkgrdwrk.WorkerSupportsCancellation = True
        ' The argument order (thumbnail flag, item collection, zip flag) must match the indices
        ' that Bkgrdwrk_DoWork reads.
        Me.Bkgrdwrk.RunWorkerAsync(New Object() {isthumbnail, _
                                                 FrmSelectObject.ListBox1.Items, _
                                                  iszip})
    End Sub

    ''' <summary>
    ''' リサイズと圧縮の処理はここに
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Bkgrdwrk_DoWork(ByVal sender As Object, _
                                ByVal e As System.ComponentModel.DoWorkEventArgs) _
                                Handles Bkgrdwrk.DoWork

        ' A False result means a pending cancel was seen; setting e.Cancel makes
        ' RunWorkerCompleted see e.Cancelled.
        If Not ChangeSizeMain(e.Argument(0), e.Argument(1), e.Argument(2)) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' プログレスバーに値設定
    ''' </summary>
    ''' <param name="sender">イベント発生元のオブジェクト</param>
    ''' <param name="e">情報を格納するオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub Bkgrdwrk_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles Bkgrdwrk.ProgressChanged
        ' ProgressPercentage carries the raw iProgress count, not a percent. It fits because
        ' Maximum was set in the same units.
        MyProgress1.Value = e.ProgressPercentage
    End Sub

    ''' <summary>
    ''' 処理終了後、結果用のフォームに遷移
    ''' </summary>
    ''' <param name="sender">イベント発生元のオブジェクト</param>
    ''' <param name="e">情報を格納するオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub Bkgrdwrk_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Bkgrdwrk.RunWorkerCompleted
        ' The form is hidden, not closed, so the caller can still read ReturnVal, resultFiles and
        ' getResultMsg.
        Me.Hide()
        If e.Cancelled Then
            ' -1 marks cancellation or a failure; otherwise the value is the number of files that loaded.
            ReturnVal = -1
        ElseIf e.Error IsNot Nothing Then
            MsgBox("処理中にエラーが発生しました。" & vbCrLf & e.Error.Message)
            ReturnVal = -1
        Else
            ReturnVal = resultParam.fileCnt - errorcnt
        End If
    End Sub


    ''' <summary>
    ''' Needs resultParam, which Load creates. The text has two lines: the count of loaded files
    ''' with 件, then the list of operations done.
    ''' </summary>
    Public Function getResultMsg() As String
        Dim strb As New System.Text.StringBuilder

        strb.Append("処理対象：")
        strb.Append(resultParam.fileCnt - errorcnt)
        strb.Append("件")
        strb.AppendLine()
        strb.Append("処理内容：サイズ変更")
        If resultParam.isThumbnail Then
            strb.Append("、サムネイル作成")
        End If

        If resultParam.isZip Then
            strb.Append("、圧縮")
            strb.AppendLine()
        Else
            strb.AppendLine()
        End If

        getResultMsg = strb.ToString
    End Function

    Public Sub New()
        ' この呼び出しは Windows フォーム デザイナで必要です。
        Me.InitializeComponent()
        ' Shapes the window as a capsule: a half circle with diameter equal to the client height
        ' at each end, joined by straight edges. The left arc sweeps from the bottom (90 degrees)
        ' round to the top, and the right arc from the top round to the bottom. The path joins the
        ' two arcs with the top edge, and AddLine adds the bottom edge. Example: a 300x40 client
        ' gives x1 = 20 and x2 = 280.
        Dim graphPath As New System.Drawing.Drawing2D.GraphicsPath

        Dim bounds As Rectangle = Me.ClientRectangle

        graphPath.AddArc(New Rectangle(bounds.X, bounds.Y, bounds.Height, bounds.Height), 90, 180)

        graphPath.AddArc( _
          New Rectangle(bounds.X + bounds.Width - bounds.Height, _
              bounds.Y, bounds.Height - 1, bounds.Height), _
          270, 180)

        ' / is floating-point division here; the result is rounded when stored in an Integer.
        Dim x2 As Integer = bounds.X + bounds.Width - bounds.Height / 2
        Dim x1 As Integer = bounds.X + bounds.Height / 2

        graphPath.AddLine(x2, bounds.Y + bounds.Height, x1, bounds.Y + bounds.Height)
        Me.Region = New Region(graphPath)
        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    ''' <summary>
    ''' 倍数コンボの補助処理
    ''' </summary>
    ''' <param name="multipleindex">倍数インデックス</param>
    ''' <returns>倍数数値</returns>
    ''' <remarks></remarks>
    Private Function getMultiple(ByVal multipleindex As Integer) As Double
        ' Indexes 0 to 11 map to shrinking factors, from 3/4 down to 1/32. Any other index, such
        ' as -1 with nothing selected, leaves the factor at 1.
        Dim ret As Double
        ret = 1
        Select Case multipleindex
            Case 0
                ret = 0.75
            Case 1
                ret = 2.0 / 3.0
            Case 2
                ret = 0.5
            Case 3
                ret = 1.0 / 3.0
            Case 4
                ret = 0.25
            Case 5
                ret = 0.2
            Case 6
                ret = 1.0 / 6.0
            Case 7
                ret = 0.125
            Case 8
                ret = 1.0 / 9.0
            Case 9
                ret = 1.0 / 12.0
            Case 10
                ret = 0.0625
            Case 11
                ret = 0.03125
        End Select
        getMultiple = ret
    End Function

    Private Sub MyProgress1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyProgress1.Load

    End Sub

    ''' <summary>
    ''' Each file is added at the archive root (empty folder path), so folder structure is dropped.
    ''' The archive is saved as thumb.zip in the result folder.
    ''' </summary>
    Private Function createzip(ByVal files As String()) As String
        Dim zip As New Ionic.Zip.ZipFile

        Dim filename As String = IO.Path.Combine(globaldeclare.getResultPath(), "thumb.zip")
        For Each file As String In files
            zip.AddFile(file, "")
            ' Progress advances once per file added; the save itself adds no count.
            iProgress = iProgress + 1
            Bkgrdwrk.ReportProgress(iProgress)
        Next

        zip.Save(filename)
        zip.Dispose()
        Return filename
    End Function
End Class
