Imports System.Runtime.InteropServices

''' <summary>
''' The DT4800 driver (uDDE.dll) and the state the program keeps for the connected unit.
''' </summary>
Public Module uDDEAPI
    ''' <summary>
    ''' -1 marks no open device.
    ''' </summary>
    Public CurrentHANDLE As Integer = -1
    Public CurrentSERIAL As String = ""
    Public SpectrumUpdated As Boolean
    ''' <summary>
    ''' Output channels of 0 V and 2 V, read from calibration words 16 and 17.
    ''' </summary>
    Public cnvPoint0V As Integer = 0
    ''' <summary>
    ''' Until the calibration words are read, 24000 channels span 2 V.
    ''' </summary>
    Public cnvPoint2V As Integer = 24000
    ''' <summary>
    ''' Two points of the energy calibration: bin 0 is 0 keV and bin 16383 is 16383 keV until set.
    ''' </summary>
    Public kev_bin1 As Double = 0
    Public kev_e1 As Double = 0
    Public kev_bin2 As Double = 16383
    Public kev_e2 As Double = 16383

    ''' <summary>
    ''' Every driver call declared here returns this: 0 for success, 1 for failure.
    ''' </summary>
    Public Enum ErrorCode
        NI_OK = 0
        NI_ERROR = 1
    End Enum

    ''' <summary>
    ''' Stored in the editor grid as its name, and Send_Click compares that text with Gaussian's
    ''' name.
    ''' </summary>
    Public Enum EnlargeTypeEnum
        Disabled = 0
        Gaussian = 1
    End Enum

    ''' <summary>
    ''' Written and read back by name in the settings file; plot draws nothing for Invalid.
    ''' </summary>
    Public Enum SpectraTypeEnum
        Invalid = 0
        File = 1
        Editor = 2
    End Enum

    ''' <summary>
    ''' Copying the structure copies the reference to the counts array, not its elements.
    ''' </summary>
    Public Structure SpectraElement
        Public Type As SpectraTypeEnum
        ''' <summary>
        ''' The counts of the 16384 channels.
        ''' </summary>
        Public counts() As UInteger
    End Structure

    ''' <summary>
    ''' Holds the values of one USBITEMTemp record, with the serial number and description as
    ''' strings.
    ''' </summary>
    Public Structure USBITEM
        Public id As UInteger
        Public SN As String
        Public DESC As String
    End Structure

    ''' <summary>
    ''' One record of NI_USBEnumerate's buffer, laid out as the driver writes it.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure USBITEMTemp
        ''' <summary>
        ''' A record is 4 + 16 + 64 = 84 bytes with no padding, so the buffer needs count × 84
        ''' bytes.
        ''' </summary>
        Public id As UInteger
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=16)> Public SN() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=64)> Public DESC() As Byte
    End Structure

    Public Declare Function NI_USBEnumerate Lib "uDDE.dll" (ByVal buffer As IntPtr, ByRef count As UInteger) As ErrorCode
    ''' <summary>
    ''' Declare without Ansi or Unicode marshals SN as an ANSI string.
    ''' </summary>
    Public Declare Function NI_AttachNewDevice Lib "uDDE.dll" (ByVal model As Integer, ByVal SN As String, ByVal a As Integer, ByVal b As Integer, ByRef handle As Integer) As ErrorCode
    Public Declare Function NI_DeleteDevice Lib "uDDE.dll" (ByVal handle As Integer) As ErrorCode
    Public Declare Function CheckRunningMode Lib "uDDE.dll" (ByRef mode As UInteger, ByVal handle As Integer) As ErrorCode
    Public Declare Function IsActivated Lib "uDDE.dll" (ByRef activated As UInteger, ByRef mode As UInteger, ByVal handle As Integer) As ErrorCode
    Public Declare Function ActiveteGetUID Lib "uDDE.dll" (ByRef uid As UInteger, ByRef uid2 As UInteger, ByVal handle As Integer) As ErrorCode
    ''' <summary>
    ''' Reads one calibration word; words 16 and 17 hold the 0 V and 2 V points. J19 shows a zero
    ''' point of -29 passed to SECWriteWord as 65507, its 16-bit two's complement.
    ''' </summary>
    Public Declare Function SECReadWord Lib "uDDE.dll" (ByVal address As Integer, ByRef value As Integer, ByVal handle As Integer, ByVal channel As Integer) As ErrorCode
    Public Declare Function SECWriteWord Lib "uDDE.dll" (ByVal address As Integer, ByVal value As Integer, ByVal handle As Integer, ByVal channel As Integer) As ErrorCode
    Public Declare Function HardwareInfo Lib "uDDE.dll" (ByRef hwrev As UInteger, ByRef fwrev As UInteger, ByRef hwoptions As UInteger, ByVal handle As Integer) As ErrorCode
    Public Declare Function Reboot Lib "uDDE.dll" (ByVal mode As Integer, ByVal handle As Integer) As ErrorCode
    Public Declare Function NI_DHA_ReadReg Lib "uDDE.dll" (ByRef value As UInteger, ByVal address As UInteger, ByVal handle As Integer, ByVal channel As Integer) As ErrorCode
    Public Declare Function NI_DHA_WriteReg Lib "uDDE.dll" (ByVal value As UInteger, ByVal address As UInteger, ByVal handle As Integer, ByVal channel As Integer) As ErrorCode
    Public Declare Function ConfigureTimebase Lib "uDDE.dll" (ByVal mode As Integer, ByVal rate As Integer, ByVal handle As Integer, ByVal channel As Integer) As ErrorCode
    Public Declare Function SetupEnergyProperties Lib "uDDE.dll" (ByVal mode As Integer, ByVal amplitude As Integer, ByVal reserved As Integer, ByVal handle As Integer, ByVal channel As Integer) As ErrorCode
    Public Declare Function ConfigureDRC Lib "uDDE.dll" (ByVal rise As Integer, ByVal tau As Integer, ByVal handle As Integer, ByVal channel As Integer) As ErrorCode
    Public Declare Function ConfigureNOISE Lib "uDDE.dll" (ByVal noise1 As Integer, ByVal noise2 As Integer, ByVal handle As Integer, ByVal channel As Integer) As ErrorCode
    Public Declare Function ConfigureGeneral Lib "uDDE.dll" (ByVal gain As Integer, ByVal offset As Integer, ByVal invert As Integer, ByVal filter As Integer, ByVal handle As Integer, ByVal channel As Integer) As ErrorCode
    Public Declare Function ConfigureDIO Lib "uDDE.dll" (ByVal trigger As Integer, ByVal length As Integer, ByVal delay As Integer, ByVal handle As Integer, ByVal channel As Integer) As ErrorCode
    Public Declare Function EnableOutput Lib "uDDE.dll" (ByVal enable As Integer, ByVal handle As Integer, ByVal channel As Integer) As ErrorCode
    ''' <summary>
    ''' The array is passed as a pointer to its elements, and its length is passed separately.
    ''' </summary>
    Public Declare Function WriteSpectrum Lib "uDDE.dll" (ByVal counts() As UInteger, ByVal length As Integer, ByVal handle As Integer, ByVal channel As Integer) As ErrorCode
    ''' <summary>
    ''' total is 64-bit; the other outputs are 32-bit.
    ''' </summary>
    Public Declare Function GetStat Lib "uDDE.dll" (ByRef icr As UInteger, ByRef ocr As UInteger, ByRef total As ULong, ByRef live As UInteger, ByVal handle As Integer, ByVal channel As Integer) As ErrorCode

    ''' <summary>
    ''' Channels, taken from the calibrated zero point, as volts: cnvPoint2V - cnvPoint0V channels make 2 V.
    ''' </summary>
    Public Function ChannelsToVoltage(ByVal channels As Double, ByVal handle As Integer, ByVal channel As Integer) As Double
        ' With the default points, 12000 channels give 1 V. Equal points make the divisor zero and
        ' the result infinite or NaN.
        Return channels * 2 / (cnvPoint2V - cnvPoint0V)
    End Function

    Public Function VoltageToChannels(ByVal volts As Double, ByVal handle As Integer, ByVal channel As Integer) As Double
        ' The inverse of ChannelsToVoltage: 1 V gives 12000 channels with the defaults and 12159.5
        ' with the points 16 and 24335 that J19 flashes.
        Return volts * (cnvPoint2V - cnvPoint0V) / 2
    End Function

    Public Function GetValueInKev(ByVal bin As Double) As Double
        ' A straight line through (kev_bin1, kev_e1) and (kev_bin2, kev_e2). The defaults make keV
        ' equal to the bin, and the J13 points (1000, 100) and (9000, 900) turn bin 5000 into 500
        ' keV. Equal bins yield an infinite or NaN result.
        Return kev_e1 + (bin - kev_bin1) * (kev_e2 - kev_e1) / (kev_bin2 - kev_bin1)
    End Function

    ''' <summary>
    ''' Only stores the points. LoadEmuSetting, which sets the same fields directly, calls
    ''' mainWindow.Rekev afterwards.
    ''' </summary>
    Public Sub CalculateKevInterpolate(ByVal bin1 As Double, ByVal e1 As Double, ByVal bin2 As Double, ByVal e2 As Double)
        kev_bin1 = bin1
        kev_e1 = e1
        kev_bin2 = bin2
        kev_e2 = e2
    End Sub

    ''' <summary>
    ''' The text of a zero-terminated byte array.
    ''' </summary>
    Public Function ByteArrayToString(ByVal bytes() As Byte) As String
        ' Without a zero byte the whole array is used. For example, {65, 66, 0, 67} gives "AB",
        ' and ASCII decoding turns bytes above 127 into '?'.
        Dim n As Integer = Array.IndexOf(bytes, CByte(0))
        If n < 0 Then n = bytes.Length
        Return System.Text.Encoding.ASCII.GetString(bytes, 0, n)
    End Function
End Module
