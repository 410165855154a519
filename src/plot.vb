''' <summary>
''' Draws the current spectrum, counts against channel, scaled to the window.
''' </summary>
Public Class plot
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Text = "Spectrum"
        ClientSize = New System.Drawing.Size(640, 320)
        BackColor = System.Drawing.Color.White
        ResizeRedraw = True
        DoubleBuffered = True
    End Sub

    Private Sub plot_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim counts() As UInteger = mainWindow.newSpectrumElement.counts
        ' An Invalid type or missing counts leaves the window blank.
        If mainWindow.newSpectrumElement.Type = SpectraTypeEnum.Invalid OrElse counts Is Nothing Then Exit Sub
        ' At least 1, so an all-zero spectrum never divides by zero; the tallest channel reaches
        ' the top edge.
        Dim top As Double = Math.Max(1, counts.Max())
        Dim h As Integer = ClientSize.Height - 1
        For i = 0 To counts.Length - 1
            If counts(i) > 0 Then
                ' Channel 0 lands on x = 0 and the last channel on the right edge; 16384 channels
                ' over 640 pixels put channel 8192 at x = 320.
                Dim x As Integer = CInt(i * (ClientSize.Width - 1) / (counts.Length - 1))
                e.Graphics.DrawLine(System.Drawing.Pens.Blue, x, h, x, CInt(h - counts(i) / top * h))
            End If
        Next
    End Sub
End Class
