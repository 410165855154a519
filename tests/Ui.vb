Imports System.Reflection
Imports System.Diagnostics
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a job on a UI thread of its own, as a user meets it: the program's default form instances
''' are made anew for each thread, message boxes are answered and file dialogs given a name.
''' </summary>
Public Module Ui
    Public Messages As New List(Of String)
    ''' <summary>The name typed into the next file dialog.</summary>
    Public FileName As String
    Public LogFile As String

    Public Sub Run(ByVal devices As String, ByVal body As Action)
        Dim failure As Exception = Nothing
        Messages.Clear()
        uDDEAPI.CalculateKevInterpolate(0, 0, 16383, 16383)
        LogFile = Path.GetTempFileName()
        Environment.SetEnvironmentVariable("UDDE_LOG", LogFile)
        Environment.SetEnvironmentVariable("UDDE_DEVICES", devices)
        Environment.SetEnvironmentVariable("UDDE_STUCK", Nothing)
        Dim t As New Thread(
            Sub()
                Dim closer As New Windows.Forms.Timer With {.Interval = 50}
                AddHandler closer.Tick, Sub() AnswerDialogs(Nothing)
                closer.Start()
                Try
                    body()
                Catch ex As Exception
                    failure = ex
                Finally
                    closer.Dispose()
                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                        f.Dispose()
                    Next
                    For handle = 0 To 15
                        uDDEAPI.NI_DeleteDevice(handle)
                    Next
                    uDDEAPI.CurrentHANDLE = -1
                End Try
            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        If failure IsNot Nothing Then Throw New TargetInvocationException(failure.Message, failure)
    End Sub

    ''' <summary>Answers the open message boxes and file dialogs; prints their texts when asked.</summary>
    Public Sub AnswerDialogs(ByVal print As IO.TextWriter)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If Not f.Modal OrElse f.Tag = "answered" Then Continue For
            Dim buttons = All(f).OfType(Of Button)().ToList()
            Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text IsNot Nothing Then
                Messages.Add(text.GetValue(f))
                If print IsNot Nothing Then print.WriteLine(text.GetValue(f))
                f.Tag = "answered"
                ' its first button: OK, or Yes to a question
                buttons(0).PerformClick()
            Else
                Dim ok As Button = buttons.Find(Function(b) b.Text = "Open" OrElse b.Text = "Save")
                If ok Is Nothing Then Continue For
                All(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = FileName
                ok.PerformClick()
            End If
        Next
    End Sub

    Private Function All(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(All(x)))
    End Function

    ''' <summary>Lets the program's timers and painting run for a while.</summary>
    Public Sub Pump(ByVal seconds As Double)
        Dim until As DateTime = DateTime.Now.AddSeconds(seconds)
        Do While DateTime.Now < until
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Types the text into the box and presses Enter.</summary>
    Public Sub Type(ByVal box As TextBox, ByVal text As String)
        box.Text = text
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New KeyPressEventArgs(ChrW(13))})
    End Sub

    ''' <summary>The calls the unit got, one a line, since the job began.</summary>
    Public Function Log() As String()
        Return File.ReadAllLines(LogFile)
    End Function

    ''' <summary>Starts the program with Form1, as a user does, and connects to the first unit.</summary>
    Public Function Connect() As mainWindow
        mireRo.My.MyProject.Forms.Form1.Show()
        mireRo.My.MyProject.Forms.Form1.Button1.PerformClick()
        Return mireRo.My.MyProject.Forms.mainWindow
    End Function

    ''' <summary>
    ''' Runs the program in a process of its own (Child), with its settings under home: it ends as
    ''' the program ends. Returns the texts of the message boxes it met.
    ''' </summary>
    Public Function RunChild(ByVal home As String, ByVal devices As String, ParamArray values() As String) As String
        Dim start As New ProcessStartInfo("mono", """" & GetType(Ui).Assembly.Location & """ " & String.Join(" ", values)) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        start.EnvironmentVariables("HOME") = home
        start.EnvironmentVariables("UDDE_DEVICES") = devices
        start.EnvironmentVariables("UDDE_LOG") = LogFile
        Using p As Process = Process.Start(start)
            Dim printed As String = p.StandardOutput.ReadToEnd()
            Assert.True(p.WaitForExit(60000))
            Assert.Equal(0, p.ExitCode)
            Return printed
        End Using
    End Function
End Module
