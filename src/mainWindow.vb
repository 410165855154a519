' Controls the emulator unit from a Windows form: each control's change handler converts the typed
' or knob value into the numbers the unit takes and calls the matching configure routine with the
' handle in CurrentHANDLE. Boxes and knobs mirror each other, and the shared flag inibKnob is
' raised while a box moves its knob, so the knob's handler does not write back into the box. Load
' resets the controls, reads the last saved settings and the calibration words, then sends the
' settings to the unit. A timer polls run mode and counters while the handle is above -1. Spectra
' are loaded into newSpectrumElement and sent by UpdateSpectrumOnFPGA.
Imports Gigasoft.ProEssentials.Enums
Imports System.IO

Partial Public Class mainWindow
    Inherits System.Windows.Forms.Form


    Private Sub mainWindow_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed

    End Sub

    ''' <summary>
    ''' Runs only when the closing handler skips End, on an ApplicationExitCall close; setting the
    ''' handle to -1 keeps any later tick or configure call away from the deleted device, and Form1
    ''' is shown again.
    ''' </summary>
    Private Sub mainWindow_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Timer1.Enabled = False
        uDDEAPI.NI_DeleteDevice(uDDEAPI.CurrentHANDLE)
        uDDEAPI.CurrentHANDLE = -1
        Form1.Show()

    End Sub

    Private Sub mainWindow_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This is the file mainWindow_Load reads on the next start, so the controls come back as
        ' they were left.
        settings_save.SaveEmuSetting(defaultNIFolder & "\lastuemu.nis")
        uDDEAPI.NI_DeleteDevice(uDDEAPI.CurrentHANDLE)
        Timer1.Stop()
        ' End stops the process at once, so no code runs after this handler, including the
        ' FormClosed handler. The settings are saved before the device is deleted. A close by
        ' Application.Restart (after a firmware upgrade) skips End: Restart ends this process and
        ' starts the program again, which End would stop, or under Mono hang.
        plot.Close()
        If e.CloseReason <> CloseReason.ApplicationExitCall Then End
    End Sub

    Private Sub mainWindow_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Text = "RENVOLOR DT4800 Digital Detector Emulator - Software Version: " & Application.ProductVersion

        ' These calibration values hold until the words are read further down, and the handlers
        ' fired by ResetDefault use them first, since FORMUpdateMain adds cnvPoint0V to the offset
        ' it sends.
        uDDEAPI.SpectrumUpdated = False
        inibKnob = False
        uDDEAPI.cnvPoint0V = 0
        uDDEAPI.cnvPoint2V = 24000

        anoise_valv.Text = 0 & " V"
        anoise2_valv.Text = 0 & " V"

        ' Marks the spectrum as empty, so UpdateSpectrumOnFPGA sends nothing until
        ' perforLoadSpectrum or other code gives it a type.
        newSpectrumElement.Type = SpectraTypeEnum.Invalid

        ' Defaults go in before the saved settings, so a missing or unreadable settings file
        ' leaves every control at its default.
        ResetDefault()

        defaultNIFolder = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\RENVOLOR\DDE"
        If Directory.Exists(defaultNIFolder) Then
            ' Any failure in loading or sending is swallowed; the controls keep whatever was set
            ' before the failure.
            Try
                settings_save.LoadEmuSetting(defaultNIFolder & "\lastuemu.nis")
                UpdateSpectrumOnFPGA()
            Catch ex As Exception

            End Try


        Else
            ' A new folder has no settings file to read, so the defaults stand; without the folder
            ' the closing save has nowhere to go, and the program ends instead.
            Try
                Directory.CreateDirectory(defaultNIFolder)
            Catch ex As Exception
                MsgBox("Unable to create default directory RENVOLOR\DDE in: " & vbCrLf & Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & vbCrLf & " RENVOLOR DDE Software could not start")
                End
            End Try

        End If

        Dim rdd(3) As Integer
        'settiamo il digitizer sul noise ai canali di default letti dalla cal area
        Call SECReadWord(16, rdd(0), CurrentHANDLE, 0)
        System.Threading.Thread.Sleep(25)
        Call SECReadWord(17, rdd(1), CurrentHANDLE, 0)
        System.Threading.Thread.Sleep(25)
        Call SECReadWord(18, rdd(2), CurrentHANDLE, 0)

        'sistemazione dei valori letti
        For n = 0 To 2
            ' Calibration words above 32767 are folded to negative values, so 65530 becomes -6
            ' while 100 stays 100.
            If rdd(n) > (2 ^ 15) - 1 Then rdd(n) = rdd(n) - 65536
        Next n

        ' Replaces the defaults set at the top of this method.
        cnvPoint0V = rdd(0)
        cnvPoint2V = rdd(1)

        ' Resends the controls now that calibration is known; the unit gets rise×50 and tau×100,
        ' so the defaults 0.1 and 10 go out as 5 and 1000.
        ConfigureDRC(Ashape_rise_val.Value * 50, (Ashape_tau_val.Value * 100), CurrentHANDLE, 0)
        FORMSetupTimeProperties()
        FORMSetupEnergyProperties()
        ConfigureNOISE(Anoise_val.Value, Anoise2_val.Value, CurrentHANDLE, 0)
        FORMUpdateMain()


        offsetVind.Text = Math.Round(ChannelsToVoltage(CHDOFFSET.Value, CurrentHANDLE, 0), 4) & " V"
        ' The other volts shown were worked out with the defaults: they follow the words read too.
        Volt1.Text = Math.Round(ChannelsToVoltage(CInt(Aamp_val.Value * 2), CurrentHANDLE, 0), 4) & " V"
        anoise_valv.Text = Math.Round(ChannelsToVoltage(CInt(Anoise_val.Value), CurrentHANDLE, 0), 4) & " V"
        anoise2_valv.Text = Math.Round(ChannelsToVoltage(CInt(Anoise2_val.Value), CurrentHANDLE, 0), 4) & " V"


    End Sub

    Private Sub Panel4_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel4.Paint

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick


        ' A handle of -1 means no device, so nothing is polled.
        If CurrentHANDLE > -1 Then

            Dim runmode As UInteger
            Dim dbgerror As ErrorCode
            Dim arealcps_in, arealcps_out As UInteger
            Dim abus As ULong
            Dim aLive As UInteger
            ' An error drops the handle to -1, which stops polling here until other code sets a
            ' handle again.
            dbgerror = CheckRunningMode(runmode, CurrentHANDLE)

            If dbgerror <> 0 Then
                usbimg.Image = USBICON.Images(1)
                CurrentHANDLE = -1

            Else

                ' A nonzero run mode shows the same icon as an error and reads no counters; only
                ' mode 0 shows the other icon and refreshes the statistics.
                If runmode <> 0 Then
                    usbimg.Image = USBICON.Images(1)
                Else
                    usbimg.Image = USBICON.Images(0)
                    GetStat(arealcps_in, arealcps_out, abus, aLive, CurrentHANDLE, 0)
                    Acpsin.Text = arealcps_in

                    Acpsout.Text = arealcps_out

                    ' Live percentage is out/in×100 to one decimal, e.g. 2000 in and 1500 out give
                    ' 75. The division is floating-point, so zero counts in gives NaN or infinity
                    ' instead of an exception.
                    Aplive.Text = Math.Round((arealcps_out / arealcps_in * 100), 1)
                    Account.Text = abus
                End If
            End If
        End If


    End Sub

    Sub Rekev()
        ' The keV shown follows the amplitude box, rounded to three decimals.
        slKevInd.Text = Math.Round(GetValueInKev((Aamp_val.Value)), 3) & " KeV"
    End Sub

    ''' <summary>
    ''' Sends the new amplitude, moves the knob and refreshes both the volt and keV boxes, so the
    ''' four stay in step.
    ''' </summary>
    Private Sub Aamp_val_ValueChanged(sender As System.Object, e As System.EventArgs) Handles Aamp_val.ValueChanged
        FORMSetupEnergyProperties()
        inibKnob = True
        ' The knob spans 0 to 32 for 0 to 16000, e.g. 8000 puts it at 16 and 12000 at 24.
        Aamp_knob.Value = Aamp_val.Value / 16000 * 32


        inibKnob = False

        ' The voltage is worked out for twice the box value, the same doubled value
        ' SetupEnergyProperties gets.
        Volt1.Text = Math.Round(ChannelsToVoltage(CInt(Aamp_val.Value * 2), CurrentHANDLE, 0), 4) & " V"

        Rekev()

    End Sub

    ''' <summary>
    ''' Shared by both amplitude radios; FORMSetupEnergyProperties reads Aamp_sl itself to pick the
    ''' mode.
    ''' </summary>
    Private Sub Aamp_sl_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Aamp_sl.CheckedChanged, Aamp_sp.CheckedChanged
        FORMSetupEnergyProperties()
    End Sub

    Private Sub Arate_rep_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Arate_rep.CheckedChanged, Arate_pos.CheckedChanged
        FORMSetupTimeProperties()

    End Sub

    Private Sub Arate_val_ValueChanged(sender As System.Object, e As System.EventArgs) Handles Arate_val.ValueChanged
        FORMSetupTimeProperties()
        'settaggio del rate
        inibKnob = True
        ' Picks the first table entry at or above the typed value.
        For i = 0 To 26
            If valori_rate(i) >= Arate_val.Value Then
                Arate_knob.Value = i
                Exit For
            End If
        Next
        inibKnob = False

    End Sub
    Private Sub FORMSetupTimeProperties()
        Dim runmode As Integer
        ' The three radios map to modes 0, 1 and 2; with none checked the mode stays 0.
        If Arate_rep.Checked Then runmode = 0

        If Arate_pos.Checked Then runmode = 1

        If Arate_ext.Checked Then runmode = 2

        ' The rate goes out ×1000, so the default 1 is sent as 1000.
        ConfigureTimebase(runmode, Arate_val.Value * 1000, CurrentHANDLE, 0)


    End Sub


    Private Sub FORMSetupEnergyProperties()
        Dim energymode As Integer


        ' Aamp_sl gives mode 0; any other state, such as Aamp_sp checked, gives 1.
        If Aamp_sl.Checked Then
            energymode = 0
        Else
            energymode = 1
        End If

        ' The amplitude is doubled, so the default 8000 goes out as 16000.
        SetupEnergyProperties(energymode, Aamp_val.Value * 2, Nothing, 0, 0)

    End Sub

    Private Sub Ashape_tau_val_ValueChanged(sender As System.Object, e As System.EventArgs) Handles Ashape_tau_val.ValueChanged
        ' Rise and tau always go out together, so changing either resends both.
        ConfigureDRC(Ashape_rise_val.Value * 50, (Ashape_tau_val.Value * 100), CurrentHANDLE, 0)

        'settaggio ashape_tau
        inibKnob = True
        ' The same first-entry-at-or-above search as the rate, over 32 tau entries.
        For i = 0 To 31
            If valori_tau(i) >= Ashape_tau_val.Value Then
                Ashape_tau_knob.Value = i
                Exit For
            End If
        Next

        inibKnob = False
    End Sub

    Private Sub Ashape_rise_val_ValueChanged(sender As System.Object, e As System.EventArgs) Handles Ashape_rise_val.ValueChanged
        ConfigureDRC(Ashape_rise_val.Value * 50, (Ashape_tau_val.Value * 100), CurrentHANDLE, 0)
        'settaggio tempo di rist
        inibKnob = True
        ' Fourteen rise entries; a value above them all leaves the knob unmoved.
        For i = 0 To 13
            If valori_trise(i) >= Ashape_rise_val.Value Then
                Ashape_rise_knob.Value = i
                Exit For
            End If
        Next

        inibKnob = False
    End Sub

    Private Sub Arate_knob_Load(sender As System.Object, e As System.EventArgs) Handles Arate_knob.Load
        ' On load the box takes the knob's table entry, unless a box is moving knobs at the time.
        If Not inibKnob Then Arate_val.Value = valori_rate(Arate_knob.Value)
    End Sub

    ''' <summary>
    ''' Knob to box: the box's own handler then sends the value to the unit and sets the knob under
    ''' inibKnob, so this handler does not loop.
    ''' </summary>
    Private Sub Arate_knob_ValueChanged(ValueChangedEventHandler As Object) Handles Arate_knob.ValueChanged
        If Not inibKnob Then Arate_val.Value = valori_rate(Arate_knob.Value)
    End Sub

    Private Sub Aamp_knob_Load(sender As System.Object, e As System.EventArgs) Handles Aamp_knob.Load
        ' The inverse of the box-to-knob scale, e.g. knob 16 gives 8000.
        If Not inibKnob Then Aamp_val.Value = (Aamp_knob.Value / 32 * 16000)
    End Sub

    Private Sub Aamp_knob_ValueChanged(ValueChangedEventHandler As Object) Handles Aamp_knob.ValueChanged
        If Not inibKnob Then Aamp_val.Value = (Aamp_knob.Value / 32 * 16000)
    End Sub

    Private Sub Ashape_rise_knob_Load(sender As System.Object, e As System.EventArgs) Handles Ashape_rise_knob.Load

    End Sub

    Private Sub Ashape_rise_knob_ValueChanged(ValueChangedEventHandler As Object) Handles Ashape_rise_knob.ValueChanged
        If Not inibKnob Then Ashape_rise_val.Value = valori_trise(Ashape_rise_knob.Value)
    End Sub

    Private Sub Ashape_tau_knob_Load(sender As System.Object, e As System.EventArgs) Handles Ashape_tau_knob.Load

    End Sub

    Private Sub Ashape_tau_knob_ValueChanged(ValueChangedEventHandler As Object) Handles Ashape_tau_knob.ValueChanged
        If Not inibKnob Then Ashape_tau_val.Value = valori_tau(Ashape_tau_knob.Value)
    End Sub

    Private Sub Anoise_knob_Load(sender As System.Object, e As System.EventArgs) Handles Anoise_knob.Load

    End Sub

    Private Sub Anoise_val_ValueChanged(sender As System.Object, e As System.EventArgs) Handles Anoise_val.ValueChanged

        inibKnob = True
        ' Seventeen noise entries, searched as for the rate.
        For i = 0 To 16
            If valori_noise(i) >= Anoise_val.Value Then
                Anoise_knob.Value = i
                Exit For
            End If
        Next

        inibKnob = False

        anoise_valv.Text = Math.Round(ChannelsToVoltage(CInt(Anoise_val.Value), CurrentHANDLE, 0), 4) & " V"

        ' Both noise values are always sent together.
        ConfigureNOISE(Anoise_val.Value, Anoise2_val.Value, CurrentHANDLE, 0)

    End Sub

    Private Sub Anoise2_val_ValueChanged(sender As System.Object, e As System.EventArgs) Handles Anoise2_val.ValueChanged
        inibKnob = True
        For i = 0 To 16
            If valori_noise(i) >= Anoise2_val.Value Then
                Anoise2_knob.Value = i
                Exit For
            End If
        Next

        inibKnob = False

        anoise2_valv.Text = Math.Round(ChannelsToVoltage(CInt(Anoise2_val.Value), CurrentHANDLE, 0), 4) & " V"

        ConfigureNOISE(Anoise_val.Value, Anoise2_val.Value, CurrentHANDLE, 0)
    End Sub

    Private Sub Anoise2_knob_Load(sender As System.Object, e As System.EventArgs) Handles Anoise2_knob.Load

    End Sub

    Private Sub Anoise_knob_ValueChanged(ValueChangedEventHandler As Object) Handles Anoise_knob.ValueChanged
        If Not inibKnob Then Anoise_val.Value = valori_noise(Anoise_knob.Value)
    End Sub

    Private Sub Anoise2_knob_ValueChanged(ValueChangedEventHandler As Object) Handles Anoise2_knob.ValueChanged
        If Not inibKnob Then Anoise2_val.Value = valori_noise(Anoise2_knob.Value)
    End Sub

    Private Sub Volt1_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Volt1.KeyPress
        ' Enter validates at once without leaving the box; SelectAll is called late-bound on the
        ' sender.
        If e.KeyChar = Chr(13) Then
            Volt1_Validated(sender, e)
            sender.SelectAll()
        End If
    End Sub

    Private Sub Volt1_Validated(sender As System.Object, e As System.EventArgs) Handles Volt1.Validated

        ' Unit letters are stripped and a comma becomes a point, so "1,25 V" reads as 1.25.
        Volt1.Text = Volt1.Text.Replace("V", "")
        Volt1.Text = Volt1.Text.Replace("v", "")
        Volt1.Text = Volt1.Text.Replace(",", ".")

        Dim newval As Double

        If Double.TryParse(System.Text.RegularExpressions.Regex.Replace(Volt1.Text, "[^0-9^." & "-" & "]", ""), System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.InvariantCulture, newval) Then

            Try
                inibKnob = True
                ' Halved because the box holds half the value sent to the unit; e.g. a conversion
                ' giving 20000 sets 10000, and anything above 32000 is capped at 16000.
                newval = VoltageToChannels(newval, CurrentHANDLE, 0) / 2
                If newval > 16000 Then newval = 16000
                ' If the new value equals the old one no change event fires, and the box keeps the
                ' stripped text without " V".
                Aamp_val.Value = newval
            Catch ex As Exception
                ' something went wrong
            End Try
        End If
        inibKnob = False
    End Sub

    Private Sub Volt1_TextChanged(sender As System.Object, e As System.EventArgs) Handles Volt1.TextChanged, anoise_valv.TextChanged, offsetVind.TextChanged, Acpsout.Click

    End Sub

    Private Sub anoise_valv_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles anoise_valv.KeyPress
        If e.KeyChar = Chr(13) Then
            anoise_valv_Validated(sender, e)
            sender.SelectAll()
        End If
    End Sub

    Private Sub offsetVind_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles offsetVind.KeyPress
        If e.KeyChar = Chr(13) Then
            offsetVind_Validated(sender, e)
            sender.SelectAll()
        End If
    End Sub

    Private Sub anoise_valv_Validated(sender As System.Object, e As System.EventArgs) Handles anoise_valv.Validated
        anoise_valv.Text = anoise_valv.Text.Replace("V", "")
        anoise_valv.Text = anoise_valv.Text.Replace("v", "")
        anoise_valv.Text = anoise_valv.Text.Replace(",", ".")

        Dim newval As Double

        If Double.TryParse(System.Text.RegularExpressions.Regex.Replace(anoise_valv.Text, "[^0-9^." & "-" & "]", ""), System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.InvariantCulture, newval) Then
            Try
                inibKnob = True
                newval = VoltageToChannels(newval, CurrentHANDLE, 0)
                ' Noise takes the channel value whole, with no halving, capped at 32000.
                If newval > 32000 Then newval = 32000
                Anoise_val.Value = newval
            Catch ex As Exception
                ' something went wrong
            End Try
        End If
        inibKnob = False

    End Sub


    Private Sub anoise2_valv_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles anoise2_valv.KeyPress
        If e.KeyChar = Chr(13) Then
            anoise2_valv_Validated(sender, e)
            sender.SelectAll()
        End If
    End Sub

    Private Sub anoise2_valv_TextChanged(sender As System.Object, e As System.EventArgs) Handles anoise2_valv.TextChanged

    End Sub

    Private Sub anoise2_valv_Validated(sender As System.Object, e As System.EventArgs) Handles anoise2_valv.Validated
        anoise2_valv.Text = anoise2_valv.Text.Replace("V", "")
        anoise2_valv.Text = anoise2_valv.Text.Replace("v", "")
        anoise2_valv.Text = anoise2_valv.Text.Replace(",", ".")

        Dim newval As Double

        If Double.TryParse(System.Text.RegularExpressions.Regex.Replace(anoise2_valv.Text, "[^0-9^." & "-" & "]", ""), System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.InvariantCulture, newval) Then
            Try
                inibKnob = True
                newval = VoltageToChannels(newval, CurrentHANDLE, 0)
                If newval > 32000 Then newval = 32000
                Anoise2_val.Value = newval
            Catch ex As Exception
                ' something went wrong
            End Try
        End If
        inibKnob = False
    End Sub


    Sub FORMUpdateMain()
        Dim inversione, filterf, triggerout As Object
        ' A checked CHINV sends 0 and an unchecked one 1, the opposite of the other two flags.
        If CHINV.Checked Then inversione = 0 Else inversione = 1
        If OutputFilter.Checked Then filterf = 1 Else filterf = 0
        If TrigOut.Checked Then triggerout = 1 Else triggerout = 0

        ' The offset goes out with cnvPoint0V added, e.g. offset 100 with cnvPoint0V -6 sends 94.
        ConfigureGeneral(CHDGAIN.Value, CHDOFFSET.Value + cnvPoint0V, inversione, filterf, CurrentHANDLE, 0)

        Try
            ' With the defaults, DOLen 50 sends 4 and TrgDelay 100 sends 100; any error from this
            ' call is swallowed.
            ConfigureDIO(triggerout, (DOLen.Value - 10) / 10, (TrgDelay.Value + 900) / 10, CurrentHANDLE, 0)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub OutputFilter_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles OutputFilter.CheckedChanged
        FORMUpdateMain()
    End Sub

    Private Sub CHINV_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CHINV.CheckedChanged
        FORMUpdateMain()
    End Sub

    Private Sub TrigOut_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles TrigOut.CheckedChanged
        FORMUpdateMain()
    End Sub

    Private Sub CHDGAIN_ValueChanged(sender As System.Object, e As System.EventArgs) Handles CHDGAIN.ValueChanged, DOLen.ValueChanged, TrgDelay.ValueChanged
        FORMUpdateMain()
    End Sub

    Private Sub CHDOFFSET_ValueChanged(sender As System.Object, e As System.EventArgs) Handles CHDOFFSET.ValueChanged
        FORMUpdateMain()

        offsetVind.Text = Math.Round(ChannelsToVoltage(CHDOFFSET.Value, CurrentHANDLE, 0), 4) & " V"

    End Sub

    Private Sub Arate_ext_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Arate_ext.CheckedChanged
        FORMSetupTimeProperties()
    End Sub

    Private Sub ASelSpect_Click(sender As System.Object, e As System.EventArgs) Handles ASelSpect.Click
        ' The filter index follows this order, starting at 1 for .csv.
        OpenFileDialog1.Filter = "Comma Separated Values (*.csv)|*.csv|" & "Renvolor digitizer files (*.dat)|*.dat|" & "Spectrum files (*.spectrum)|*.spectrum|" & _
                    "ANSI4242 (*.xml)|*.xml"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Only the file name matters to perforLoadSpectrum; the energy setup is resent before
            ' the new spectrum goes to the unit.
            perforLoadSpectrum(OpenFileDialog1.FileName, False, False, 1, 0, False, False, 0)
            FORMSetupEnergyProperties()
            UpdateSpectrumOnFPGA()
        End If
    End Sub

    ''' <summary>
    ''' Puts every emulator control to its default; each handler sends its change to the unit.
    ''' </summary>
    Sub ResetDefault()
        ' A control already at its default raises no change event, so nothing is resent for it.
        Arate_rep.Checked = True
        Arate_val.Value = 1
        Aamp_sl.Checked = True
        Aamp_val.Value = 8000
        Ashape_rise_val.Value = 0.1
        Ashape_tau_val.Value = 10
        Anoise_val.Value = 0
        Anoise2_val.Value = 0
        CHDGAIN.Value = 1
        CHDOFFSET.Value = 0
        CHINV.Checked = False
        OutputFilter.Checked = False
        Aoutput.Checked = True
        TrigOut.Checked = False
        DOLen.Value = 50
        TrgDelay.Value = 100
    End Sub

    Private Sub Aoutput_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Aoutput.CheckedChanged
        ' The checkbox goes out as 1 or 0.
        EnableOutput(If(Aoutput.Checked, 1, 0), CurrentHANDLE, 0)
    End Sub

    ' The number typed in a box such as "1,25 V" or "59.5 KeV", read as Volt1_Validated reads it.
    Private Function TypedValue(ByVal box As TextBox, ByRef value As Double) As Boolean
        ' Unlike the Validated handlers above, this leaves the box text untouched; letters such as
        ' "V" or "KeV" fall to the regex.
        Return Double.TryParse(System.Text.RegularExpressions.Regex.Replace(box.Text.Replace(",", "."), "[^0-9^." & "-" & "]", ""), System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.InvariantCulture, value)
    End Function

    Private Sub offsetVind_Validated(sender As System.Object, e As System.EventArgs) Handles offsetVind.Validated
        Dim newval As Double
        If TypedValue(offsetVind, newval) Then
            Try
                ' No cap here; the offset's change handler sends the value and rewrites the box in
                ' volts.
                CHDOFFSET.Value = VoltageToChannels(newval, CurrentHANDLE, 0)
            Catch ex As Exception
                ' out of the offset's range: it keeps its value
            End Try
        End If
    End Sub

    Private Sub slKevInd_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles slKevInd.KeyPress
        If e.KeyChar = Chr(13) Then
            slKevInd_Validated(sender, e)
            sender.SelectAll()
        End If
    End Sub

    Private Sub slKevInd_Validated(sender As System.Object, e As System.EventArgs) Handles slKevInd.Validated
        Dim newval As Double
        If TypedValue(slKevInd, newval) Then
            Try
                ' The inverse of GetValueInKev, capped like Volt1 at the knob's 16000 full scale.
                newval = kev_bin1 + (newval - kev_e1) * (kev_bin2 - kev_bin1) / (kev_e2 - kev_e1)
                If newval > 16000 Then newval = 16000
                Aamp_val.Value = newval
            Catch ex As Exception
                ' below the amplitude's minimum: it keeps its value
            End Try
        End If
    End Sub

    Private Sub NewToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NewToolStripMenuItem.Click, NewToolStripButton.Click
        ResetDefault()
    End Sub

    Private Sub OpenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OpenToolStripMenuItem.Click, OpenToolStripButton.Click
        OpenFileDialog1.Filter = "Emulator settings (*.nis)|*.nis"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Settings first, then the spectrum they leave in newSpectrumElement goes to the unit.
            settings_save.LoadEmuSetting(OpenFileDialog1.FileName)
            UpdateSpectrumOnFPGA()
        End If
    End Sub

    Private Sub SaveToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaveToolStripMenuItem.Click, SaveToolStripButton.Click
        ' Using disposes the dialog whether or not a file was picked.
        Using dialog As New SaveFileDialog()
            dialog.Filter = "Emulator settings (*.nis)|*.nis"
            If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then settings_save.SaveEmuSetting(dialog.FileName)
        End Using
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Close runs the closing handler, which saves the settings and ends the process.
        Close()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        EmulatorP_SpectrumEditor.Show()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        plot.Show()
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        KevCal.Show()
    End Sub

    Private Sub IndexToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles IndexToolStripMenuItem.Click
        about_win.Show()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem1.Click, SearchToolStripMenuItem.Click
        radion_composer.Show()
    End Sub

    Private Sub FirmwareUpgradeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FirmwareUpgradeToolStripMenuItem.Click
        firmupgrade.Show()
    End Sub

    ' Folds the trimmed offset into calibration words 16 and 17, in the 16-bit form that
    ' mainWindow_Load folds back; the offset then returns to 0 and the unit's output stays.
    Private Sub FlashCalibrationToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FlashCalibrationToolStripMenuItem.Click
        ' For instance, cnvPoint0V -6 and offset -4 give -10, written as 65526 and read back at
        ' load as -10.
        Dim zero As Integer = cnvPoint0V + CHDOFFSET.Value
        Dim twoVolts As Integer = cnvPoint2V + CHDOFFSET.Value
        SECWriteWord(16, If(zero < 0, zero + 65536, zero), CurrentHANDLE, 0)
        SECWriteWord(17, If(twoVolts < 0, twoVolts + 65536, twoVolts), CurrentHANDLE, 0)
        cnvPoint0V = zero
        cnvPoint2V = twoVolts
        CHDOFFSET.Value = 0
    End Sub

    ''' <summary>
    ''' Reads a spectrum file, by its extension, into newSpectrumElement: .dat holds little-endian
    ''' 32-bit counts, .xml (ANSI N42.42) its first ChannelData, .csv and .spectrum one channel a
    ''' line with the count last. Channels past 16384 are dropped. The only caller passes the other
    ''' arguments at neutral values, and they are not used.
    ''' </summary>
    Public Sub perforLoadSpectrum(ByVal fileName As String, ByVal option1 As Boolean, ByVal option2 As Boolean, ByVal scale As Double, ByVal shift As Integer, ByVal option3 As Boolean, ByVal option4 As Boolean, ByVal channel As Integer)
        ' A fixed 16384-channel buffer; channels past the file's data stay 0.
        Dim counts(16383) As UInteger
        Dim values As New List(Of Double)
        Select Case Path.GetExtension(fileName).ToLower()
            Case ".dat"
                Dim raw() As Byte = File.ReadAllBytes(fileName)
                ' Trailing bytes short of four are ignored, so a 10-byte file gives 2 counts.
                For i = 0 To Math.Min(raw.Length \ 4, 16384) - 1
                    counts(i) = BitConverter.ToUInt32(raw, i * 4)
                Next
            Case ".xml"
                Dim doc As New Xml.XmlDocument()
                doc.Load(fileName)
                ' Takes the first ChannelData in any namespace, split on whitespace; a file with
                ' no such element or a non-number in it throws out of this method.
                values.AddRange(doc.GetElementsByTagName("ChannelData", "*")(0).InnerText.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(v) Double.Parse(v, System.Globalization.CultureInfo.InvariantCulture)))
            Case Else
                Dim count As Double
                ' Any other extension, including .csv and .spectrum, is read as text.
                For Each line As String In File.ReadLines(fileName)
                    Dim fields() As String = line.Split(New Char() {","c, ";"c, ControlChars.Tab, " "c}, StringSplitOptions.RemoveEmptyEntries)
                    ' A line whose last field is no number, such as a header, is skipped.
                    If fields.Length > 0 AndAlso Double.TryParse(fields.Last(), System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, count) Then values.Add(count)
                Next
        End Select
        For i = 0 To Math.Min(values.Count, 16384) - 1
            ' Each Double is converted to UInteger, so a fractional count is rounded, e.g. 12.7
            ' becomes 13.
            counts(i) = values(i)
        Next
        ' The array is replaced whole, so a file spectrum always has 16384 channels.
        newSpectrumElement.counts = counts
        ' The File type is what lets UpdateSpectrumOnFPGA send it.
        newSpectrumElement.Type = SpectraTypeEnum.File
    End Sub

    ''' <summary>
    ''' Sends the current spectrum to the unit; an open plot redraws it.
    ''' </summary>
    Public Sub UpdateSpectrumOnFPGA()
        ' An empty spectrum sends nothing and leaves SpectrumUpdated as it was.
        If newSpectrumElement.Type = SpectraTypeEnum.Invalid Then Exit Sub
        WriteSpectrum(newSpectrumElement.counts, newSpectrumElement.counts.Length, CurrentHANDLE, 0)
        ' Load clears this flag; it is set only after a spectrum has been written.
        uDDEAPI.SpectrumUpdated = True
        ' Every open plot window is invalidated, so each one repaints.
        For Each f As plot In Application.OpenForms.OfType(Of plot)()
            f.Invalidate()
        Next
    End Sub

End Class
