''' <summary>
''' Lets the user edit two calibration pairs, each a channel value and an energy, and shows each
''' channel as a voltage. Changing a channel rewrites its voltage text, and entering a voltage
''' converts it back into a channel when the user presses Enter or the box is validated. The button
''' passes both pairs to CalculateKevInterpolate, then calls mainWindow.Rekev and closes the form.
''' </summary>
Public Class KevCal
    Public Sub updateValueinVolts()
        Try
            ' The value is rounded to three places and then doubled, so 0.1234 shows as "0.246 V".
            volt1.Text = Math.Round(ChannelsToVoltage(Convert.ToInt32(lsb1.Value), CurrentHANDLE, 0), 3) * 2 & " V"
            volt2.Text = Math.Round(ChannelsToVoltage(Convert.ToInt32(lsb2.Value), CurrentHANDLE, 0), 3) * 2 & " V"
        Catch ex As Exception

        End Try

    End Sub
    Private Sub KevCal_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        energy1.Value = kev_e1
        energy2.Value = kev_e2
        ' Setting the channel values fires ValueChanged, which fills in both voltage boxes.
        lsb1.Value = kev_bin1
        lsb2.Value = kev_bin2
    End Sub

    Private Sub lsb1_ValueChanged(sender As Object, e As EventArgs) Handles lsb1.ValueChanged
        updateValueinVolts()

    End Sub

    Private Sub lsb2_ValueChanged(sender As Object, e As EventArgs) Handles lsb2.ValueChanged
        updateValueinVolts()
    End Sub

    Private Sub volt1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles volt1.KeyPress
        If (e.KeyChar = ChrW(Keys.Return)) Then
            ' Enter applies the voltage without leaving the box, and then selects its text.
            volt1_Validated(sender, e)
            sender.SelectAll()
        End If
    End Sub


    Private Sub volt1_Validated(sender As Object, e As EventArgs) Handles volt1.Validated
        Dim newvolt As Double
        ' The pattern strips everything except digits, dots and carets, so "1.5 V" parses as 1.5.
        If (Double.TryParse(System.Text.RegularExpressions.Regex.Replace(volt1.Text, "[^0-9^.]", ""), newvolt)) Then
            Try
                ' Halving undoes the doubling used for display, and any error from the conversion
                ' or assignment is dropped.
                lsb1.Value = VoltageToChannels(newvolt / 2, CurrentHANDLE, 0)
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub volt2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles volt2.KeyPress
        If (e.KeyChar = ChrW(Keys.Return)) Then
            volt2_Validated(sender, e)
            sender.SelectAll()
        End If
    End Sub

    Private Sub volt2_Validated(sender As Object, e As EventArgs) Handles volt2.Validated
        Dim newvolt As Double
        If (Double.TryParse(System.Text.RegularExpressions.Regex.Replace(volt2.Text, "[^0-9^.]", ""), newvolt)) Then
            Try
                lsb2.Value = VoltageToChannels(newvolt / 2, CurrentHANDLE, 0)
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        CalculateKevInterpolate(lsb1.Value, energy1.Value, lsb2.Value, energy2.Value)
        mainWindow.Rekev()
        Close()
    End Sub

    Private Sub volt1_TextChanged(sender As Object, e As EventArgs) Handles volt1.TextChanged

    End Sub
End Class
