Imports System.Text
Imports System.IO
Imports System.Security.Cryptography
Public Class firmupgrade
    ''' <summary>
    ''' Register base of the flash controller, written with command values (1, 2, 3, 4) by
    ''' PROGRAMBITSTREAM and polled by WaitFree and CheckUnlock, which take it as a parameter of the
    ''' same name.
    ''' </summary>
    Public Const FLASHCONTROLLERBA As UInt32 = &HFFFE0000&
    ''' <summary>
    ''' Set by the Load handler from CheckRunningMode; Button1_Click reads it to skip the Reboot
    ''' call when the board already reports bootloader mode.
    ''' </summary>
    Public BLmode As Boolean = False
    Public HWREV As UInt32
    Public FWREV As UInt32
    Public HWOPTIONS As UInt32
    ''' <summary>
    ''' Decrypted image as little-endian 32-bit words, filled by LOADBITSTREAMFROMFILE and read page
    ''' by page in PROGRAMBITSTREAM; its size is the decrypted byte count plus one, larger than the
    ''' word count.
    ''' </summary>
    Private BITSTREAM() As UInt32
    ''' <summary>
    ''' Number of words actually loaded into BITSTREAM; PROGRAMBITSTREAM derives the 64 KiB block
    ''' count from it.
    ''' </summary>
    Private BITSTREAM_length As Int32

    Private Sub firmupgrade_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim RSTATUS As UInt32
        CheckRunningMode(RSTATUS, CurrentHANDLE)
        ' A status of 1 means bootloader mode; any other value is treated as normal mode.
        If RSTATUS = 1 Then
            inf6.Text = "bootloader"
            BLmode = True
        Else
            BLmode = False
            inf6.Text = "normal"
        End If
        Call HardwareInfo(HWREV, FWREV, HWOPTIONS, CurrentHANDLE)
        inf1.Text = Hex(HWREV)
        ' Only the low 16 bits of the firmware revision are shown, so a value such as &H12340056
        ' displays as 56.
        inf2.Text = Hex(FWREV And &HFFFF)
        inf4.Text = Hex(HWOPTIONS)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Call Reboot(1, CurrentHANDLE)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim REBOOTCOMPLETED As Integer
        Dim STATUSb As UInt32

        ' The model combo only blocks the upgrade while it is visible and still shows its
        ' placeholder text.
        If ComboBox1.Visible = True And ComboBox1.Text = "SELECT" Then
            MsgBox("You MUST select the model of your DDE. In bootloader mode DDE could not be identified automatically", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If System.IO.File.Exists(TextBox1.Text) Then
            ' The empty Catch lets the upgrade go on even if the main window's timer cannot be
            ' reached.
            Try
                mainWindow.Timer1.Enabled = False
            Catch ex As Exception
            End Try
            ' The extension picks the flash base address and the device id for the key: .flash
            ' writes at 0 and .boot at &H10000, both with "bb"; anything else, including the .bin
            ' files offered by Button3, writes at &H400000 with "13".
            Dim fileExtension As String = Path.GetExtension(TextBox1.Text).ToLower()
            Timer1.Enabled = False

            If fileExtension = ".flash" Then
                If MsgBox("You are attemptin to reprogram the whole flash. This is an high risk operation. If it fail, you will not have any chance to reprogram the board. Are you sure?", vbCritical + vbYesNo, "Bootloader reprogramming") = vbYes Then
                    indicator.Text = "FPGA is rebooting in bootloader mode"
                    If BLmode = False Then
                        Call Reboot(1, CurrentHANDLE)
                    End If
                    ' Polls register &HFFFE0006 until its top byte equals &H5A, giving up after 10
                    ' seconds; for example &H5A000000 >> 24 = &H5A ends the wait at once.
                    Dim started As DateTime = DateTime.Now
                    Do
                        Call NI_DHA_ReadReg(STATUSb, &HFFFE0006&, CurrentHANDLE, 0)
                        REBOOTCOMPLETED = If(STATUSb >> 24 = &H5A&, 1, 0)
                    Loop Until REBOOTCOMPLETED = 1 Or (DateTime.Now - started).TotalSeconds > 10
                    ' On timeout the handler stops before any unlock or erase is sent.
                    If REBOOTCOMPLETED = 0 Then MsgBox("NOT in bootloader mode!") : Exit Sub
                    Timer1.Enabled = False
                    ' A further one-second pause follows the ready indication and comes before the
                    ' unlock key is written.
                    Threading.Thread.Sleep(1000)
                    Call PROGRAMBITSTREAM(TextBox1.Text, 0, "bb")
                End If
            ElseIf fileExtension = ".boot" Then
                If MsgBox("You are attemptin to reprogram the bootloader. This is an high risk operation. If it fail, you will not have any chance to reprogram the board. Are you sure?", vbCritical + vbYesNo, "Bootloader reprogramming") = vbYes Then
                    indicator.Text = "FPGA is rebooting in bootloader mode"
                    If BLmode = False Then
                        Call Reboot(1, CurrentHANDLE)
                    End If
                    Dim started As DateTime = DateTime.Now
                    Do
                        Call NI_DHA_ReadReg(STATUSb, &HFFFE0006&, CurrentHANDLE, 0)
                        REBOOTCOMPLETED = If(STATUSb >> 24 = &H5A&, 1, 0)
                    Loop Until REBOOTCOMPLETED = 1 Or (DateTime.Now - started).TotalSeconds > 10
                    If REBOOTCOMPLETED = 0 Then MsgBox("NOT in bootloader mode!") : Exit Sub
                    Timer1.Enabled = False
                    Threading.Thread.Sleep(1000)
                    Call PROGRAMBITSTREAM(TextBox1.Text, &H10000, "bb")
                End If
            Else
                indicator.Text = "FPGA is rebooting in bootloader mode"
                If BLmode = False Then
                    Call Reboot(1, CurrentHANDLE)
                End If
                Dim started As DateTime = DateTime.Now
                Do
                    Call NI_DHA_ReadReg(STATUSb, &HFFFE0006&, CurrentHANDLE, 0)
                    REBOOTCOMPLETED = If(STATUSb >> 24 = &H5A&, 1, 0)
                Loop Until REBOOTCOMPLETED = 1 Or (DateTime.Now - started).TotalSeconds > 10
                If REBOOTCOMPLETED = 0 Then MsgBox("NOT in bootloader mode!") : Exit Sub
                Threading.Thread.Sleep(1000)
                ' Same reboot-and-wait sequence as the two guarded branches, but with no
                ' confirmation prompt and no second Timer1 stop.
                Call PROGRAMBITSTREAM(TextBox1.Text, &H400000, "13")
            End If
        Else
            MsgBox("Invalid programming file.", MsgBoxStyle.Critical)
        End If
    End Sub


#Region "Flash control routines"
    ''' <summary>
    ''' Sends the low three address bytes, least significant first, through a selector at
    ''' &amp;HFA000001, a data register at &amp;HFA000002 and a 3-then-0 strobe on &amp;HFA000000;
    ''' selectors 2, 3 and 4 take bytes 0, 1 and 2.
    ''' </summary>
    Public Sub FLASH_setaddress(ByVal address As UInt32)
        ' For address &H012345 the bytes are A0 = &H45, A1 = &H23 and A2 = &H01; bits above 23 are
        ' dropped.
        Dim A0 As Long = address And &HFF
        Dim A1 As Long = (address >> 8) And &HFF
        Dim A2 As ULong = (address >> 16) And &HFF
        Call NI_DHA_WriteReg(2, &HFA000001&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(A0, &HFA000002&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(3, &HFA000000&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(0, &HFA000000&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(3, &HFA000001&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(A1, &HFA000002&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(3, &HFA000000&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(0, &HFA000000&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(4, &HFA000001&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(A2, &HFA000002&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(3, &HFA000000&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(0, &HFA000000&, CurrentHANDLE, 0)
    End Sub
    ''' <summary>
    ''' Loads the address, issues command value 3 through selector 1 with a strobe, sets
    ''' &amp;HFA000000 to 1 and clears the selector, then reads the data byte back from
    ''' &amp;HFA000000.
    ''' </summary>
    Public Function FLASH_readbyte(ByVal address As UInt32)
        Dim RSTATUS As Integer
        Call FLASH_setaddress(address)
        Call NI_DHA_WriteReg(1, &HFA000001&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(3, &HFA000002&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(3, &HFA000000&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(0, &HFA000000&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(1, &HFA000000&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(0, &HFA000001&, CurrentHANDLE, 0)

        Call NI_DHA_ReadReg(RSTATUS, &HFA000000&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(0, &HFA000000&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(1, &HFA000001&, CurrentHANDLE, 0)
        ' Writes &HFF through selector 1 with a strobe, the same closing step used by
        ' FLASH_writebyte and FLASH_sectorerase.
        Call NI_DHA_WriteReg(&HFF, &HFA000002&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(3, &HFA000000&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(0, &HFA000000&, CurrentHANDLE, 0)
        Return RSTATUS
    End Function

    ''' <summary>
    ''' Issues command value 5 and reads the result from &amp;HFA000000 while that register is held
    ''' at 1, then clears it; no address is sent first.
    ''' </summary>
    Public Function FLASH_readstatus()
        Dim RSTATUS As Integer
        Call NI_DHA_WriteReg(1, &HFA000001&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(5, &HFA000002&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(3, &HFA000000&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(0, &HFA000000&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(0, &HFA000001&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(1, &HFA000000&, CurrentHANDLE, 0)
        Call NI_DHA_ReadReg(RSTATUS, &HFA000000&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(0, &HFA000000&, CurrentHANDLE, 0)
        Return RSTATUS
    End Function
    ''' <summary>
    ''' Command values 6 here and 4 in FLASH_disablewrite use the same selector-1, strobe pattern as
    ''' the other routines.
    ''' </summary>
    Public Sub FLASH_enablewrite()
        Call NI_DHA_WriteReg(1, &HFA000001&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(6, &HFA000002&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(3, &HFA000000&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(0, &HFA000000&, CurrentHANDLE, 0)
    End Sub
    Public Sub FLASH_disablewrite()
        Call NI_DHA_WriteReg(1, &HFA000001&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(4, &HFA000002&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(3, &HFA000000&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(0, &HFA000000&, CurrentHANDLE, 0)
    End Sub
    ''' <summary>
    ''' Three strobed transfers: the data byte through selector 0, command value 2 through selector
    ''' 1, then the closing &amp;HFF, all after the address has been loaded.
    ''' </summary>
    Public Sub FLASH_writebyte(ByVal address As UInt32, ByVal dato As UInt32)
        Call FLASH_setaddress(address)
        Call NI_DHA_WriteReg(0, &HFA000001&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(dato, &HFA000002&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(3, &HFA000000&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(0, &HFA000000&, CurrentHANDLE, 0)

        Call NI_DHA_WriteReg(1, &HFA000001&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(2, &HFA000002&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(3, &HFA000000&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(0, &HFA000000&, CurrentHANDLE, 0)

        Call NI_DHA_WriteReg(1, &HFA000001&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(&HFF, &HFA000002&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(3, &HFA000000&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(0, &HFA000000&, CurrentHANDLE, 0)
    End Sub
    ''' <summary>
    ''' Loads the address and issues command value &amp;HD8, followed by the closing &amp;HFF write.
    ''' </summary>
    Public Sub FLASH_sectorerase(ByVal address As UInt32)
        Call FLASH_setaddress(address)
        Call NI_DHA_WriteReg(1, &HFA000001&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(&HD8, &HFA000002&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(3, &HFA000000&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(0, &HFA000000&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(1, &HFA000001&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(&HFF, &HFA000002&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(3, &HFA000000&, CurrentHANDLE, 0)
        Call NI_DHA_WriteReg(0, &HFA000000&, CurrentHANDLE, 0)
    End Sub
    ''' <summary>
    ''' Returns 0 once bits 8 and up of the status word read after writing 2 to the controller are
    ''' all zero, or -1 once the elapsed time's seconds component passes 10.
    ''' </summary>
    Private Function WaitFree(ByVal FLASHCONTROLLERBA As UInt32)
        Dim STATUS As UInt32
        Dim started As DateTime = DateTime.Now
        Do
            Dim durata As TimeSpan = DateTime.Now - started
            If durata.Seconds > 10 Then
                Return -1
            End If
            ' Every poll rewrites the command before reading, so each read reflects a fresh status
            ' request.
            Call NI_DHA_WriteReg(2, FLASHCONTROLLERBA, CurrentHANDLE, 0) 'READ status register
            Call NI_DHA_ReadReg(STATUS, &H0, CurrentHANDLE, 0) 'READ status register
        Loop While (STATUS >> 8) <> 0
        Return 0
    End Function
    ''' <summary>
    ''' Returns -1 when the identification word at base + &amp;HFF does not match the expected
    ''' constant, -2 when bit 0 of the base register is clear, and 0 when both checks pass.
    ''' </summary>
    Private Function CheckUnlock(ByVal FLASHCONTROLLERBA As UInt32)
        Dim STATUS As UInt32
        Call NI_DHA_ReadReg(STATUS, FLASHCONTROLLERBA + &HFF, CurrentHANDLE, 0) 'READ Unique ID
        If STATUS <> &HABBA1983& Then Return -1 'NO BOOTLOADER

        Call NI_DHA_ReadReg(STATUS, FLASHCONTROLLERBA + 0, CurrentHANDLE, 0) 'CHECK THAT THE BOOTLOADER IS NOT LOCKED
        If (STATUS And 1) = 0 Then Return -2 'bootloader is locked

        Return 0 'BOOTLOADER IS ALIVE AND UNLOCKED
    End Function

    ''' <summary>
    ''' Decrypts the whole file into memory, then fills BITSTREAM from the byte offset given;
    ''' returns 1 on success or -1 after showing a message on any exception.
    ''' </summary>
    Private Function LOADBITSTREAMFROMFILE(ByVal FILENAME As String, ByVal offset As Integer, ByVal devid As String)
        Dim i As Double
        Dim fs As FileStream = Nothing
        Try

            ' RijndaelManaged defaults to a 128-bit block with CBC mode and PKCS7 padding, so a
            ' wrong key or damaged file usually fails at the final block and lands in the Catch.
            Dim theAES As New System.Security.Cryptography.RijndaelManaged
            theAES.IV = New Byte() {&H2, &H17, &H23, &H53, &H7, &H23, &H1C, &H22, &H5E, &H19, &H2D, &H2, &H49, &H1A, &H1B, &H4E}

            ' CHIAVE DI FLASHING 16 BYTE
            Dim passw(15) As Byte
            ' The key is a fixed prefix followed by the device id, copied into a 16-byte array; if
            ' the UTF-8 bytes exceed 16, CopyTo throws and the load fails.
            System.Text.Encoding.UTF8.GetBytes("abcdertyhgfd" & devid).CopyTo(passw, 0)

            fs = System.IO.File.Open(FILENAME, FileMode.Open)
            Dim etp As New System.Security.Cryptography.CryptoStream(fs, theAES.CreateDecryptor(passw, theAES.IV), CryptoStreamMode.Read)

            Dim etpmp As New System.IO.MemoryStream()
            ' CopyTo leaves the memory stream at its end, which is why the reader seeks back to
            ' the offset before reading.
            etp.CopyTo(etpmp)

            Using br As BinaryReader = New BinaryReader(etpmp)
                'br.BaseStream.Length  STREAM LENGTH: numero in BYTE nel file binario. 
                ReDim BITSTREAM(CInt(br.BaseStream.Length))
                br.BaseStream.Seek(offset, SeekOrigin.Begin)
                BITSTREAM_length = 0
                ' Reads (length - offset) / 4 words; for 1002 decrypted bytes at offset 0 the
                ' bound is 249.5, so words 0 to 249 are read and the last 2 bytes are ignored.
                For i = 0 To (br.BaseStream.Length - offset) / 4 - 1
                    BITSTREAM(i) = br.ReadUInt32()
                    BITSTREAM_length += 1
                Next
            End Using
            etpmp.Flush()
            etpmp.Close()
            etp.Close()
            Return 1
        Catch ex As Exception
            ' Only the file stream is closed here; the user sees "Invalid signature" for
            ' decryption, I/O and key-size failures alike.
            If fs IsNot Nothing Then fs.Close()
            MsgBox("Invalid signature", MsgBoxStyle.Critical)
            Return -1
        End Try
    End Function


    ''' <summary>
    ''' Unlocks the controller, checks the bootloader, loads and decrypts the file, erases 64 KiB
    ''' blocks upward from FLASHADDRESS, programs 256-byte pages, then starts reconfiguration from
    ''' FLASHADDRESS and restarts the application.
    ''' </summary>
    Private Sub PROGRAMBITSTREAM(ByVal FILENAME As String, ByVal FLASHADDRESS As UInt32, ByVal devid As String)
        Dim read_back(256) As UInt32
        Dim data_check(256) As UInt32
        Dim st_address As Integer
        Dim i As Int32
        Dim control_back As Integer = 0
        Dim error_check As Integer = 0

        ' Rendiamo accessibile il controller flash

        Call NI_DHA_WriteReg(&HABBA5511&, &HFFFE0005&, CurrentHANDLE, 0)   'INVIO CHIAVE DI UNLOKING
        ' CheckUnlock runs twice, and each call rereads both registers after the unlock key write.
        If CheckUnlock(FLASHCONTROLLERBA) = -1 Then
            MsgBox("NOT in bootloader mode!")
            Exit Sub
        End If
        If CheckUnlock(FLASHCONTROLLERBA) = -2 Then
            MsgBox("Bootloader is locked!")
            Exit Sub
        End If
        ' The file is decrypted only after the bootloader checks pass, so a bad file leaves the
        ' flash untouched.
        If LOADBITSTREAMFROMFILE(FILENAME, 0, devid) = -1 Then Exit Sub

        call NI_DHA_WriteReg(1, FLASHCONTROLLERBA, CurrentHANDLE, 0)
        call NI_DHA_WriteReg(2, FLASHCONTROLLERBA, CurrentHANDLE, 0)

        ' -------------------------------------------------------------------
        '           ERASING THE FLASH MEMORY
        ' -------------------------------------------------------------------
        Dim BITSTREAM_length_MAX_BLOCKS As Double = Math.Ceiling((BITSTREAM_length * 4) / &H10000)
        ProgressBar1.Maximum = 100
        ' The block count is the byte size rounded up to 64 KiB: 40000 words = 160000 bytes gives
        ' 160000 / 65536 = 2.44, so 3 blocks are erased at offsets 0, &H10000 and &H20000.
        For i = 0 To BITSTREAM_length_MAX_BLOCKS - 1
            indicator.Text = "Erasing flash: " & i & "/" & (BITSTREAM_length_MAX_BLOCKS - 1)
            Application.DoEvents()
            ' The block address goes to &HFFFE0001, then 1 followed by 3 on the controller starts
            ' the erase, and WaitFree must succeed before the next block.
            Call NI_DHA_WriteReg(FLASHADDRESS + (i * 256 * 256), &HFFFE0001&, CurrentHANDLE, 0) ' SET FLASH ADDRESS
            Call NI_DHA_WriteReg(1, FLASHCONTROLLERBA, CurrentHANDLE, 0) 'send erase signal
            Call NI_DHA_WriteReg(3, FLASHCONTROLLERBA, CurrentHANDLE, 0)
            'call worker to check if flash is free
            If WaitFree(FLASHCONTROLLERBA) = -1 Then error_check = 1 : GoTo timeout
        Next


        ' -------------------------------------------------------------------
        '           PROGRAMMAZIONE DELLA MEMORIA FLASH
        ' -------------------------------------------------------------------
        For i = BITSTREAM_length_MAX_BLOCKS - 1 To 0 Step -1
            indicator.Text = "Programming page: " & i & "/" & (BITSTREAM_length_MAX_BLOCKS - 1)
            Application.DoEvents()
            ' Blocks are programmed from the highest down to block 0, while pages inside each
            ' block go upward.
            Call NI_DHA_WriteReg(FLASHADDRESS + (i * 256 * 256), &HFFFE0001&, CurrentHANDLE, 0) ' SET FLASH ADDRESS
            If WaitFree(FLASHCONTROLLERBA) = -1 Then error_check = 1 : Exit For    'WAIT UNTIL FLASH READY

            ' Each block holds 256 pages of 64 words (256 bytes), so block i starts at word i *
            ' 16384 of BITSTREAM.
            st_address = i * 256 * 64
            For j = 0 To &HFF
                ' With 3 blocks the bar starts at 0 on block 2, page 0 and reaches (2 * 255 + 255)
                ' / (4 * 255) * 100 = 75 on block 0, page 255.
                ProgressBar1.Value = (((BITSTREAM_length_MAX_BLOCKS - 1 - i) * &HFF + j) / ((BITSTREAM_length_MAX_BLOCKS + 1) * &HFF)) * 100
                Application.DoEvents()
                control_back = 0
                For k = 0 To &H3F
                    read_back(control_back) = BITSTREAM(st_address + k)
                    control_back += 1
                Next
                st_address += 64

                ' Page j of block i sits at FLASHADDRESS + i * &H10000 + j * 256; for .boot, block
                ' 1, page 2 is &H20200.
                Call NI_DHA_WriteReg(FLASHADDRESS + (i * 256 * 256) + (j * 256), &HFFFE0001&, CurrentHANDLE, 0) ' SET FLASH ADDRESS

                ' &HFF goes to &HFFFE0002 before the 64 words are placed in the window at
                ' &HFFFE0200 + k.
                call NI_DHA_WriteReg(&HFF, &HFFFE0002&, CurrentHANDLE, 0) 'write into flash buffer
                For k = 0 To &H3F
                    Call NI_DHA_WriteReg(read_back(k), &HFFFE0200& + k, CurrentHANDLE, 0)
                Next

                ' Writing 1 then 4 to the controller commits the buffered page; after a 5 ms pause
                ' WaitFree must return 0 before the next page is set up.
                call NI_DHA_WriteReg(1, FLASHCONTROLLERBA, CurrentHANDLE, 0) 'send commit operation
                call NI_DHA_WriteReg(4, FLASHCONTROLLERBA, CurrentHANDLE, 0)
                Call Threading.Thread.Sleep(5)
                If WaitFree(FLASHCONTROLLERBA) = -1 Then error_check = 1 : GoTo timeout 'WAIT UNTIL FLASH READY
            Next
        Next

' Reached after the last page or from any WaitFree timeout; error_check tells the two apart.
timeout:
        ' ReadBack Testing

        If error_check > 0 Then
            MsgBox("Critical programming error. Readback failed!" & ControlChars.CrLf & "Retry programming WITHOUT rebooting the device", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' --------------------------------------------------------------------------

        ' FORZA UN RICONFIGURAMENTO DELLA FPGA A PARTIRE DLLA FLASH
        Call NI_DHA_WriteReg(FLASHADDRESS, &HFFFE0004&, CurrentHANDLE, 0)                    ' Indirizzo di partenza per la boot firmware
        ' FLASHADDRESS written to &HFFFE0004 gives the start address, and 1 on &HFFFE0003 starts
        ' reconfiguration from flash.
        Call NI_DHA_WriteReg(1, &HFFFE0003&, CurrentHANDLE, 0)                               ' RICONFIGURAZIONE DA FLASH
        indicator.Text = "FPGA is updated"

        MsgBox("Firmware updated. Reload the application", MsgBoxStyle.Information)
        ' The application restarts after the message is closed, so the Load handler runs again and
        ' rereads the mode and revisions.
        Application.Restart()
    End Sub
#End Region

    ''' <summary>
    ''' Only .bin files are listed, and the chosen path goes to TextBox1, which Button1_Click checks
    ''' for existence and routes by extension.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        OpenFileDialog1.Filter = "Bitstreams (*.bin)|*.bin"
        OpenFileDialog1.InitialDirectory = (Environment.GetFolderPath(Environment.SpecialFolder.Personal))
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            TextBox1.Text = OpenFileDialog1.FileName
        End If
    End Sub
End Class
