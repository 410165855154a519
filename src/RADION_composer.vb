' Looks up nuclide data in a Jet OLE DB database and shows it on this form and on the
' RADION_PEEKISOTOPE and RADION_DecaySelector forms reached through mireRo. On load, a
' periodic-table HTML page is rewritten so its "#!" links point back into itself, and WebBrowser1
' shows it. Clicking such a link is caught in the Navigating handler, which parses the fragment
' and calls GetElementsIso to write an HTML table of the element's nuclides. GetElementAZ picks
' one nuclide and fills the DecaySelector grids through GetGammaRays and GetXRays, and GetXRays
' calls GetXRaysEnergy once per row. The connection string is the only shared state, and each
' query opens and closes its own connection.
Imports System.Data.OleDb
Imports System.Text.RegularExpressions

Public Class radion_composer
    ''' <summary>
    ''' The database sits in the user's roaming application-data folder under RENVOLOR, and every
    ''' query method builds its own connection from this string.
    ''' </summary>
    Private MDBConnString_ As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) + "\RENVOLOR\isodb.mdb;User Id=admin;Password=;"

    Public Sub ListElements()
        Dim tableName As String = "parents"
        ' GROUP BY on the only selected column returns each symbol once, however many nuclides
        ' share it.
        Dim query As String = "SELECT Symb FROM " + tableName + " GROUP BY Symb"
        Dim ds As New DataSet
        Dim cnt As OleDbConnection = New OleDbConnection(MDBConnString_)
        Try
            cnt.Open()
            Dim cmd As OleDbCommand = New OleDbCommand(query, cnt)
            Dim adapter As OleDbDataAdapter = New OleDbDataAdapter(cmd)
            adapter.Fill(ds, tableName)
            cnt.Close()
            Dim table As DataTable = ds.Tables(tableName)
            For Each row As DataRow In table.Rows
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub GetElementsIso(ByVal Z As String)
        ' The stylesheet is loaded from the pt folder under the program's startup path, not from
        ' the application-data folder that holds the database.
        Dim mass_html As String = "<html><link rel='stylesheet' type='text/css' media='all' href='" + Application.StartupPath + "\pt\table.css'><body><table  class='bordered'>"
        mass_html += "<tr><th>Nuclide</th><th>Z</th><th>N</th><th>Half life</th><th>Abundance %</th>"

        Dim tableName As String = "parents"
        Dim query As String = "SELECT * FROM " + tableName + " WHERE Z=?"
        Dim ds As New DataSet
        Dim cnt As OleDbConnection = New OleDbConnection(MDBConnString_)

        Try
            cnt.Open()
            Dim cmd As OleDbCommand = New OleDbCommand(query, cnt)
            ' OLE DB binds "?" placeholders by position, so the parameter name passed here is not
            ' used.
            cmd.Parameters.AddWithValue("?", Z)
            Dim adapter As OleDbDataAdapter = New OleDbDataAdapter(cmd)
            adapter.Fill(ds, tableName)
            cnt.Close()

            Dim table As DataTable = ds.Tables(tableName)
            For Each row As DataRow In table.Rows
                Dim id As String = ""
                ' A null El gives an empty suffix, the same as zero; any nonzero El marks a
                ' metastable state with "m".
                If Not IsDBNull(row("El")) Then
                    If row("El") = 0 Then
                        id = ""
                    Else
                        id = "m"
                    End If
                End If
                ' The link fragment has the form "#!iA/Z/suffix" and N is computed as A minus Z,
                ' so A=60, Z=27, El=1 gives the link "#!i60/27/m", the label "60m" plus the
                ' symbol, and N=33.
                mass_html = mass_html & "<tr><td><a href='#!i" & row("A") & "/" & row("Z") & "/" & id & "'><SUP>" & row("A") & id & "</SUP>" & row("Symb") & "</td><td>" & row("Z") & "</td><td>" & (row("A") - row("Z")) & "</td><td>" & row("TStr") & "</td><td>" & row("AbundStr") & "</td>" & "</tr>"
            Next


            mass_html += "</table></body></html>"
            'try to update html code
            mireRo.RADION_PEEKISOTOPE.WebBrowser1.Navigate("about:blank")
            mireRo.RADION_PEEKISOTOPE.WebBrowser1.Document.OpenNew(False)
            mireRo.RADION_PEEKISOTOPE.WebBrowser1.Document.Write(mass_html)
            mireRo.RADION_PEEKISOTOPE.WebBrowser1.Refresh()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub GetGammaRays(ByVal gammaid As String)

        ' Columns are cleared as well as rows, so each call rebuilds the same three-column layout
        ' instead of appending more columns.
        mireRo.RADION_DecaySelector.DGW1.Rows.Clear()
        mireRo.RADION_DecaySelector.DGW1.Columns.Clear()

        'add columns in dgw
        mireRo.RADION_DecaySelector.DGW1.Columns.Add("Energy", "Energy (KeV)")
        mireRo.RADION_DecaySelector.DGW1.Columns.Add("Intensity", "I %")
        mireRo.RADION_DecaySelector.DGW1.Columns.Add("IntensityC", "I (Edit)")
        ' Only the third column, filled from the numeric Ig value, can be edited; energy and the
        ' display text stay read-only.
        mireRo.RADION_DecaySelector.DGW1.Columns(0).ReadOnly = True
        mireRo.RADION_DecaySelector.DGW1.Columns(1).ReadOnly = True
        mireRo.RADION_DecaySelector.DGW1.Columns(2).ReadOnly = False

        Dim tableName As String = "gammas"
        Dim query As String = "SELECT * FROM " + tableName + " WHERE iZA=?"
        Dim ds As New DataSet
        Dim cnt As OleDbConnection = New OleDbConnection(MDBConnString_)

        Try
            cnt.Open()
            ' Matches any tag from "<" up to the next ">"; GetXRays builds the same pattern.
            Dim re As Regex = New Regex("<[^>]*>")
            Dim cmd As OleDbCommand = New OleDbCommand(query, cnt)
            cmd.Parameters.AddWithValue("?", gammaid)
            Dim adapter As OleDbDataAdapter = New OleDbDataAdapter(cmd)
            adapter.Fill(ds, tableName)
            cnt.Close()

            Dim table As DataTable = ds.Tables(tableName)
            For Each row As DataRow In table.Rows
                ' HTML tags in the intensity text are replaced by spaces and "&nbsp;" by a space,
                ' so "<b>35.9</b>" shows as " 35.9 ".
                mireRo.RADION_DecaySelector.DGW1.Rows.Add(row("Eg"), re.Replace(row("IgStr").ToString().Replace("&nbsp;", " "), " "), row("Ig"))
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' No return type is declared, so the result is an Object. It is the Energy of the first
    ''' matching XRays row, or Nothing when there is no match or the query throws.
    ''' </summary>
    Public Function GetXRaysEnergy(ByVal xid As String)

        Dim tableName As String = "XRays"
        Dim query As String = "SELECT * FROM " + tableName + " WHERE XCode=?"
        Dim ds As New DataSet
        Dim cnt As OleDbConnection = New OleDbConnection(MDBConnString_)

        Try
            cnt.Open()
            Dim cmd As OleDbCommand = New OleDbCommand(query, cnt)
            cmd.Parameters.AddWithValue("?", xid)
            Dim adapter As OleDbDataAdapter = New OleDbDataAdapter(cmd)
            adapter.Fill(ds, tableName)
            cnt.Close()

            Dim table As DataTable = ds.Tables(tableName)
            For Each row As DataRow In table.Rows
                ' Returning inside the loop means only the first matching row is read.
                Return row("Energy")
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    Public Sub GetXRays(ByVal xid As String)

        mireRo.RADION_DecaySelector.DGW2.Rows.Clear()
        mireRo.RADION_DecaySelector.DGW2.Columns.Clear()

        'add columns in dgw
        mireRo.RADION_DecaySelector.DGW2.Columns.Add("Energy", "Energy (KeV)")
        mireRo.RADION_DecaySelector.DGW2.Columns.Add("Intensity", "I %")
        mireRo.RADION_DecaySelector.DGW2.Columns.Add("IntensityC", "I (Edit)")
        mireRo.RADION_DecaySelector.DGW2.Columns(0).ReadOnly = True
        mireRo.RADION_DecaySelector.DGW2.Columns(1).ReadOnly = True
        mireRo.RADION_DecaySelector.DGW2.Columns(2).ReadOnly = False

        Dim tableName As String = "Xintensities"
        Dim query As String = "SELECT * FROM " + tableName + " WHERE iZA=?"
        Dim ds As New DataSet
        Dim cnt As OleDbConnection = New OleDbConnection(MDBConnString_)

        Try
            Dim re As Regex = New Regex("<[^>]*>")
            cnt.Open()
            Dim cmd As OleDbCommand = New OleDbCommand(query, cnt)
            cmd.Parameters.AddWithValue("?", xid)
            Dim adapter As OleDbDataAdapter = New OleDbDataAdapter(cmd)
            adapter.Fill(ds, tableName)
            cnt.Close()

            Dim table As DataTable = ds.Tables(tableName)
            For Each row As DataRow In table.Rows
                ' Each intensity row runs a separate query through GetXRaysEnergy to turn its
                ' XCode into an energy, so a failed lookup shows its own message box and leaves
                ' the energy cell empty.
                mireRo.RADION_DecaySelector.DGW2.Rows.Add(GetXRaysEnergy(row("XCode")), re.Replace(row("IntStr").ToString().Replace("&nbsp;", " "), " "), row("Int"))
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub GetElementAZ(ByVal A As String, ByVal Z As String, ByVal metastable As Boolean)

        Dim tableName As String = "parents"
        Dim query As String

        ' Ground states are rows with El=0 and metastable ones are rows with nonzero El; under SQL
        ' null rules a row with null El matches neither query.
        If metastable = False Then
            query = "SELECT * FROM " + tableName + " WHERE Z=? AND A=? AND El=0"
        Else
            query = "SELECT * FROM " + tableName + " WHERE Z=? AND A=? AND NOT El=0"
        End If
        Dim ds As New DataSet
        Dim cnt As OleDbConnection = New OleDbConnection(MDBConnString_)

        Try
            cnt.Open()
            Dim cmd As OleDbCommand = New OleDbCommand(query, cnt)
            ' Z must be added before A because the placeholders are bound in order and Z=? comes
            ' first in the query.
            cmd.Parameters.AddWithValue("?", Z)
            cmd.Parameters.AddWithValue("?", A)
            Dim adapter As OleDbDataAdapter = New OleDbDataAdapter(cmd)
            adapter.Fill(ds, tableName)
            cnt.Close()

            Dim table As DataTable = ds.Tables(tableName)
            mireRo.RADION_DecaySelector.Show()
            ' GetGammaRays and GetXRays clear their grids on every call, so when several rows
            ' match, the grids end up holding only the last row's lines.
            For Each row As DataRow In table.Rows
                GetGammaRays(row("iZA"))
                GetXRays(row("iZA"))
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub radion_composer_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ListElements()

        ' Reads pt.htm as a template; the derived page pt2.htm beside it is rewritten on every
        ' load.
        Dim htmlfilecontent As String = System.IO.File.ReadAllText(System.IO.Path.GetFullPath(Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) + "\RENVOLOR\pt\pt.htm"))
        Dim hash_event_handlers As String = "file:///" + System.IO.Path.GetFullPath(Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) + "\RENVOLOR\pt\pt2.htm") + "?elem=#!"
        htmlfilecontent = htmlfilecontent.Replace("#!", hash_event_handlers)
        System.IO.File.WriteAllText(System.IO.Path.GetFullPath(Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) + "\RENVOLOR\pt\pt2.htm"), htmlfilecontent)

        Dim hashed_file As String = "file:///" + System.IO.Path.GetFullPath(Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) + "\RENVOLOR\pt\pt2.htm")
        ' This first navigation has no fragment, so the Navigating handler lets it through without
        ' parsing.
        WebBrowser1.Navigate(hashed_file)

    End Sub
    Public var1 As String
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted

    End Sub

    Private Sub WebBrowser1_Navigating(sender As Object, e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles WebBrowser1.Navigating

        Dim fragm As String = e.Url.Fragment
        If fragm.IndexOf("#!") >= 0 Then
            Dim idpos As Integer = fragm.IndexOf("#!")
            ' This holds the length of the text between "#!" and the first "/", not a position.
            ' For the fragment "#!26/irons" the element is "26" and the isotope text is "irons".
            ' If there is no "/", the length is negative and Substring throws.
            Dim firstslash As Integer = fragm.IndexOf("/") - (idpos + 2)
            Dim element As String = fragm.Substring(idpos + 2, firstslash)
            Dim isotope As String = fragm.Substring(firstslash + (idpos + 3))
            ' Drops the final character, so "irons" becomes "iron", which ProperCase then shows as
            ' "Iron".
            isotope = isotope.Substring(0, isotope.Length - 1)
            mireRo.RADION_PEEKISOTOPE.nome.Text = StrConv(isotope, VbStrConv.ProperCase)
            mireRo.RADION_PEEKISOTOPE.Show()
            mireRo.RADION_PEEKISOTOPE.Focus()
            ' The element text is passed on as the Z value that GetElementsIso queries by.
            GetElementsIso(element)
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub
End Class
