Imports System.Runtime.InteropServices
Public Class FrmBackReport
    Private InitTop As Integer = 36
    Private InitLeft As Integer = 220
    Private mFront As System.Windows.Forms.Form = Nothing
    Public isActivate As Boolean = False

    Private Const AC_SRC_OVER As Byte = 0
    Private Const AC_SRC_ALPHA As Byte = 1
    Private Const ULW_ALPHA As Integer = 2

    Public Structure BLENDFUNCTION
        Public BlendOp As Byte
        Public BlendFlags As Byte
        Public SourceConstantAlpha As Byte
        Public AlphaFormat As Byte
    End Structure

    Public Sub New(ByVal bmp As Bitmap, ByRef parent As System.Windows.Forms.Form)

        ' 该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetBackground(bmp)
        mFront = parent
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            ' Add the layered extended style (WS_EX_LAYERED) to this window.  
            Dim param As CreateParams = MyBase.CreateParams

            ' Clearing WS_BORDER and WS_THICKFRAME removes the border and the resize frame.
            param.ExStyle = param.ExStyle Or WS_EX_LAYERED
            param.Style = param.Style And Not WS_BORDER
            param.Style = param.Style And Not WS_THICKFRAME

            Return param
        End Get
    End Property
    Public Sub SetBackground(ByVal srcBitmap As Bitmap)
        ' Retrieves the device context (DC) for the entire screen.  
        Dim screenDc As IntPtr = GetDC(IntPtr.Zero)
        ' Creates a memory device context (DC) compatible with the device associated with the specified device context.  
        Dim memDc As IntPtr = CreateCompatibleDC(screenDc)
        Dim hBitmap As IntPtr = IntPtr.Zero
        Dim hOldBitmap As IntPtr = IntPtr.Zero
        Try
            ' Creates a color bitmap (DDB). A DDB is a bitmap that has a format compatible with a 
            ' particular device.  
            hBitmap = srcBitmap.GetHbitmap(Color.FromArgb(0))
            ' Selects an object into the specified device context (DC). The new object replaces the previous object of the same type.  
            hOldBitmap = SelectObject(memDc, hBitmap)

            ' A constant alpha of 255 leaves the per-pixel alpha as the only transparency source.
            Dim blend As New BLENDFUNCTION()
            blend.BlendOp = AC_SRC_OVER
            blend.BlendFlags = 0
            blend.SourceConstantAlpha = 255
            blend.AlphaFormat = AC_SRC_ALPHA

            ' Updates a layered window.  
            UpdateLayeredWindow(Handle, screenDc, Location, New Size(srcBitmap.Width, srcBitmap.Height), memDc, New Point(0, 0), 0, blend, _
            ULW_ALPHA)
        Finally
            ' Releases the DC.  
            ReleaseDC(IntPtr.Zero, screenDc)
            ' The original bitmap is selected back first, because a bitmap still selected into a
            ' DC cannot be deleted.
            If hBitmap <> IntPtr.Zero Then
                ' Selects an object into the specified device context (DC). The new object replaces the previous object of the same type.  
                SelectObject(memDc, hOldBitmap)
                ' Deletes a logical pen, brush, font, bitmap, region, or palette.  
                DeleteObject(hBitmap)
            End If
            ' Deletes the memory DC.  
            DeleteDC(memDc)
        End Try
    End Sub

    <DllImport("gdi32.dll", ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function CreateCompatibleDC(ByVal hDC As IntPtr) As IntPtr
    End Function

    <DllImport("gdi32.dll", ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function DeleteDC(ByVal hdc As IntPtr) As Boolean
    End Function

    <DllImport("gdi32.dll", ExactSpelling:=True, SetLastError:=True, CharSet:=CharSet.Ansi)> _
    Private Shared Function DeleteObject(ByVal hObject As IntPtr) As Boolean
    End Function

    <DllImport("gdi32.dll", ExactSpelling:=True, SetLastError:=True, CharSet:=CharSet.Ansi)> _
    Private Shared Function SelectObject(ByVal hDC As IntPtr, ByVal hObject As IntPtr) As IntPtr
    End Function

    <DllImport("user32.dll", ExactSpelling:=True, SetLastError:=True)> _
    Private Shared Function GetDC(ByVal hWnd As IntPtr) As IntPtr
    End Function

    <DllImport("user32.dll", ExactSpelling:=True, SetLastError:=True)> _
    Private Shared Function ReleaseDC(ByVal hWnd As IntPtr, ByVal hDC As IntPtr) As Integer
    End Function

    <DllImport("user32.dll", ExactSpelling:=True, SetLastError:=True)> _
    Private Shared Function UpdateLayeredWindow(ByVal hwnd As IntPtr, ByVal hdcDst As IntPtr, <[In]()> ByRef pptDst As Point, <[In]()> ByRef psize As Size, ByVal hdcSrc As IntPtr, <[In]()> ByRef pptSrc As Point, ByRef crKey As Integer, <[In]()> ByRef pblend As BLENDFUNCTION, ByVal dwFlags As Integer) As Boolean
    End Function

    Private Sub FrmBackReport_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        isActivate = True
    End Sub

    Private Sub FrmBackReport_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseDown
        ReleaseCapture()
        ' Any client-area press drags the borderless window like a title bar.
        SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HTCAPTION, 0)

    End Sub

    ''' <summary>
    ''' The front window is moved only when it is visible, unless force is set, in which case it is
    ''' also shown. With the back window at (100, 50), the front goes to (320, 86).
    ''' </summary>
    Public Sub MoveFront(Optional ByVal force As Boolean = False)
        Dim doit As Boolean = False
        If Not (mFront Is Nothing) Then
            If force Then '如果以后强制移动则不管属性如何强制移动
                doit = True
            ElseIf mFront.Visible Then
                doit = True
            End If
        End If
        If doit Then
            mFront.Top = InitTop + Me.Top
            mFront.Left = InitLeft + Me.Left
            ' The back window takes focus first so that the front window ends up focused on top of
            ' it.
            Me.Focus()
            mFront.Focus()
            mFront.Visible = True
            ' This stops the timer from realigning until the back window is activated again.
            isActivate = False
        End If
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' The base handler runs first, so the move has finished before the front window is
        ' realigned.
        MyBase.WndProc(m)

        If m.Msg = WM_SYSCOMMAND Then
            ' The low four bits of the wParam are used by the system, so they are masked off
            ' before comparing.
            If (m.WParam.ToInt32() And SC_MASK) = SC_MOVE Then
                MoveFront()
            End If
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' This realigns only once after each activation, because MoveFront clears the flag.
        If isActivate Then
            MoveFront()
        End If
    End Sub

    Private Sub FrmBackReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
