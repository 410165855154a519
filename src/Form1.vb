Imports System.Net
Imports System.Runtime.InteropServices

Public Class Form1
    Private devices(20) As USBITEM 'Array for store the descriptions of devices
    Private nD As Integer 'stores the number of devices connected
    Private Shared page As String = "" 'Stores the status of page requested

    'This subroutine is called when we request to connect to a DDE
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim mode As UInt32
        Dim mode2 As UInt32
        Dim activated As Boolean = False
        Dim temps As UInt32
        Dim tempi As UInt32
        Dim uids As UInt32

        If ComboBox1.SelectedIndex < 0 Then
            Exit Sub
        End If

        'We must be sure that we can just connect to one DDE because the values stores on DLL is only for this DDE
        NI_AttachNewDevice(0, devices(ComboBox1.SelectedIndex).SN, 0, 0, CurrentHANDLE)
        NI_DeleteDevice(CurrentHANDLE)
        'Lets open the connection  
        NI_AttachNewDevice(0, devices(ComboBox1.SelectedIndex).SN, 0, 0, CurrentHANDLE)

        CheckRunningMode(mode, CurrentHANDLE)

        CurrentSERIAL = devices(ComboBox1.SelectedIndex).SN

        If mode = 0 Then
            'Show the main window
            mainWindow.Show()
            mainWindow.Timer1.Enabled = True
            Me.Hide()

            'Check whether the DDE is activated
            temps = activated
            IsActivated(temps, mode2, CurrentHANDLE)
            activated = temps


            If activated = False Then
                'Respect the license agreement. Show notices
                activatelic.Show()
                ActiveteGetUID(uids, tempi, CurrentHANDLE)
                ' Six hex digits of tempi followed by eight of uids. For example, tempi = &H1A and
                ' uids = &H2B give "00001A0000002B".
                activatelic.TextBox1.Text = tempi.ToString("X").PadLeft(6, "0"c) & uids.ToString("X").PadLeft(8, "0"c)
                activatelic.TextBox2.Text = CurrentSERIAL
            End If
        ElseIf mode = 1 Then
            MsgBox("The DDE is in bootloader mode. The firmware upgrade utility will be now open", MsgBoxStyle.Information)
            firmupgrade.Show()
        Else
            ' Any mode other than 0 or 1 is treated as a failed connection.
            MsgBox("Unable to open connection with DDE", MsgBoxStyle.Exclamation)
        End If
    End Sub

    'This must be executed when the software was loaded
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim bytes As Integer = System.Runtime.InteropServices.Marshal.SizeOf(GetType(USBITEMTemp))
        ' The buffer has room for 21 items, matching devices(20), which holds indexes 0 to 20.
        Dim buffer As IntPtr = System.Runtime.InteropServices.Marshal.AllocHGlobal(bytes * 21)
        Dim ndevices As UInt32
        Dim tempitem As USBITEMTemp
        Dim dev As String

        Dim hand As Int64
        'Call the devices connected
        NI_USBEnumerate(buffer, ndevices)

        If ndevices <= 0 Then
            MsgBox("No devices detected. Please connect it before start the software.", MsgBoxStyle.Critical)
            End
        End If

        nD = 0
        ComboBox1.Items.Clear()

        For hand = 0 To ndevices - 1
            'We must copy the item from buffer to one USBITEM
            tempitem = Marshal.PtrToStructure(buffer + bytes * (hand), GetType(USBITEMTemp))

            'Just continue if the device is a DT4800
            dev = ByteArrayToString(tempitem.DESC)
            ' The match is exact, so other models are skipped. Combo index and devices index stay
            ' equal because both are filled together, which Button1_Click relies on.
            If dev = "DT4800" Then
                devices(nD).id = tempitem.id
                devices(nD).SN = ByteArrayToString(tempitem.SN)
                devices(nD).DESC = dev

                ComboBox1.Items.Add(devices(nD).DESC & " (" & devices(nD).SN & ")")

                nD = nD + 1
            End If
        Next
        Marshal.FreeHGlobal(buffer)

        Try
            ' This throws when no DT4800 was listed. The selection then stays at -1, and
            ' Button1_Click exits early.
            ComboBox1.SelectedIndex = 0
        Catch ex As Exception

        End Try
        'Checking of updates
        Dim wClient As New WebClient
        AddHandler wClient.DownloadStringCompleted, New System.Net.DownloadStringCompletedEventHandler(AddressOf AlertStringDownloaded)
        ' Without a proxy, the request goes directly to the server and ignores the system proxy
        ' settings.
        wClient.Proxy = Nothing
        Dim address As New Uri("http://updates.example/download/dt58xxx.sver")
        wClient.DownloadStringAsync(address)
        Timer1.Enabled = True
    End Sub

    'Check the update page result
    Public Shared Sub AlertStringDownloaded(ByVal sender As Object, ByVal e As System.Net.DownloadStringCompletedEventArgs)
        If e.Cancelled = False AndAlso e.Error Is Nothing Then
            ' Only line feeds are removed. The rest of the text must match ProductVersion exactly.
            page = e.Result.Replace(vbLf, "")
        Else
            page = "error"
        End If
    End Sub

    'The update checking is asyncronous. This timer shows the result of the update check
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' An empty page means the download has not finished. "error" is ignored, so the label is
        ' left as it was.
        If page <> "" And page <> "error" Then
            update_l.Visible = True
            ' This is a text inequality, not a version ordering, so any differing text counts as
            ' outdated.
            If page <> Application.ProductVersion.ToString() Then
                update_l.Text = "The software on this computer (" & Application.ProductVersion.ToString() & ") is outdated. "
                update_l.BackColor = Color.Red
                Button5.Visible = True
                Timer1.Enabled = False
            Else
                update_l.Text = "There is no updates for this software."
                update_l.BackColor = Color.Green
                Button5.Visible = False
                Timer1.Enabled = False
            End If
        End If
    End Sub

    'Open the browser link for download the software update
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Process.Start("http://updates.example/downlaod.php?version=last&product=software&pid=DT58xxx")
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        about_win.Show()
    End Sub
End Class
