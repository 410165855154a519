Imports System.Security.Cryptography

''' <summary>
''' Each test starts the program through Ui.Run with the units the driver should report, connects,
''' and then checks the forms, the driver call log and the message boxes.
''' </summary>
Public Class CalibrationTests

    <Fact>
    Public Sub J13_KevCalibrationChangesTheReadout()
        Ui.Run("DT4800:AA2700",
            Sub()
                Dim w = Ui.Connect()
                ' Button5 opens the keV calibration window, which the test reaches as KevCal's
                ' default instance.
                w.Button5.PerformClick()
                Dim calibration = mireRo.My.MyProject.Forms.KevCal
                Assert.True(calibration.Visible)
                ' Enter in a volts box keeps the volts it shows
                calibration.lsb1.Value = 5000
                Dim shown As String = calibration.volt1.Text
                Ui.Type(calibration.volt1, shown)
                Assert.Equal(shown, calibration.volt1.Text)
                calibration.lsb1.Value = 1000
                calibration.energy1.Value = 100
                calibration.lsb2.Value = 9000
                calibration.energy2.Value = 900
                ' These points give 100 + (bin - 1000) × 0.1 keV, so the expected 800 keV is the
                ' reading for bin 8000.
                calibration.Button13.PerformClick()
                Assert.Equal("800 KeV", w.slKevInd.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub J19_FlashCalibrationFoldsTheOffsetIntoTheUnit()
        Ui.Run("DT4800:AB2800",
            Sub()
                Dim w = Ui.Connect()
                w.CHDOFFSET.Value = 25
                w.FlashCalibrationToolStripMenuItem.PerformClick()
                Assert.Equal(0D, w.CHDOFFSET.Value)
                ' the stand-in's zero point is -9 and its two-volt point 24310
                Assert.Contains("SECWriteWord 16 16 0 0", Ui.Log())
                ' 16 = -9 + 25 and 24335 = 24310 + 25: the offset moves both points by the same
                ' amount and keeps 24319 channels per 2 V.
                Assert.Contains("SECWriteWord 17 24335 0 0", Ui.Log())
                ' The fields are gain, offset, invert, filter, handle and channel; after flashing,
                ' the offset sent is the new zero point, 16.
                Assert.Equal("ConfigureGeneral 1 16 1 0 0 0", Ui.Log().Last(Function(l) l.StartsWith("ConfigureGeneral")))
                Reconnect(w)
                ' After the next connect, the module fields hold the flashed words.
                Assert.Equal({16, 24335}, {uDDEAPI.cnvPoint0V, uDDEAPI.cnvPoint2V})
            End Sub)
    End Sub

    <Fact>
    Public Sub FlashCalibrationKeepsANegativeZeroPoint()
        Ui.Run("DT4800:AC2900",
            Sub()
                Dim w = Ui.Connect()
                w.CHDOFFSET.Value = -20
                w.FlashCalibrationToolStripMenuItem.PerformClick()
                ' -9 + -20 = -29, written as the 16-bit value 65536 - 29 = 65507.
                Assert.Contains("SECWriteWord 16 65507 0 0", Ui.Log())
                Reconnect(w)
                ' Reading the word back gives -29 again, so the sign survives the 16-bit round
                ' trip.
                Assert.Equal(-29, uDDEAPI.cnvPoint0V)
                Assert.Equal("ConfigureGeneral 1 -29 1 0 0 0", Ui.Log().Last(Function(l) l.StartsWith("ConfigureGeneral")))
            End Sub)
    End Sub

    ' Releases the unit as the program's exit does, and connects as its next start does.
    Private Shared Sub Reconnect(ByVal w As mainWindow)
        ' Once mainWindow is disposed, My.Forms creates a fresh one on the next connect.
        w.Dispose()
        uDDEAPI.NI_DeleteDevice(uDDEAPI.CurrentHANDLE)
        mireRo.My.MyProject.Forms.Form1.Show()
        mireRo.My.MyProject.Forms.Form1.Button1.PerformClick()
    End Sub

    <Fact>
    Public Sub J18_FirmwareUpgradeWritesTheFlash()
        Dim setup As New AppDomainSetup With {.ApplicationBase = Path.GetDirectoryName(GetType(Ui).Assembly.Location)}
        ' DoCallBack is given a Shared method, so no object has to cross into the new domain,
        ' which loads assemblies from the test assembly's folder.
        AppDomain.CreateDomain("J18", Nothing, setup).DoCallBack(AddressOf Upgrade)
    End Sub

    ' Application.Restart, which ends the upgrade, refuses to restart a process from an application
    ' domain that has no entry assembly: the job runs in such a domain, and the test runner goes on.
    Private Shared Sub Upgrade()
        Assert.Null(Reflection.Assembly.GetEntryAssembly())
        Dim name As String = Path.GetTempFileName()
        ' 128 KiB of firmware, encrypted as LOADBITSTREAMFROMFILE decrypts it: two flash blocks
        Dim firmware As Byte() = Enumerable.Range(0, 32768).SelectMany(Function(i) BitConverter.GetBytes(CUInt((i * 2654435761L) And &HFFFFFFFFL))).ToArray()
        Dim key(15) As Byte
        Text.Encoding.UTF8.GetBytes("abcdertyhgfd13").CopyTo(key, 0)
        Dim iv As Byte() = {&H2, &H17, &H23, &H53, &H7, &H23, &H1C, &H22, &H5E, &H19, &H2D, &H2, &H49, &H1A, &H1B, &H4E}
        ' End Using disposes the CryptoStream, which writes the final padded block and closes the
        ' file before the upgrade reads it.
        Using encrypted As New CryptoStream(File.Create(name & ".bin"), New RijndaelManaged().CreateEncryptor(key, iv), CryptoStreamMode.Write)
            encrypted.Write(firmware, 0, firmware.Length)
        End Using
        File.WriteAllText(name & ".txt", "not a firmware")
        Ui.Run("DT4800:AD3000",
            Sub()
                Ui.Connect().FirmwareUpgradeToolStripMenuItem.PerformClick()
                Dim upgrade = mireRo.My.MyProject.Forms.firmupgrade
                Assert.Equal({"4800", "213", "3", "normal"}, {upgrade.inf1.Text, upgrade.inf2.Text, upgrade.inf4.Text, upgrade.inf6.Text})
                upgrade.TextBox1.Text = name & ".missing"
                upgrade.Button1.PerformClick()
                upgrade.TextBox1.Text = name & ".txt"
                ' a unit that stays out of the bootloader
                Environment.SetEnvironmentVariable("UDDE_STUCK", "reboot")
                upgrade.Button1.PerformClick()
                Environment.SetEnvironmentVariable("UDDE_STUCK", Nothing)
                upgrade.Button1.PerformClick()
                ' One message per click: the missing file, then a unit that never reaches the
                ' bootloader, then the text file's failed signature check.
                Assert.Equal({"Invalid programming file.", "NOT in bootloader mode!", "Invalid signature"}, Ui.Messages)
                Ui.FileName = name & ".bin"
                ' Button3 takes its path from Ui.FileName, as if the path were chosen in a file
                ' dialog.
                upgrade.Button3.PerformClick()
                Assert.Equal(name & ".bin", upgrade.TextBox1.Text)
                ' one whose flash stays busy
                Environment.SetEnvironmentVariable("UDDE_STUCK", "flash")
                upgrade.Button1.PerformClick()
                Environment.SetEnvironmentVariable("UDDE_STUCK", Nothing)
                ' Index 3 is the fourth message: the busy flash ends the attempt before any
                ' restart.
                Assert.StartsWith("Critical programming error", Ui.Messages(3))
                Assert.DoesNotContain(Ui.Log(), Function(l) l.StartsWith("Restart"))
                ' This attempt completes and reaches Application.Restart, which throws
                ' NotSupportedException in this domain.
                Assert.IsType(Of NotSupportedException)(Record.Exception(Sub() upgrade.Button1.PerformClick()))
                Assert.Equal("Firmware updated. Reload the application", Ui.Messages.Last())
                Dim pages = Ui.Log().Where(Function(l) l.StartsWith("Program ")).ToArray()
                ' 128 KiB in 256-byte pages makes 512 Program lines, and the last page starts at
                ' 0x1FF00 = 511 × 256 above 0x00400000.
                Assert.Equal(512, pages.Length)
                Assert.Contains("Program 00400000 " & BitConverter.ToUInt32(firmware, 0).ToString("X8"), pages)
                Assert.Contains("Program 0041FF00 " & BitConverter.ToUInt32(firmware, &H1FF00).ToString("X8"), pages)
                Assert.Equal("Restart from flash 00400000", Ui.Log().Last())
            End Sub)
    End Sub
End Class
