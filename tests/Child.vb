''' <summary>
''' The program started as mireRo.exe starts it, for the tests that see it end: it connects to the
''' first unit, sets mainWindow's boxes from the arguments (Name=Value), then closes the emulator
''' window. Message boxes are answered and their texts printed.
''' </summary>
Module Child
    Sub Main(ByVal args() As String)
        Dim timer As New Windows.Forms.Timer With {.Interval = 100}
        Dim connected As Boolean
        AddHandler timer.Tick,
            Sub()
                Ui.AnswerDialogs(Console.Out)
                For Each f As Form1 In Application.OpenForms.OfType(Of Form1)().Where(Function(x) x.Visible AndAlso Not connected).ToArray()
                    connected = True
                    f.Button1.PerformClick()
                Next
                For Each w As mainWindow In Application.OpenForms.OfType(Of mainWindow)().ToArray()
                    For Each a As String In args
                        CType(w.Controls.Find(a.Split("="c)(0), True)(0), NumericUpDown).Value = CDec(a.Split("="c)(1))
                    Next
                    w.Close()
                Next
            End Sub
        timer.Start()
        mireRo.My.MyApplication.Main(New String() {})
    End Sub
End Module
