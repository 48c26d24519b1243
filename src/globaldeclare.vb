#Region "Imports"

Option Strict On

Imports System.Runtime.InteropServices
#End Region

''' <summary>
''' Holds Win32 declarations and constants, the program's entry point, the license test and a helper
''' that returns a per-day output folder.
''' </summary>
Public Module globaldeclare
    Public Declare Function SetClassLong Lib "user32" Alias "SetClassLongA" (ByVal hwnd As Int32, ByVal nIndex As Int32, ByVal dwNewLong As Int32) As Int32
    ''' <summary>
    ''' GCL_STYLE selects the class style value for these calls; CS_DROPSHADOW is the style bit that
    ''' gives windows of the class a drop shadow.
    ''' </summary>
    Public Declare Function GetClassLong Lib "user32" Alias "GetClassLongA" (ByVal hwnd As Int32, ByVal nIndex As Int32) As Int32
    Public Const CS_DROPSHADOW As Int32 = &H20000
    Public Const GCL_STYLE = -(26)

    Public Declare Function ReleaseCapture Lib "user32" () As Int32
    ''' <summary>
    ''' Sending WM_NCLBUTTONDOWN with HTCAPTION after ReleaseCapture makes Windows treat a click as
    ''' a title-bar press, so a borderless window can be dragged.
    ''' </summary>
    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As Int32, ByVal wParam As Int32, ByVal lParam As Int32) As Int32
    Public Const HTCAPTION = 2
    Public Const WM_NCLBUTTONDOWN = &HA1
    Public Const WM_SYSCOMMAND = &H112
    Public Const SC_MOVE = &HF010
    ''' <summary>
    ''' SC_MASK clears the low four bits Windows uses internally in the wParam of WM_SYSCOMMAND, so
    ''' (wParam And SC_MASK) can be compared with SC_MOVE.
    ''' </summary>
    Public Const SC_MASK = &HFFF0
    Public Const WS_EX_NOACTIVATE As Int32 = &H8000000
    Public Const WS_EX_LAYERED As Int32 = &H80000
    Public Const WS_BORDER As Int32 = &H800000
    Public Const WS_THICKFRAME As Int32 = &H40000
    Public Const WM_ACTIVATE As Int32 = 6

    Public Declare Function DrawText Lib "user32" Alias "DrawTextA" (ByVal hdc As Int32, ByVal lpStr As String, ByVal nCount As Int32, ByRef lpRect As Drawing.Rectangle, ByVal wFormat As Int32) As Int32

    Public xmlUtility As New XMLUtility
    <STAThread()> _
    Public Sub main()
        ' Settings are loaded first because the license test reads xmlUtility.license.
        xmlUtility.readXML()

        If Not checkLic(xmlUtility.license) Then

            RegisterFrm.ShowDialog()

            ' When the registration dialog reports bEnd, the program exits without showing the
            ' selection form; otherwise it continues as if licensed.
            If RegisterFrm.bEnd Then
                RegisterFrm.Close()

                ' 종료 처리 한다
                Application.Exit()
            Else
                RegisterFrm.Close()
                FrmSelectObject.ShowDialog()
            End If

        Else
            FrmSelectObject.ShowDialog()

        End If

    End Sub
    ''' <summary>
    ''' Returns True when the string contains any of the three codes anywhere in it; a Nothing
    ''' license would throw on Contains.
    ''' </summary>
    Private Function checkLic(ByVal licString As String) As Boolean
        checkLic = False
        If licString.Contains("0503") Then
            checkLic = True
        End If
        If licString.Contains("1226") Then
            checkLic = True
        End If
        If licString.Contains("0329") Then
            checkLic = True
        End If
    End Function
    Public aFrmReport As FrmFrontReport

    Public Class ResultType
        Public fileCnt As Integer
        Public isZip As Boolean
        Public isThumbnail As Boolean
    End Class
    ''' <summary>
    ''' Builds a yyyy-MM-dd folder under the temp path, or under the startup folder when the temp
    ''' path is empty, and creates it if missing before returning it.
    ''' </summary>
    Public Function getResultPath() As String


        If String.IsNullOrEmpty(IO.Path.GetTempPath()) Then
            If Application.StartupPath.EndsWith("\") Then
                getResultPath = Application.StartupPath & Format(Today, "yyyy-MM-dd")
            Else
                getResultPath = IO.Path.Combine(Application.StartupPath, Format(Today, "yyyy-MM-dd"))
            End If
        Else
            If IO.Path.GetTempPath().EndsWith("\") Then
                getResultPath = IO.Path.GetTempPath() & Format(Today, "yyyy-MM-dd")
            Else
                getResultPath = IO.Path.Combine(IO.Path.GetTempPath(), Format(Today, "yyyy-MM-dd"))
            End If
        End If

        If Not IO.Directory.Exists(getResultPath) Then
            IO.Directory.CreateDirectory(getResultPath)
        End If

    End Function
End Module
