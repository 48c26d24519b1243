Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D


Public Class MyProgressCtrl

#Region "Declarations"
    Private min As Integer = 0
    Private max As Integer = 100
    Private val As Integer = 0
    Private barColor As Color = Color.Blue
    Private mIndent As Integer = 6
#End Region

#Region "Methods"
    '*  Name:   DrawMeter
    '*  Input:  --
    '*  Return: --
    '*  Desc:   Draws the bar in the window
    Private Sub DrawMeter()
        Dim g As Graphics = Me.CreateGraphics
        Dim wr As Rectangle = Me.ClientRectangle
        'Use double buffering to reduce flickering
        Dim bmp As New Bitmap(wr.Width, wr.Height)
        Dim buf As Graphics = Graphics.FromImage(bmp)
        Dim meter As Rectangle = getMeterRectangle()

        drawRunner(buf, wr, False)
        drawRunner(buf, meter, True)
        'Output
        g.DrawImage(bmp, 0, 0)
        'Clean
        g.Dispose()
        bmp.Dispose()
        buf.Dispose()
    End Sub

    '*  Name:   getMeterRectangle
    '*  Input:  --
    '*  Return: A rectangle that represents the real
    '*          amount of the bar compared to the min, max
    '*          value
    '*  Desc:   Returns the real amount of the bar
    Private Function getMeterRectangle() As Rectangle
        Dim result As Rectangle = Me.ClientRectangle
        Dim percentage As Decimal = If(max = min, 0, CDec((val - min) / (max - min)))

        result.Inflate(-Indent, -Indent)
        result.Width = Convert.ToInt32(result.Width * percentage)
        Return result
    End Function
#End Region

#Region "Properties"

    Public Property Minimum() As Integer
        Get
            Return min
        End Get
        Set(ByVal value As Integer)
            If value < 0 Then value = 0
            If value > max Then max = value
            min = value
            If val < min Then val = min
        End Set
    End Property

    Public Property Maximum() As Integer
        Get
            Return max
        End Get
        Set(ByVal value As Integer)
            If value < min Then min = value
            max = value
            If val > max Then val = max
        End Set
    End Property

    Public Property Value() As Integer
        Get
            Return val
        End Get
        Set(ByVal value As Integer)
            If value < min Then
                val = min
            ElseIf value > max Then
                val = max
            Else
                val = value
            End If
            DrawMeter()


        End Set
    End Property

    ' Colour property
    Public Property ProgressBarColor() As Color
        Get
            Return barColor
        End Get
        Set(ByVal value As Color)
            barColor = value
        End Set
    End Property

    ' Indention property
    Public Property Indent() As Integer
        Get
            Return mIndent
        End Get
        Set(ByVal value As Integer)
            mIndent = value
        End Set
    End Property
#End Region

#Region "Draw"
    '*  Name:   drawRunner
    '*  Input:  Graphics to draw on
    '*          Rectangle to draw
    '*          Whether to fill the shape or only outline it
    '*  Return: --
    '*  Desc:   Draws a rounded rectangle with half circles
    '*          at the left and right ends
    '*
    Private Sub drawRunner(ByRef g As Graphics, ByVal rect As Rectangle, ByVal isFill As Boolean)
        Dim p As GraphicsPath = New GraphicsPath
        ' The penwidth relates to the two half circles in
        ' the top and bottom of the control and the line 
        ' in the middle
        Dim penWidth As Integer = 8
        Dim myPen As Pen
        Dim arcright As Integer
        Dim arcleft As Integer

        ' Don't draw rounded rectangle if width is smaller than 
        ' height.
        If rect.Width <= rect.Height Then p.Dispose() : Exit Sub
        ' Shrink rectangle by half the pen width
        rect.Inflate(CInt(-penWidth / 2), CInt(-penWidth / 2))

        ' Add the two half circles at the corners of the rectangle
        p.AddArc(New Rectangle(rect.X, rect.Y, rect.Height, rect.Height), 90, 180)
        p.AddArc(New Rectangle(rect.X + rect.Width - rect.Height, rect.Y, rect.Height - 1, rect.Height), 270, 180)

        ' Calculate x/y coordinates before drawing the line
        arcright = CInt(rect.X + rect.Width - (rect.Height / 2))
        arcleft = CInt(rect.X + (rect.Height / 2))
        p.AddLine(arcright, rect.Y + rect.Height, arcleft, rect.Y + rect.Height)

        ' Create the pen to draw the path
        myPen = New Pen(barColor, penWidth)

        ' Select the smoothing mode to be able to draw smooth
        g.SmoothingMode = SmoothingMode.AntiAlias

        If isFill Then
            Dim sb As SolidBrush = New SolidBrush(barColor)
            g.FillPath(sb, p)
            sb.Dispose()
        Else
            g.DrawPath(myPen, p)
        End If
        ' cleanup
        myPen.Dispose()
        p.Dispose()
    End Sub
#End Region

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub MyProgress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ' The bar is drawn again whenever the control is repainted, not only when Value is set.
    Private Sub MyProgress_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        DrawMeter()
    End Sub
End Class
