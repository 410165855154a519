''' <summary>
''' Reacts when the embedded browser finishes loading a page whose URL fragment begins with "#!i":
''' it reads A, Z and a flag from the fragment and passes them to radion_composer.GetElementAZ, then
''' sets RADION_DecaySelector's nome to this form's nome text plus A and focuses that form.
''' </summary>
Public Class RADION_PEEKISOTOPE

    Private Sub RADION_PEEKISOTOPE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        Dim URLc As String
        URLc = e.Url.Fragment
        'Detect Click from Isotope Search
        If URLc.StartsWith("#!i") Then
            Dim parts As String()
            ' Fragment "#!i56/26/" gives A "56", Z "26" and an empty c; fewer than three parts
            ' throws here.
            parts = URLc.Substring(3).Split("/")
            Dim Z As String
            Dim A As String
            Dim c As String
            A = parts(0)
            Z = parts(1)
            c = parts(2)
            ' c is a String, so it holds "False" when the third part is empty and "True" for any
            ' other text.
            If c = "" Then
                c = False
            Else
                c = True
            End If
            radion_composer.GetElementAZ(A, Z, c)
            RADION_DecaySelector.nome.Text = nome.Text & " " & A
            RADION_DecaySelector.Focus()
        End If
    End Sub
End Class
