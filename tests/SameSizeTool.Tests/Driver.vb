Imports System.Reflection
Imports System.Threading

''' <summary>
''' Plays the user at the program's windows. A timer waits for a visible window that fits the
''' next step and acts on it from that window's own message loop, so that the step may open
''' further dialogs.
''' </summary>
Friend Class Driver
    Private ReadOnly steps As New Queue(Of Func(Of Form, Boolean))
    ''' <summary>The texts of the message boxes the steps closed, in order.</summary>
    Public ReadOnly Messages As New List(Of String)

    ''' <summary>Acts on the next enabled window of type T once ready says it is ready.</summary>
    Public Function Window(Of T As Form)(ByVal act As Action(Of T), Optional ByVal ready As Func(Of T, Boolean) = Nothing) As Driver
        steps.Enqueue(Function(f As Form)
                          If Not TypeOf f Is T OrElse Not f.Enabled Then Return False
                          If ready IsNot Nothing AndAlso Not ready(DirectCast(f, T)) Then Return False
                          f.BeginInvoke(New Action(Sub() act(DirectCast(f, T))))
                          Return True
                      End Function)
        Return Me
    End Function

    ''' <summary>Keeps the text of the next message box, on whichever thread shows it, and presses OK.</summary>
    Public Function Message() As Driver
        steps.Enqueue(Function(f As Form)
                          If f.GetType().Name <> "MessageBoxForm" Then Return False
                          Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                          f.BeginInvoke(New Action(AddressOf f.AcceptButton.PerformClick))
                          Return True
                      End Function)
        Return Me
    End Function

    ' All the program's windows live on one thread, as in the program: Mono's WinForms keeps some
    ' of its state for the first thread that shows a window.
    Private Shared ReadOnly jobs As New Concurrent.BlockingCollection(Of Action)
    Private Shared ReadOnly windowsThread As Thread = StartWindowsThread()

    Private Shared Function StartWindowsThread() As Thread
        Dim windows As New Thread(Sub()
                                      Do
                                          jobs.Take()()
                                      Loop
                                  End Sub)
        windows.SetApartmentState(ApartmentState.STA)
        windows.IsBackground = True
        windows.Start()
        Return windows
    End Function

    ''' <summary>Runs show on the windows' thread with the steps, and fails unless every step was taken.</summary>
    Public Sub Run(ByVal show As Action)
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim
        jobs.Add(Sub()
                     ' Each run starts as the program does: a quit message that an earlier run
                     ' left is dropped, and the default forms are made anew.
                     Application.DoEvents()
                     My.MyProject.Forms.RegisterFrm = Nothing
                     My.MyProject.Forms.FrmSelectObject = Nothing
                     My.MyProject.Forms.FrmOption = Nothing
                     My.MyProject.Forms.FrmProgress = Nothing
                     My.MyProject.Forms.MailFront = Nothing
                     Dim timer As New System.Threading.Timer(AddressOf Tick, Nothing, 100, 100)
                     Try
                         show()
                     Catch ex As Exception
                         failure = ex
                     End Try
                     timer.Dispose()
                     done.Set()
                 End Sub)
        Assert.True(done.Wait(TimeSpan.FromSeconds(60)), "the program's windows did not close")
        If failure IsNot Nothing Then Throw New Exception(failure.ToString())
        Assert.True(steps.Count = 0, steps.Count & " steps not taken; messages: " & String.Join(" | ", Messages))
    End Sub

    ' A thread pool timer: Mono runs the WinForms timers of one thread in the message loops of
    ' others, such as that of a message box on the program's worker thread.
    Private Sub Tick(ByVal state As Object)
        If Not Monitor.TryEnter(steps) Then Return
        Try
            TakeStep()
        Finally
            Monitor.Exit(steps)
        End Try
    End Sub

    Private Sub TakeStep()
        If steps.Count = 0 Then Return
        Dim forms As Form()
        Try
            forms = Application.OpenForms.Cast(Of Form)().ToArray()
        Catch ex As InvalidOperationException
            Return
        End Try
        For Each f As Form In forms
            If f.Visible AndAlso Not f.IsDisposed AndAlso steps.Peek()(f) Then
                steps.Dequeue()
                Return
            End If
        Next
    End Sub
End Class

''' <summary>The settings file, photos and result folder that each test starts from.</summary>
Friend Module Files
    Public ReadOnly Photos As String = IO.Path.Combine(IO.Path.GetTempPath(), "samesize-photos")

    ''' <summary>samesize.xml as shipped, read as the program's start reads it.</summary>
    Public Sub FreshSettings(Optional ByVal startDaysAgo As Integer = -1)
        IO.File.Copy("shipped.xml", "samesize.xml", True)
        globaldeclare.xmlUtility = New XMLUtility
        If startDaysAgo >= 0 Then
            globaldeclare.xmlUtility.writeXMLStartDateTicks(Today.AddDays(-startDaysAgo))
            globaldeclare.xmlUtility.Updatexmlfile()
        End If
        globaldeclare.xmlUtility.readXML()
    End Sub

    ''' <summary>An empty result folder and photo folder.</summary>
    Public Sub FreshFolders()
        For Each folder As String In {globaldeclare.getResultPath(), Photos}
            If IO.Directory.Exists(folder) Then IO.Directory.Delete(folder, True)
        Next
        IO.Directory.CreateDirectory(Photos)
    End Sub

    Public Function Photo(ByVal name As String, ByVal width As Integer, ByVal height As Integer) As String
        Dim path As String = IO.Path.Combine(Photos, name)
        Using bmp As New Bitmap(width, height)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.FromArgb(width Mod 256, height Mod 256, 128))
            End Using
            bmp.Save(path, If(name.EndsWith(".png"), Imaging.ImageFormat.Png, Imaging.ImageFormat.Jpeg))
        End Using
        Return path
    End Function

    Public Function NotAPicture() As String
        Dim path As String = IO.Path.Combine(Photos, "bad.jpg")
        IO.File.WriteAllText(path, "not a picture")
        Return path
    End Function

    Public Function SizeOf(ByVal name As String) As Size
        Using img As Image = Image.FromFile(IO.Path.Combine(globaldeclare.getResultPath(), name))
            Return img.Size
        End Using
    End Function
End Module
