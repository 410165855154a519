''' <summary>
''' Turns a table of peaks into a spectrum for the unit. AddPeak and manual entry fill the grid.
''' Send_Click sums every row into 16384 channels, rounds the sums to unsigned counts, stores them
''' in mainWindow.newSpectrumElement as an Editor spectrum and calls UpdateSpectrumOnFPGA. Clear
''' empties the grid but keeps the last spectrum sent.
''' </summary>
Public Class EmulatorP_SpectrumEditor

    Public Sub AddPeak(ByVal channel As Integer, ByVal amplitude As Integer, ByVal enlarge As EnlargeTypeEnum, ByVal width As Double)
        DataGridView1.Rows.Add(channel, amplitude, enlarge.ToString(), width)
    End Sub

    ' Builds the 16384 channels from the peaks: a Gaussian has the amplitude at its channel and a
    ' full width at half maximum of Width channels; a peak not enlarged fills its one channel.
    Private Sub Send_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Send.Click
        Dim sum(16383) As Double
        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.IsNewRow Then Continue For
            Dim channel As Integer = CInt(row.Cells("Channel").Value)
            Dim amplitude As Double = CDbl(row.Cells("Amplitude").Value)
            Dim width As Double = CDbl(row.Cells("PeakWidth").Value)
            If CStr(row.Cells("Shape").Value) = EnlargeTypeEnum.Gaussian.ToString() AndAlso width > 0 Then
                Dim sigma As Double = width / (2 * Math.Sqrt(2 * Math.Log(2)))
                ' Sigma is Width / 2.355, so Width 10 gives sigma 4.25 and covers channels
                ' channel-21 to channel+21, clamped to the array. At 5 sigma the curve has fallen
                ' to about 4e-6 of the amplitude.
                For i = Math.Max(0, CInt(channel - 5 * sigma)) To Math.Min(16383, CInt(channel + 5 * sigma))
                    sum(i) += amplitude * Math.Exp(-(i - channel) ^ 2 / (2 * sigma ^ 2))
                Next
            ElseIf channel >= 0 AndAlso channel <= 16383 Then
                sum(channel) += amplitude
            End If
        Next
        mainWindow.newSpectrumElement.counts = sum.Select(Function(v) CUInt(Math.Round(v))).ToArray()
        mainWindow.newSpectrumElement.Type = SpectraTypeEnum.Editor
        mainWindow.UpdateSpectrumOnFPGA()
    End Sub

    Private Sub Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clear.Click
        DataGridView1.Rows.Clear()
    End Sub
End Class
