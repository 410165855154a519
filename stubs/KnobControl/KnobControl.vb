' Stand-in for the third-party KnobControl that mainWindow uses: a knob turned with the mouse
' from 0 to Maximum, with only the members the program calls or sets.
Namespace KnobControl
    Public Class KnobControl
        Inherits UserControl

        Public Event ValueChanged(ByVal Sender As Object)

        Private _value As Integer
        Private _maximum As Integer = 25

        Public Sub New()
            DoubleBuffered = True
        End Sub

        Public Property Maximum As Integer
            Get
                Return _maximum
            End Get
            Set(ByVal value As Integer)
                _maximum = value
                Invalidate()
            End Set
        End Property

        Public Property Value As Integer
            Get
                Return _value
            End Get
            Set(ByVal value As Integer)
                If value = _value Then Exit Property
                _value = value
                Invalidate()
                RaiseEvent ValueChanged(Me)
            End Set
        End Property

        ' The knob turns through 270 degrees, from the lower left (0) to the lower right (Maximum).
        Private Function Angle(ByVal v As Integer) As Double
            Return (225 - 270 * v / Math.Max(1, _maximum)) * Math.PI / 180
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim r As Integer = Math.Min(Width, Height) \ 2 - 2
            Dim c As New Point(Width \ 2, Height \ 2)
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            e.Graphics.FillEllipse(Brushes.Silver, c.X - r, c.Y - r, 2 * r, 2 * r)
            e.Graphics.DrawEllipse(Pens.DimGray, c.X - r, c.Y - r, 2 * r, 2 * r)
            Dim a As Double = Angle(_value)
            Using p As New Pen(Color.Black, 3)
                e.Graphics.DrawLine(p, c, New Point(c.X + CInt(r * 0.8 * Math.Cos(a)), c.Y - CInt(r * 0.8 * Math.Sin(a))))
            End Using
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            TurnTo(e.Location)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            If e.Button = MouseButtons.Left Then TurnTo(e.Location)
        End Sub

        ' Sets the value whose pointer lies nearest the mouse.
        Private Sub TurnTo(ByVal p As Point)
            Dim deg As Double = Math.Atan2(Height / 2 - p.Y, p.X - Width / 2) * 180 / Math.PI
            If deg < -90 Then deg += 360
            Value = Math.Max(0, Math.Min(_maximum, CInt(Math.Round((225 - deg) * _maximum / 270))))
        End Sub
    End Class
End Namespace
