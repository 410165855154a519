''' <summary>
''' Collects gamma (G) lines from DGW1 and X-ray (X) lines from DGW2 into the import grid DGW3, then
''' turns each DGW3 row into a peak in EmulatorP_SpectrumEditor. The energy limits emineq and emaxeq
''' are checked against the current calibration of channels 0 and 16383, and the calibration is
''' re-interpolated when they differ. Each row's intensity times activity is scaled so the strongest
''' row reaches 65535 counts. Energy becomes a channel number, and resolution in eV becomes a peak
''' width in channels. The hidden FI, FO and Eq columns hold these intermediate values.
''' </summary>
Public Class RADION_DecaySelector

    Private Sub RADION_DecaySelector_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DGW3.Rows.Clear()
        DGW3.Columns.Clear()
        DGW3.Columns.Add("Source", "Source")
        DGW3.Columns.Add("Energy", "Energy (KeV)")
        DGW3.Columns.Add("Intensity", "I %")
        DGW3.Columns.Add("Activity", "Activity")
        DGW3.Columns.Add("Res", "Res (eV)")
        DGW3.Columns.Add("FI", "FI")
        DGW3.Columns.Add("FO", "FO")
        DGW3.Columns.Add("Eq", "Eq")
        DGW3.Columns("FI").Visible = False
        DGW3.Columns("FO").Visible = False
        DGW3.Columns("Eq").Visible = False
        ' The limits start at the calibrated energies of the first and last channel, rounded to 3
        ' decimals the same way as in Button4_Click, so unedited limits compare equal there and no
        ' recalibration prompt appears.
        emineq.Value = Math.Round(GetValueInKev(0), 3)
        emaxeq.Value = Math.Round(GetValueInKev(16383), 3)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Private Sub DGW1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGW1.CellContentClick
    End Sub

    Private Sub DGW1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGW1.SelectionChanged
        ' A selection in one source grid clears the other, so Button1 normally adds rows from only
        ' the grid the user touched last.
        For Each elemento As DataGridViewCell In DGW2.SelectedCells
            elemento.Selected = False
        Next
    End Sub

    Private Sub DGW2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGW2.CellContentClick
    End Sub

    Private Sub DGW2_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGW2.SelectionChanged
        For Each elemento As DataGridViewCell In DGW1.SelectedCells
            elemento.Selected = False
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        For Each elemento As DataGridViewRow In DGW1.SelectedRows
            ' New rows get the resolution set in eres, which also reaches every row when it
            ' changes. FI, FO and Eq are filled at import.
            DGW3.Rows.Add(nome.Text & " (G)", elemento.Cells("Energy").Value, elemento.Cells("IntensityC").Value, Activity.Value, eres.Value)
        Next
        For Each elemento As DataGridViewRow In DGW2.SelectedRows
            DGW3.Rows.Add(nome.Text & " (X)", elemento.Cells("Energy").Value, elemento.Cells("IntensityC").Value, Activity.Value, eres.Value)
        Next
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        EmulatorP_SpectrumEditor.Focus()

        '**************edit spectrum parameters******************

        If emineq.Value = 0 And emaxeq.Value = 0 Then
            ' Both limits at zero means no range was set, so they are derived from the listed
            ' energies; the Boolean result is ignored here, so declining leaves the zeros in
            ' place.
            AutoLimit()
        End If

        ' Any edited limit means the calibration must change, and declining aborts the whole
        ' import before any peak is added.
        If emineq.Value <> Math.Round(GetValueInKev(0), 3) Or emaxeq.Value <> Math.Round(GetValueInKev(16383), 3) Then

            If MsgBox("Your Energy calibration data will be overwritten. Whould you like to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) <> MsgBoxResult.Yes Then
                Exit Sub
            End If

            ' Linear calibration pins channel 0 to emineq and channel 16383 to emaxeq.
            CalculateKevInterpolate(0, emineq.Value, 16383.0, emaxeq.Value)
        End If

        '********************************************************
        Dim IP As Object
        Dim ID As Double = 0
        Dim AC As Integer = 0

        For Each elemento As DataGridViewRow In DGW3.Rows
            ' Intensity is a percentage, so IP is relative strength times activity; ID keeps the
            ' largest IP for later normalisation.
            IP = elemento.Cells("Intensity").Value * elemento.Cells("Activity").Value
            If IP > ID Then
                ID = IP
            End If
            elemento.Cells("FI").Value = IP / 100
            ' A single row outside the limits is enough to set AC and trigger the range prompt
            ' below.
            If elemento.Cells("Energy").Value < emineq.Value Or elemento.Cells("Energy").Value > emaxeq.Value Then
                AC = 1
            End If
        Next

        If AC = 1 Then
            Dim elow As Object = Math.Round(GetValueInKev(0), 3)
            Dim ehigh As Object = Math.Round(GetValueInKev(16383), 3)
            ' The message shows the calibration range, not the boxes; accepting runs AutoLimit,
            ' which asks again, and either refusal stops the import.
            If MsgBox("One or more selected peak(s) is outside the calibration Energy range (" & elow & "  " & ehigh & "). Would you like to recalibrate?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                If AutoLimit() = False Then
                    Exit Sub
                End If
                CalculateKevInterpolate(0, emineq.Value, 16383.0, emaxeq.Value)
            Else
                Exit Sub
            End If
        End If

        ' FO = FI*MF*100 = IP*65535/ID, so the strongest row gets 65535. Example: IPs of 100 and
        ' 25 give 65535 and 16383.75, which CInt rounds to 16384.
        Dim MF As Double = 65535 / ID
        ' RF is keV per channel. Example: limits 0 and 163.83 give RF 0.01, so a 59.54 keV line
        ' lands on channel 5954.
        Dim RF As Decimal = (emaxeq.Value - emineq.Value) / (16383)

        For Each elemento As DataGridViewRow In DGW3.Rows

            elemento.Cells("FO").Value = elemento.Cells("FI").Value * MF * 100
            elemento.Cells("Eq").Value = Math.Round((elemento.Cells("Energy").Value - emineq.Value) / RF)
            ' Width in channels is resolution in eV over the range in eV times 16383. Example: 150
            ' eV over 163.83 keV gives 15 channels; a width of 1 channel or less adds an
            ' unbroadened peak.
            Dim EW As Double = elemento.Cells("Res").Value / ((emaxeq.Value - emineq.Value) * 1000) * 16383

            If EW > 1 Then
                EmulatorP_SpectrumEditor.AddPeak(CInt(elemento.Cells("Eq").Value), CInt(elemento.Cells("FO").Value), EnlargeTypeEnum.Gaussian, EW)
            Else
                EmulatorP_SpectrumEditor.AddPeak(CInt(elemento.Cells("Eq").Value), CInt(elemento.Cells("FO").Value), EnlargeTypeEnum.Disabled, 0)
            End If

        Next
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        For Each elemento As DataGridViewRow In DGW3.SelectedRows
            DGW3.Rows.Remove(elemento)
        Next
    End Sub

    ''' <summary>
    ''' Asks first and returns False on refusal. Otherwise the limits become 10% below the lowest
    ''' and 10% above the highest listed energy. Example: 5.9 and 59.5 keV give 5.31 and 65.45.
    ''' </summary>
    Public Function AutoLimit()
        If MsgBox("Proceding with Automatic Calibration will overwrite your energy calibration data. Whould you like to procede?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) <> MsgBoxResult.Yes Then
            Return False
        End If
        Dim AM As Double = 0
        Dim IM As Double = 1000000
        For Each elemento As DataGridViewRow In DGW3.Rows
            If elemento.Cells("Energy").Value < IM Then
                IM = elemento.Cells("Energy").Value
            End If
            If elemento.Cells("Energy").Value > AM Then
                AM = elemento.Cells("Energy").Value
            End If
        Next
        emineq.Value = IM - 0.1 * IM
        emaxeq.Value = AM + 0.1 * AM
        Return True
    End Function

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        AutoLimit()
    End Sub

    ''' <summary>
    ''' Writing to every row keeps all resolutions equal to eres, including rows added earlier.
    ''' </summary>
    Private Sub eres_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles eres.ValueChanged
        For Each elemento As DataGridViewRow In DGW3.Rows
            elemento.Cells("Res").Value = eres.Value
        Next
    End Sub

End Class
