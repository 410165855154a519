''' <summary>
''' Drives the program's main window as a user would and checks the command lines the emulated unit
''' logs in reply. Each test passes Ui.Run a device string, gets the window from Ui.Connect, then
''' changes controls or types into boxes with Ui.Type. It checks the log with Sent, which finds a
''' matching line anywhere, or with Ui.Log().Last, which sees only the latest call. The settings
''' test instead starts the program twice in child processes that share one settings home and one
''' log file.
''' </summary>
Public Class EmulatorTests

    ''' <summary>
    ''' Compares whole lines, not substrings, so the expected call must equal a logged line exactly,
    ''' wherever it sits in the log.
    ''' </summary>
    Private Shared Function Sent(ByVal call_ As String) As Boolean
        Return Ui.Log().Contains(call_)
    End Function

    <Fact>
    Public Sub J04_RateReachesDevice()
        Ui.Run("DT4800:M1300",
            Sub()
                Dim w = Ui.Connect()
                w.Arate_pos.Checked = True
                w.Arate_val.Value = 123
                ' Arate_val goes out multiplied by 1000, with 1 in the first field while Arate_pos
                ' is checked.
                Assert.True(Sent("ConfigureTimebase 1 123000 0 0"))
                Assert.Equal(22, w.Arate_knob.Value)
                w.Arate_knob.Value = 5
                ' Moving the knob sets the value from its table: step 5 reads 1.
                Assert.Equal(1D, w.Arate_val.Value)
                w.Arate_ext.Checked = True
                ' Arate_ext turns the first field to 2 and resends the current value, 1 × 1000.
                Assert.True(Sent("ConfigureTimebase 2 1000 0 0"))
            End Sub)
    End Sub

    <Fact>
    Public Sub RateKnobReachesTheTopOfItsTable()
        Ui.Run("DT4800:M1301",
            Sub()
                Dim w = Ui.Connect()
                w.Arate_val.Value = 1500
                Assert.Equal(26, w.Arate_knob.Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub J05_AmplitudeReachesDevice()
        Ui.Run("DT4800:N1400",
            Sub()
                Dim w = Ui.Connect()
                w.Aamp_sp.Checked = True
                w.Aamp_knob.Value = 8
                ' Knob step 8 reads 4000, and the unit gets twice that, 8000, with 1 for Aamp_sp.
                Assert.Equal(4000D, w.Aamp_val.Value)
                Assert.True(Sent("SetupEnergyProperties 1 8000 0 0 0"))
                ' the stand-in's calibration words 16 and 17 are -9 and 24310
                Assert.Equal(Math.Round(8000 * 2 / 24319, 4) & " V", w.Volt1.Text)
                Assert.Equal("4000 KeV", w.slKevInd.Text)
                ' Typed volts go back through the same span, 24319 being the distance from -9 to
                ' 24310: 1 V is 24319 / 2 unit steps, and the value holds half of that.
                Ui.Type(w.Volt1, "1 V")
                Assert.Equal(CDec(24319 / 4), w.Aamp_val.Value)
                Ui.Type(w.slKevInd, "2500 keV")
                Assert.Equal(2500D, w.Aamp_val.Value)
                Assert.Equal(5, w.Aamp_knob.Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub TypedKevIsCappedAndBadTextIgnored()
        Ui.Run("DT4800:N1401",
            Sub()
                Dim w = Ui.Connect()
                Ui.Type(w.slKevInd, "20000")
                Assert.Equal(16000D, w.Aamp_val.Value)
                ' Neither text that is not a number nor a negative number changes the value kept
                ' from before.
                Ui.Type(w.slKevInd, "none")
                Assert.Equal(16000D, w.Aamp_val.Value)
                Ui.Type(w.slKevInd, "-5")
                Assert.Equal(16000D, w.Aamp_val.Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub J06_ShapeReachesDevice()
        Ui.Run("DT4800:O1500",
            Sub()
                Dim w = Ui.Connect()
                w.Ashape_rise_val.Value = 2
                w.Ashape_tau_val.Value = 5
                ' The tau value 5 goes out as 500 and the rise value 2 as 100.
                Assert.True(Sent("ConfigureDRC 100 500 0 0"))
                Assert.Equal(10, w.Ashape_rise_knob.Value)
                w.Ashape_tau_knob.Value = 31
                Assert.True(Sent("ConfigureDRC 100 100000 0 0"))
            End Sub)
    End Sub

    <Fact>
    Public Sub J07_NoiseReachesDevice()
        Ui.Run("DT4800:P1600",
            Sub()
                Dim w = Ui.Connect()
                w.Anoise_knob.Value = 12
                Assert.True(Sent("ConfigureNOISE 1000 0 0 0"))
                Assert.Equal(Math.Round(1000 * 2 / 24319, 4) & " V", w.anoise_valv.Text)
                ' A comma is accepted as the decimal mark: 0,2 V becomes 0.2 × 24319 / 2 = 2431.9,
                ' sent rounded as 2432 in the second field while the first keeps 1000.
                Ui.Type(w.anoise2_valv, "0,2 V")
                Assert.Equal(CDec(0.2 * 24319 / 2), w.Anoise2_val.Value)
                Assert.Equal(13, w.Anoise2_knob.Value)
                Assert.True(Sent("ConfigureNOISE 1000 2432 0 0"))
            End Sub)
    End Sub

    <Fact>
    Public Sub J08_OutputStageReachesDevice()
        Ui.Run("DT4800:Q1700",
            Sub()
                Dim w = Ui.Connect()
                w.CHDGAIN.Value = 3
                w.CHDOFFSET.Value = 100
                ' the offset goes with the calibrated zero point, -9; inversion sends 0 when checked
                Assert.True(Sent("ConfigureGeneral 3 91 1 0 0 0"))
                w.CHINV.Checked = True
                w.OutputFilter.Checked = True
                ' Checking inversion flips its field from 1 to 0, and the filter sets the next
                ' field to 1.
                Assert.True(Sent("ConfigureGeneral 3 91 0 1 0 0"))
                Ui.Type(w.offsetVind, "-0.1 V")
                ' Typed volts set the offset through the inverse of the volt display, and the box
                ' keeps the text as typed.
                Assert.Equal(CDec(-0.1 * 24319 / 2), w.CHDOFFSET.Value)
                Assert.Equal("-0.1 V", w.offsetVind.Text)
                w.Aoutput.Checked = False
                Assert.Equal("EnableOutput 0 0 0", Ui.Log().Last())
            End Sub)
    End Sub

    <Fact>
    Public Sub J09_TriggerReachesDevice()
        Ui.Run("DT4800:R1800",
            Sub()
                Dim w = Ui.Connect()
                w.TrigOut.Checked = True
                w.DOLen.Value = 200
                w.TrgDelay.Value = 300
                ' Only the latest call is checked, so the ConfigureDIO sent after the third change
                ' must hold all three settings.
                Assert.Equal("ConfigureDIO 1 19 120 0 0", Ui.Log().Last())
            End Sub)
    End Sub

    <Fact>
    Public Sub J12_SettingsSurviveExitAndStart()
        Ui.LogFile = Path.GetTempFileName()
        Dim home As String = Directory.CreateDirectory(Path.GetTempFileName() & ".d").FullName
        ' The first run gets its values as arguments and keeps them under home.
        Ui.RunChild(home, "DT4800:S1900", "Arate_val=123", "Aamp_val=4321", "CHDOFFSET=-40")
        ' Emptying the log leaves only the calls made by the second start.
        File.WriteAllText(Ui.LogFile, "")
        Ui.RunChild(home, "DT4800:S1900")
        Dim sent As String() = File.ReadAllLines(Ui.LogFile)
        ' The restarted program sends the kept values: 123 as 123000, 4321 doubled to 8642, and
        ' the offset -40 moved by the zero point -9 to -49.
        Assert.Contains("ConfigureTimebase 0 123000 0 0", sent)
        Assert.Contains("SetupEnergyProperties 0 8642 0 0 0", sent)
        Assert.Contains("ConfigureGeneral 1 -49 1 0 0 0", sent)
    End Sub

    <Fact>
    Public Sub J12_SaveNewOpen()
        Ui.Run("DT4800:T2000",
            Sub()
                Dim w = Ui.Connect()
                w.Anoise_val.Value = 500
                w.Arate_pos.Checked = True
                CalculateKevInterpolate(0, 10, 1000, 110)
                ' Ui.AnswerDialogs types this name into the save dialog, and later into the open
                ' one.
                Ui.FileName = Path.GetTempFileName() & ".nis"
                w.SaveToolStripButton.PerformClick()
                w.NewToolStripMenuItem.PerformClick()
                ' Resetting the calibration after saving means the keV reading checked after Open
                ' cannot be left over from the calibration set before saving.
                CalculateKevInterpolate(0, 0, 16383, 16383)
                Assert.Equal(0D, w.Anoise_val.Value)
                Assert.True(w.Arate_rep.Checked)
                w.OpenToolStripMenuItem.PerformClick()
                Assert.Equal(500D, w.Anoise_val.Value)
                Assert.True(w.Arate_pos.Checked)
                Assert.Equal("810 KeV", w.slKevInd.Text)
                ' Opening also resends the loaded noise value to the unit.
                Assert.Equal("ConfigureNOISE 500 0 0 0", Ui.Log().Last(Function(l) l.StartsWith("ConfigureNOISE")))
            End Sub)
    End Sub
End Class
