Public Class RADION_PEEKISOTOPE

    Private Sub RADION_PEEKISOTOPE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        Dim URLc As String
        ' Fragment keeps its leading "#", so the prefix check covers three characters.
        URLc = e.Url.Fragment
        'Detect Click from Isotope Search
        If URLc.StartsWith("#!i") Then
            Dim xxx As String()
            ' Fragment "#!i26/56/" gives Z "26", A "56" and an empty c; fewer than three parts
            ' throws here.
            xxx = URLc.Substring(3).Split("/")
            Dim Z As String
            Dim A As String
            Dim c As String
            Z = xxx(0)
            A = xxx(1)
            c = xxx(2)
            ' c stays a String, so it ends up holding the text "True" or "False".
            If c = "" Then
                c = False
            Else
                c = True
            End If
            radion_composer.GetElementAZ(Z, A, c)
            RADION_DecaySelector.nome.Text = nome.Text & " " & Z
            RADION_DecaySelector.Focus()
        End If
    End Sub
End Class
