#Region "Imports"

Option Strict On

Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging


#End Region

Public Class MailBackGround
    ''' <summary>
    ''' Corner points are computed once in the constructor and read by the Load handler; rect and
    ''' angle are only used to build them.
    ''' </summary>
    Dim rect As RectangleF
    Dim angle As Single
    Dim img As Bitmap
    Dim destinationPoints() As PointF
    Dim frontForm As MailFront

    Public Sub New(ByVal bmp As Bitmap, ByVal rc As RectangleF, ByVal degree As Single, ByVal front As MailFront)
        InitializeComponent()
        img = bmp
        rect = rc
        angle = degree
        frontForm = front
        ' The corners of rect turned by angle around its center: 0 upper left, 1 upper right,
        ' 2 lower right, 3 lower left.
        destinationPoints = New PointF() {rect.Location, New PointF(rect.Right, rect.Top), _
                                          New PointF(rect.Right, rect.Bottom), New PointF(rect.Left, rect.Bottom)}
        Dim turn As New Matrix()
        ' RotateAt turns the points about the rectangle's center, so the image rotates in place
        ' instead of swinging around the canvas origin.
        turn.RotateAt(angle, New PointF(rect.X + rect.Width / 2, rect.Y + rect.Height / 2))
        turn.TransformPoints(destinationPoints)
    End Sub

    Private Sub MailBackGround_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        frontForm.isActivate = True

    End Sub

    Private Sub MailBackGround_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Anything drawn beyond this fixed 1214 by 874 canvas is clipped.
        Dim canvas As New Bitmap(1214, 874)
        Dim g As Graphics
        g = Graphics.FromImage(canvas)
        ' DrawImage with three points takes upper left, upper right and lower left and infers the
        ' fourth corner, so index 2 (lower right) is skipped and index 3 fills the last slot.
        Dim newPoint(2) As PointF
        For i = 0 To 1
            newPoint(i) = destinationPoints(i)
        Next

        newPoint(2) = destinationPoints(3)

        g.InterpolationMode = InterpolationMode.High

        g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.DrawImage(img, newPoint)
        Me.BackgroundImage = canvas
        Me.Visible = False
        g.Dispose()
        ' The bitmap passed to the constructor is disposed here, so a caller must not use it after
        ' the form loads.
        img.Dispose()
    End Sub


    Private Sub MailBackGround_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move

    End Sub
End Class
