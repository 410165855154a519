Imports System.Drawing

''' <summary>
''' Each test gives Ui.Run or Ui.RunChild the units the driver lists, then checks windows, messages
''' and the driver call log.
''' </summary>
Public Class DeviceTests

    <Fact>
    Public Sub J01_StartListsEveryDT4800()
        Ui.Run("DT4800:A100,DT5800:B200,DT4800:C300",
            Sub()
                Dim f = mireRo.My.MyProject.Forms.Form1
                f.Show()
                ' Only units of the model the program serves are listed, as model (serial) in
                ' enumeration order; the other model's unit is left out.
                Assert.Equal({"DT4800 (A100)", "DT4800 (C300)"}, f.ComboBox1.Items.Cast(Of String)())
                ' the update server is not here: the page it would send, over its request's failure
                Dim page = GetType(Form1).GetField("page", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
                ' Waits at most 50 × 0.1 s = 5 s for the outdated notice to appear.
                For wait = 1 To 50
                    page.SetValue(Nothing, "0.9.0")
                    Ui.Pump(0.1)
                    If f.update_l.Visible Then Exit For
                Next
                Assert.True(f.update_l.Visible)
                Assert.Equal("The software on this computer (" & Application.ProductVersion & ") is outdated. ", f.update_l.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub J01_NoUnitTellsAndEnds()
        Ui.LogFile = Path.GetTempFileName()
        ' GetTempFileName creates a file at its path, so the directory gets a '.d' suffix. An
        ' empty unit list and a fresh home leave the program nothing to attach.
        Dim said As String = Ui.RunChild(Directory.CreateDirectory(Path.GetTempFileName() & ".d").FullName, "")
        Assert.StartsWith("No devices detected", said)
        ' The program ends before any attach call reaches the driver.
        Assert.DoesNotContain("NI_AttachNewDevice", File.ReadAllText(Ui.LogFile))
    End Sub

    <Fact>
    Public Sub J02_ConnectOpensEmulatorAndLicenceNotice()
        Ui.Run("DT4800:D400,DT4800:E500",
            Sub()
                Dim f = mireRo.My.MyProject.Forms.Form1
                f.Show()
                ' Index 1 picks the second listed unit, whose serial E500 the notice must show.
                f.ComboBox1.SelectedIndex = 1
                f.Button1.PerformClick()
                Dim notice = mireRo.My.MyProject.Forms.activatelic
                Assert.True(mireRo.My.MyProject.Forms.mainWindow.Visible)
                Assert.True(mireRo.My.MyProject.Forms.mainWindow.Timer1.Enabled)
                Assert.False(f.Visible)
                Assert.True(notice.Visible)
                Assert.Matches("^[0-9A-F]{14}$", notice.TextBox1.Text)
                Assert.Equal("E500", notice.TextBox2.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub J02_BootloaderModeOpensFirmwareUpgradeAndOtherModesFail()
        ' The first unit reports bootloader mode, and the second a mode the program refuses.
        Ui.Run("DT4800:H800:1,DT4800:I900:2",
            Sub()
                Dim f = mireRo.My.MyProject.Forms.Form1
                f.Show()
                f.Button1.PerformClick()
                ' Single requires exactly one message box so far: the bootloader notice.
                Assert.StartsWith("The DDE is in bootloader mode", Ui.Messages.Single())
                Assert.True(mireRo.My.MyProject.Forms.firmupgrade.Visible)
                Assert.Equal("bootloader", mireRo.My.MyProject.Forms.firmupgrade.inf6.Text)
                f.ComboBox1.SelectedIndex = 1
                f.Button1.PerformClick()
                Assert.Equal("Unable to open connection with DDE", Ui.Messages.Last())
                ' A refused unit leaves the emulator window closed.
                Assert.False(mireRo.My.MyProject.Forms.mainWindow.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub J03_AboutShowsNameAndVersion()
        Ui.Run("DT4800:J1000",
            Sub()
                Dim f = mireRo.My.MyProject.Forms.Form1
                f.Show()
                f.Button4.PerformClick()
                Dim about = mireRo.My.MyProject.Forms.about_win
                Assert.True(about.Visible)
                Assert.Equal("RENVOLOR DT4800 Digital Detector Emulator", about.Label1.Text)
                Assert.Equal("Software Version: " & Application.ProductVersion, about.Label2.Text)
                ' After Close, My.Forms returns a new about_win, so the menu path is checked on a
                ' fresh form.
                about.Close()
                Ui.Connect().IndexToolStripMenuItem.PerformClick()
                Assert.True(mireRo.My.MyProject.Forms.about_win.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub J10_StatusBarShowsRatesUntilTheUnitIsLost()
        Ui.Run("DT4800:K1100",
            Sub()
                Dim w = Ui.Connect()
                ' A rate of 20 shows as 20000 counts per second in and out.
                w.Arate_val.Value = 20
                Ui.Pump(2.5)
                Assert.Equal("20000", w.Acpsin.Text)
                Assert.Equal("20000", w.Acpsout.Text)
                Assert.Equal("100", w.Aplive.Text)
                Dim counts As Long = CLng(w.Account.Text)
                ' The range 20000 to 70000 covers 1 to 3.5 s of counting at 20000 per second
                ' within the 2.5 s pumped.
                Assert.InRange(counts, 20000, 70000)
                ' The pixel at (8, 8) of usbimg carries the connected colour.
                Assert.Equal(Color.FromArgb(&HFF2E8B57), CType(w.usbimg.Image, Bitmap).GetPixel(8, 8))
                Ui.Pump(1.2)
                Assert.True(CLng(w.Account.Text) > counts)
                w.Aoutput.Checked = False
                Ui.Pump(1.2)
                Assert.Equal("0", w.Acpsin.Text)
                ' Releases the handle without the program's knowledge; the next timer ticks must
                ' notice and reset CurrentHANDLE to -1.
                uDDEAPI.NI_DeleteDevice(uDDEAPI.CurrentHANDLE)
                Ui.Pump(1.2)
                Assert.Equal(-1, uDDEAPI.CurrentHANDLE)
                Assert.NotEqual(Color.FromArgb(&HFF2E8B57), CType(w.usbimg.Image, Bitmap).GetPixel(8, 8))
            End Sub)
    End Sub

    <Fact>
    Public Sub J20_ExitSavesReleasesAndEnds()
        Ui.LogFile = Path.GetTempFileName()
        Dim home As String = Directory.CreateDirectory(Path.GetTempFileName() & ".d").FullName
        Ui.RunChild(home, "DT4800:L1200")
        ' On exit, the last driver call releases handle 0, the handle of the only unit.
        Assert.Equal("NI_DeleteDevice 0", File.ReadAllLines(Ui.LogFile).Last())
        ' The settings are written under the home folder passed to RunChild.
        Dim saved As String() = File.ReadAllLines(Path.Combine(home, "RENVOLOR", "DDE", "lastuemu.nis"))
        ' Arate_val=1 is the rate box's value, written in SaveEmuSetting's invariant format.
        Assert.Contains("Arate_val=1", saved)
        ' Mono validates every box on close: the volts box gives back the amplitude, within its rounding
        Assert.InRange(Double.Parse(saved.Single(Function(l) l.StartsWith("Aamp_val=")).Substring(9), Globalization.CultureInfo.InvariantCulture), 7999.5, 8000.5)
    End Sub
End Class
