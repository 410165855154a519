Imports System.Globalization
Imports System.IO

''' <summary>
''' The emulator's settings as plain "Name=Value" lines: mainWindow's emulator controls by their
''' Name, the keV calibration and the current spectrum.
''' </summary>
Module settings_save

    ''' <summary>
    ''' The controls written by SaveEmuSetting. LoadEmuSetting instead finds controls by Name
    ''' anywhere under mainWindow, so each name here must stay unique there to load back.
    ''' </summary>
    Private Function EmulatorControls() As Control()
        With mainWindow
            Return New Control() {.Arate_rep, .Arate_pos, .Arate_ext, .Arate_val, .Aamp_sl, .Aamp_sp, .Aamp_val,
                .Ashape_rise_val, .Ashape_tau_val, .Anoise_val, .Anoise2_val, .CHDGAIN, .CHDOFFSET, .CHINV,
                .OutputFilter, .Aoutput, .TrigOut, .DOLen, .TrgDelay}
        End With
    End Function

    Public Sub SaveEmuSetting(ByVal path As String)
        Dim lines As New List(Of String)
        For Each c As Control In EmulatorControls()
            ' Any control that is not a NumericUpDown is read by late binding through its Checked
            ' property and written as True or False, so each such control needs that property.
            If TypeOf c Is NumericUpDown Then
                ' Invariant culture keeps the decimal point a period in every locale, which
                ' matches the Decimal.Parse in LoadEmuSetting.
                lines.Add(c.Name & "=" & CType(c, NumericUpDown).Value.ToString(CultureInfo.InvariantCulture))
            Else
                lines.Add(c.Name & "=" & CallByName(c, "Checked", CallType.Get).ToString())
            End If
        Next
        ' The R format round-trips, so Double.Parse restores the exact calibration value.
        lines.Add("kev_bin1=" & kev_bin1.ToString("R", CultureInfo.InvariantCulture))
        lines.Add("kev_e1=" & kev_e1.ToString("R", CultureInfo.InvariantCulture))
        lines.Add("kev_bin2=" & kev_bin2.ToString("R", CultureInfo.InvariantCulture))
        lines.Add("kev_e2=" & kev_e2.ToString("R", CultureInfo.InvariantCulture))
        lines.Add("SpectrumType=" & mainWindow.newSpectrumElement.Type.ToString())
        If mainWindow.newSpectrumElement.counts IsNot Nothing Then
            lines.Add("SpectrumCounts=" & String.Join(",", mainWindow.newSpectrumElement.counts))
        End If
        File.WriteAllLines(path, lines)
    End Sub

    ''' <summary>
    ''' Reads a file written by SaveEmuSetting back; the controls' handlers send the values to the unit.
    ''' </summary>
    Public Sub LoadEmuSetting(ByVal path As String)
        For Each line As String In File.ReadAllLines(path)
            ' The split yields at most two parts, so a value may itself contain '='. Lines without
            ' '=' are skipped.
            Dim pair() As String = line.Split(New Char() {"="c}, 2)
            If pair.Length < 2 Then Continue For
            ' A key that names a control wins over the fixed keys below, and unknown keys are
            ' ignored. A value that fails to parse throws, and the lines before it stay applied.
            Dim found() As Control = mainWindow.Controls.Find(pair(0), True)
            If found.Length > 0 AndAlso TypeOf found(0) Is NumericUpDown Then
                CType(found(0), NumericUpDown).Value = Decimal.Parse(pair(1), CultureInfo.InvariantCulture)
            ElseIf found.Length > 0 Then
                CallByName(found(0), "Checked", CallType.Set, Boolean.Parse(pair(1)))
            ElseIf pair(0) = "SpectrumType" Then
                mainWindow.newSpectrumElement.Type = [Enum].Parse(GetType(SpectraTypeEnum), pair(1))
            ElseIf pair(0) = "SpectrumCounts" Then
                mainWindow.newSpectrumElement.counts = pair(1).Split(","c).Select(Function(v) UInteger.Parse(v)).ToArray()
            ElseIf pair(0).StartsWith("kev_") Then
                Dim v As Double = Double.Parse(pair(1), CultureInfo.InvariantCulture)
                Select Case pair(0)
                    Case "kev_bin1" : kev_bin1 = v
                    Case "kev_e1" : kev_e1 = v
                    Case "kev_bin2" : kev_bin2 = v
                    Case "kev_e2" : kev_e2 = v
                End Select
            End If
        Next
        ' Runs once after the loop, so the four kev values may come in any order before the
        ' calibration is applied.
        mainWindow.Rekev()
    End Sub
End Module
