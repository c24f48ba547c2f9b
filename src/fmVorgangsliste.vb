''' <summary>
''' Shows the orders for the configured client and order type that have status 1 or 3, reloading the
''' grid each time the form is activated or focused. A mouse click on a grid row stores that row's
''' order number, and the commissioning button passes the stored number to fmStart.Kommissionieren.
''' </summary>
Public Class fmVorgangsliste
    Inherits System.Windows.Forms.Form

    Dim cl_Dateien As New cl_Datei
    Private cl_Datenbank As New cl_Datenbank

    ''' <summary>
    ''' Order number from column 2 ('Num.') of the last clicked row; a reload does not clear it.
    ''' </summary>
    Private strVorgangsnummer As String
    Private strSQLType As String

    Private Sub fmVorgangsliste_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus, Me.Activated
        Dim Mandant As String
        Dim Auftragsart As String

        ' The settings are read again on every activation, so changed values apply the next time
        ' the form comes forward.
        strSQLType = cl_Dateien.LeseXML("sql")
        Mandant = cl_Dateien.LeseXML("Mandant")
        Auftragsart = cl_Dateien.LeseXML("Auftragsart")

        If strSQLType = "mssql" Then
            ' Orders are sorted oldest first, and column index 2 must remain 'Num.' because the
            ' MouseUp handler reads that column.
            dgVorgangsliste.DataSource = Me.cl_Datenbank.GetDataSet("SELECT auftrag.auftrag AS ID, auftrag.status AS 'Sta.', auftrag.vorgangsnummer as 'Num.', (SELECT COUNT(Auftrag) FROM Positionen WHERE Auftrag.auftrag = positionen.auftrag) AS 'Pos.', Auftrag.Vorgangsdatum AS 'Dat.' " & _
                                                                    "FROM Auftrag WHERE Art = " & Auftragsart & " AND Mandant = " & Mandant & " AND (Status = 1 OR Status = 3) ORDER BY Vorgangsdatum ASC;").Tables(0)
        Else
            dgVorgangsliste.DataSource = Me.cl_Datenbank.GetDataSet("SELECT auftrag.auftrag AS ID, auftrag.status AS 'Sta.', auftrag.vorgangsnummer as 'Num.', (SELECT COUNT(Auftrag) FROM Positionen WHERE Auftrag.auftrag = positionen.auftrag) AS 'Pos.', Auftrag.Vorgangsdatum AS 'Dat.' " & _
                                                                    "FROM Auftrag WHERE Art = " & Auftragsart & " AND Mandant = " & Mandant & " AND (Status = 1 OR Status = 3) ORDER BY Vorgangsdatum ASC;").Tables(0)
        End If
        dgVorgangsliste.Refresh()
    End Sub

    Private Sub btnSchliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSchliessen.Click
        ' The form is only hidden, so it keeps the stored number.
        Me.Hide()
    End Sub

    Private Sub dgVorgangsliste_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgVorgangsliste.MouseUp
        Try
            ' Clicks outside a data row make this throw; the error is ignored and the previous
            ' number stays selected.
            strVorgangsnummer = dgVorgangsliste.Item(dgVorgangsliste.HitTest(e.X, e.Y).Row, 2).ToString
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnKommissionieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKommissionieren.Click
        ' In VB, Nothing equals "", so nothing happens before the first row click.
        If strVorgangsnummer <> "" Then
            fmStart.Kommissionieren(strVorgangsnummer)
        End If
    End Sub
End Class
