' Stands in for the gauge control library, which can't be had here: the gauge control the forms place.
' Angles are in degrees, clockwise from twelve o'clock.
Public Class Angulum
    Inherits UserControl

    Private WithEvents Clock As New Timer With {.Interval = 100, .Enabled = True}
    Private _Scales As New ScaleCollection

    Public Property Antialiasing As Boolean
    Public Property Captions As New CaptionCollection
    Public Property CirclesAreCircles As Boolean
    Public Property Description As String
    Public Property EnableRendering As Boolean = True
    Public Property FrameAndBackground As New FrameAndBackground
    Public Property Template As TemplateType

    Public Property Scales As ScaleCollection
        Get
            Return _Scales
        End Get
        Set(ByVal value As ScaleCollection)
            _Scales = value
            For Each s In value.Items
                For Each n In s.Needles
                    n.Owner = Me
                    n.Scale = s
                Next
            Next
            Invalidate()
        End Set
    End Property

    ' The dial: a circle in the middle when CirclesAreCircles, else an ellipse filling the control.
    Private Function Dial() As RectangleF
        Dim d As New RectangleF(4, 4, ClientSize.Width - 8, ClientSize.Height - 8)
        Dim side = Math.Min(d.Width, d.Height)
        If CirclesAreCircles Then d.Inflate((side - d.Width) / 2, (side - d.Height) / 2)
        Return d
    End Function

    ' The point at an angle, part of the way from the dial's centre to its rim.
    Private Function PointAt(ByVal d As RectangleF, ByVal angle As Single, ByVal part As Single) As PointF
        Dim a = angle * Math.PI / 180
        Return New PointF(d.X + d.Width / 2 * (1 + part * Math.Sin(a)), d.Y + d.Height / 2 * (1 - part * Math.Cos(a)))
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If Not EnableRendering Then Return
        Dim g = e.Graphics, d = Dial()
        If Antialiasing Then g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Using back As New SolidBrush(Color.FromArgb(FrameAndBackground.BackgroundColor)),
              frame As New Pen(Color.FromArgb(FrameAndBackground.FrameColor), 3),
              tick As New Pen(ForeColor), hand As New Pen(Color.Firebrick, 3), text As New SolidBrush(ForeColor)
            g.FillEllipse(back, d)
            g.DrawEllipse(frame, d)
            For Each s In Scales.Items
                For i = 0 To s.Divisions
                    Dim a = s.StartAngle + i * s.SweepAngle / s.Divisions
                    g.DrawLine(tick, PointAt(d, a, 0.85), PointAt(d, a, 0.97))
                Next
                For Each n In s.Needles
                    g.DrawLine(hand, PointAt(d, 0, 0), PointAt(d, s.AngleOf(n.Value), 0.8))
                Next
            Next
            For Each c In Captions.Items
                Dim size = g.MeasureString(c.Text, Font)
                g.DrawString(c.Text, Font, text, c.X * Width - size.Width / 2, c.Y * Height - size.Height / 2)
            Next
        End Using
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        TurnTo(e)
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        TurnTo(e)
    End Sub

    ' While the left button is down, the needles under Mouse control turn to the pointer.
    Private Sub TurnTo(ByVal e As MouseEventArgs)
        If e.Button <> MouseButtons.Left Then Return
        Dim d = Dial()
        Dim angle = Math.Atan2((e.X - d.X) / d.Width - 0.5, 0.5 - (e.Y - d.Y) / d.Height) * 180 / Math.PI
        For Each s In Scales.Items
            For Each n In s.Needles
                If n.Control = NeedleControlType.Mouse Then n.Value = s.ValueAt(angle)
            Next
        Next
    End Sub

    Private Sub Clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Clock.Tick
        Dim t = Now
        For Each s In Scales.Items
            For Each n In s.Needles
                Select Case n.Control
                    Case NeedleControlType.HoursHand : n.Value = s.At((t.Hour Mod 12 + t.Minute / 60) / 12)
                    Case NeedleControlType.MinutesHand : n.Value = s.At(t.Minute / 60)
                    Case NeedleControlType.SecondsHand : n.Value = s.At(t.Second / 60)
                    Case NeedleControlType.Demo : n.Value = s.At((s.FractionOf(n.Value) + 0.01) Mod 1)
                End Select
            Next
        Next
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then Clock.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
