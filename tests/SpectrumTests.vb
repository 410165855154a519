Imports System.Drawing

Public Class SpectrumTests

    ''' <summary>
    ''' Takes the latest WriteSpectrum line and cuts off as many characters as that header has,
    ''' leaving a space before each channel:count pair, or an empty string when no pair was sent.
    ''' </summary>
    Private Shared Function Spectrum() As String
        Return Ui.Log().Last(Function(l) l.StartsWith("WriteSpectrum ")).Substring("WriteSpectrum 16384 0 0".Length)
    End Function

    ''' <summary>
    ''' FileName must be set before the click, since Ui.AnswerDialogs types it into the open dialog
    ''' that the click shows.
    ''' </summary>
    Private Shared Sub Load(ByVal w As mainWindow, ByVal name As String)
        Ui.FileName = name
        w.ASelSpect.PerformClick()
    End Sub

    <Fact>
    Public Sub J11_EachFormatBecomesTheSpectrum()
        Ui.Run("DT4800:U2100",
            Sub()
                Dim w = Ui.Connect()
                Dim name As String = Path.GetTempFileName()
                ' A semicolon list with a header row; channel 2 has no counts and is left out of
                ' what is sent.
                File.WriteAllText(name & ".csv", "Channel;Counts" & vbLf & "0;5" & vbLf & "1;7" & vbLf & "2;0" & vbLf & "3;9" & vbLf)
                Load(w, name & ".csv")
                Assert.Equal(" 0:5 1:7 3:9", Spectrum())
                ' In this format the line number is the channel, and on a line with two numbers
                ' the second one is the count, so 0.5 30 puts 30 in channel 2.
                File.WriteAllText(name & ".spectrum", "12" & vbCrLf & "0" & vbCrLf & "0.5 30" & vbCrLf)
                Load(w, name & ".spectrum")
                Assert.Equal(" 0:12 2:30", Spectrum())
                ' 16386 four-byte words written in the platform's byte order; the word at index
                ' 16384 lies past channel 16383 and is not in what is sent.
                Dim words(16385) As Integer
                words(1) = 42
                words(16383) = 7
                words(16384) = 9
                File.WriteAllBytes(name & ".dat", words.SelectMany(Function(v) BitConverter.GetBytes(v)).ToArray())
                Load(w, name & ".dat")
                Assert.Equal(" 1:42 16383:7", Spectrum())
                ' Only the first Spectrum element is read, its counts split on spaces, tabs and
                ' line breaks; the second element's 1 1 never reaches the unit.
                File.WriteAllText(name & ".xml", "<?xml version=""1.0""?><RadInstrumentData xmlns=""http://physics.nist.gov/N42/2011/N42""><RadMeasurement><Spectrum><ChannelData>" &
                                  vbLf & " 3 0" & vbTab & "8 </ChannelData></Spectrum><Spectrum><ChannelData>1 1</ChannelData></Spectrum></RadMeasurement></RadInstrumentData>")
                Load(w, name & ".xml")
                Assert.Equal(" 0:3 2:8", Spectrum())
                ' Loading a file marks the spectrum as coming from a file.
                Assert.Equal(SpectraTypeEnum.File, w.newSpectrumElement.Type)
            End Sub)
    End Sub

    <Fact>
    Public Sub J14_EditorPeaksReachTheUnit()
        Ui.Run("DT4800:V2200",
            Sub()
                Dim w = Ui.Connect()
                w.Button1.PerformClick()
                Dim editor = mireRo.My.MyProject.Forms.EmulatorP_SpectrumEditor
                Assert.True(editor.Visible)
                ' A Gaussian peak of width 10 at channel 5000 and a Disabled row at channel 100,
                ' whose cells are typed as text the way a user would enter them.
                editor.AddPeak(5000, 2000, EnlargeTypeEnum.Gaussian, 10)
                editor.DataGridView1.Rows.Add("100", "1000", "Disabled", "0")
                editor.Send.PerformClick()
                Dim sent As String() = Spectrum().Split(" "c)
                Assert.Contains("100:1000", sent)
                Assert.Contains("5000:2000", sent)
                ' the full width at half maximum is 10 channels
                Assert.Contains("4995:1000", sent)
                Assert.Contains("5005:1000", sent)
                ' Sending from the editor marks the spectrum as coming from the editor.
                Assert.Equal(SpectraTypeEnum.Editor, w.newSpectrumElement.Type)
                editor.Clear.PerformClick()
                editor.Send.PerformClick()
                ' After Clear the editor still sends a spectrum, but one with no pairs.
                Assert.Equal("", Spectrum())
            End Sub)
    End Sub

    <Fact>
    Public Sub J15_PlotDrawsTheSpectrumAndRedraws()
        Ui.Run("DT4800:W2300",
            Sub()
                Dim w = Ui.Connect()
                w.Button2.PerformClick()
                Dim plot = mireRo.My.MyProject.Forms.plot
                Assert.True(plot.Visible)
                Dim redrawn As Integer
                ' Counts each time the plot asks to be painted again, which sending the peak must
                ' cause.
                AddHandler plot.Invalidated, Sub() redrawn += 1
                w.Button1.PerformClick()
                mireRo.My.MyProject.Forms.EmulatorP_SpectrumEditor.AddPeak(8192, 100, EnlargeTypeEnum.Disabled, 0)
                mireRo.My.MyProject.Forms.EmulatorP_SpectrumEditor.Send.PerformClick()
                Assert.True(redrawn > 0)
                Using picture As New Bitmap(plot.Width, plot.Height)
                    plot.DrawToBitmap(picture, New Rectangle(Point.Empty, plot.Size))
                    ' Channels 0 to 16383 are spread across the plot's client width, so channel
                    ' 8192 falls near its middle; blue must be found in that column and must be
                    ' absent three pixels to its left.
                    Dim x As Integer = CInt(8192 * (plot.ClientSize.Width - 1) / 16383)
                    Dim column = Enumerable.Range(0, plot.Height).Select(Function(y) picture.GetPixel(x, y).ToArgb())
                    Assert.Contains(Color.Blue.ToArgb(), column)
                    Assert.DoesNotContain(Color.Blue.ToArgb(), Enumerable.Range(0, plot.Height).Select(Function(y) picture.GetPixel(x - 3, y).ToArgb()))
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub J16_DecaySelectorImportsScaledLines()
        Ui.Run("DT4800:X2400",
            Sub()
                Dim w = Ui.Connect()
                Dim selector = mireRo.My.MyProject.Forms.RADION_DecaySelector
                selector.Show()
                ' the grids as the isotope library fills them
                For Each grid In {selector.DGW1, selector.DGW2}
                    grid.Columns.Add("Energy", "Energy (KeV)")
                    grid.Columns.Add("Intensity", "I %")
                    grid.Columns.Add("IntensityC", "I (Edit)")
                Next
                ' The intensity text has spaces around it; the third column holds the editable
                ' number.
                selector.DGW1.Rows.Add(661.657, " 85.1 ", 85.1)
                selector.DGW2.Rows.Add(32.194, " 3.6 ", 3.6)
                selector.nome.Text = "Cs 137"
                selector.DGW1.ClearSelection()
                selector.DGW1.Rows(0).Selected = True
                ' the resolution reaches the rows there are, and the rows added after it
                selector.eres.Value = 300
                ' Adds the selected gamma line to the source list, tagged (G).
                selector.Button1.PerformClick()
                selector.eres.Value = 500
                ' the first click here clears the gamma grid, whose handler clears this one: a second click selects
                For Each click In {1, 2}
                    selector.DGW2.ClearSelection()
                    selector.DGW2.Rows(0).Selected = True
                Next
                selector.Activity.Value = 50
                selector.Button1.PerformClick()
                ' Each click adds the source name with (G) or (X) for the grid its lines came
                ' from.
                Assert.Equal({"Cs 137 (G)", "Cs 137 (X)"}, selector.DGW3.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("Source").Value))
                selector.emaxeq.Value = 1638.3D
                ' Setting the calibration first shows a message box, answered with its first
                ' button, after which channel 16383 reads 1638.3 keV.
                selector.Button4.PerformClick()
                Assert.StartsWith("Your Energy calibration data will be overwritten", Ui.Messages.Single())
                Assert.Equal(1638.3, GetValueInKev(16383), 6)
                Dim editor = mireRo.My.MyProject.Forms.EmulatorP_SpectrumEditor
                ' At 1638.3 keV over 16383 channels, 0.1 keV each, the 661.657 keV line lands on
                ' channel 6617 and the 32.194 keV line on 322.
                Dim peaks = editor.DataGridView1.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) String.Join(" ", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) c.Value))).ToArray()
                ' 500 eV over 1638.3 keV is 5 channels; the lines scale to 65535 for the strongest
                Assert.Equal({"6617 65535 Gaussian 5", "322 1386 Gaussian 5"}, peaks)
                ' Reopening the editor and sending puts the strongest line on the unit at full
                ' scale.
                w.Button1.PerformClick()
                editor.Send.PerformClick()
                Assert.Contains("6617:65535", Spectrum().Split(" "c))
                ' a line beyond the range: the limits found for it become the calibration
                selector.emaxeq.Value = 500
                selector.Button4.PerformClick()
                ' Index 2, since the earlier messages stay in the list for the whole job.
                Assert.StartsWith("One or more selected peak(s)", Ui.Messages(2))
                ' The check reads emaxeq after the click rather than using 500, since the click
                ' sets it from the limits it finds.
                Assert.Equal(CDbl(selector.emaxeq.Value), GetValueInKev(16383), 6)
            End Sub)
    End Sub
End Class
