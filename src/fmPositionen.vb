' A picking screen for one order. On its first activation it loads the order's line items, joined
' with their article data and sorted by storage location, and sets the order's status to '2'. It
' then shows one row at a time in labels, using the shared zero-based index intPosition. The
' navigation buttons move that index. The picking buttons pass a quantity to kommissionieren,
' which records rows in the in-memory tables dtAuftrag and dtSeriennummer and asks for one serial
' number per unit when the item requires it. Closing only hides the form, so the loaded data and
' recorded rows survive between showings.
Partial Public Class fmPositionen
    Private cl_Dateien As New cl_Datei
    Private cl_Datenbank As New cl_Datenbank
    Public dsPositionen As New DataSet
    Public dtAuftrag As New DataTable
    Public dtSeriennummer As New DataTable

    ''' <summary>
    ''' Field initializers run in declaration order, so cl_Dateien already exists when these
    ''' settings are read during construction.
    ''' </summary>
    Public strMandant As String = cl_Dateien.LeseXML("Mandant")
    Public strAuftragsart As String = cl_Dateien.LeseXML("Auftragsart")
    Public strSortierung As String = "ASC"
    ''' <summary>
    ''' Zero-based row index into the loaded table. The navigation handlers change it, and Position
    ''' displays it.
    ''' </summary>
    Public intPosition As Integer = 0
    ''' <summary>
    ''' Set True after the first load and never reset here, so each form instance queries the
    ''' database and updates the status only once.
    ''' </summary>
    Public boDatenGeladen As Boolean = False

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Filled on every activation. SQLWert depends on it, so it must be set before any query is
    ''' built.
    ''' </summary>
    Private strSQLType As String

    ''' <summary>
    ''' Escapes a value for a quoted SQL literal by doubling single quotes; for any type other than
    ''' "mssql" it also doubles backslashes. Example: O'B\X becomes O''B\X for mssql and O''B\\X
    ''' otherwise.
    ''' </summary>
    Private Function SQLWert(ByVal strWert As String) As String
        Dim strErgebnis As String = Replace(strWert, "'", "''")
        If strSQLType <> "mssql" Then
            strErgebnis = Replace(strErgebnis, "\", "\\")
        End If
        Return strErgebnis
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Cancelling the close and hiding the form keeps this instance, its loaded rows and its
    ''' recorded picks alive.
    ''' </summary>
    Private Sub Positionen_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Me.Hide()
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Handles both GotFocus and Activated, so the labels are cleared and the current row is shown
    ''' again each time the form comes to the front.
    ''' </summary>
    Private Sub Positionen_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus, MyBase.Activated
        strSQLType = cl_Dateien.LeseXML("sql")
        Me.lblArtikelnummer.Text = ""
        Me.lblBestellt.Text = ""
        Me.lblLieferbar.Text = ""
        Me.lblLagerort.Text = ""
        Me.lblLagernummer.Text = ""
        Me.lblEANNummer.Text = ""
        Me.lblSNPflicht.Text = ""
        If Not boDatenGeladen Then
            If strSQLType = "mssql" Then
                ' Position reads columns by ordinal: 0 Artikelnummer, 1 EANNummer, 2 Lagernummer,
                ' 3 Lagerort, 4 ordered Anzahl, 5 Bestand, 6 SNPflicht, 7 zaehler, 8 Position.
                ' Because of the LEFT JOIN with ISNULL, an item with no matching article shows 0
                ' instead of null.
                dsPositionen = cl_Datenbank.GetDataSet("SELECT ISNULL(Artikel.Artikelnummer,0), ISNULL(Artikel.EANNummer,0), ISNULL(Artikel.Lagernummer,0), ISNULL(Artikel.Lagerort1,0) AS Lagerort, " _
                    & "ISNULL(Positionen.Anzahl,0), ISNULL(Artikel.Bestand,0), ISNULL(Artikel.SNPflicht,0), ISNULL(Positionen.Zaehler,0) as zaehler, ISNULL(Positionen.Pos,0) as Position FROM Positionen LEFT OUTER JOIN Artikel ON " _
                    & "Positionen.Artikel = Artikel.Artikel WHERE Positionen.Auftrag = (SELECT Auftrag.Auftrag FROM Auftrag WHERE Auftrag.Auftrag = '" & SQLWert(fmStart.strVorgangsnummer) & "' AND Auftrag.Mandant = '" _
                    & SQLWert(strMandant) & "' AND Auftrag.Art = '" & SQLWert(strAuftragsart) & "') ORDER BY Lagerort ASC;")
                cl_Datenbank.SQLCommando("UPDATE Auftrag SET Status = '2' WHERE Auftrag.Auftrag = '" & SQLWert(fmStart.strVorgangsnummer) _
                                         & "' AND Auftrag.Mandant = '" & SQLWert(strMandant) & "' AND Auftrag.Art = '" & SQLWert(strAuftragsart) & "'")
                boDatenGeladen = True
            Else
                ' The same query in IFNULL syntax. Its column order must stay identical to the
                ' mssql branch, because Position reads by ordinal.
                dsPositionen = cl_Datenbank.GetDataSet("SELECT IFNULL(Artikel.Artikelnummer,0), IFNULL(Artikel.EANNummer,0), IFNULL(Artikel.Lagernummer,0), IFNULL(Artikel.Lagerort1,0) AS Lagerort, " _
                                                       & "IFNULL(Positionen.Anzahl,0), IFNULL(Artikel.Bestand,0), IFNULL(Artikel.SNPflicht,0), " _
                                                       & "IFNULL(Positionen.Zaehler,0) as zaehler, IFNULL(Positionen.Pos,0) as Position " _
                                                       & "FROM Positionen LEFT OUTER JOIN Artikel " _
                                                       & "ON Positionen.Artikel = Artikel.Artikel WHERE Positionen.Auftrag = (SELECT Auftrag.Auftrag FROM Auftrag WHERE Auftrag.Auftrag = '" & SQLWert(fmStart.strVorgangsnummer) & "' AND Auftrag.Mandant = '" _
                                                       & SQLWert(strMandant) & "' AND Auftrag.Art = '" & SQLWert(strAuftragsart) & "') ORDER BY Lagerort ASC;")
                cl_Datenbank.SQLCommando("UPDATE Auftrag SET Status = '2' WHERE Auftrag.Auftrag = '" & SQLWert(fmStart.strVorgangsnummer) _
                                         & "' AND Auftrag.Mandant = '" & SQLWert(strMandant) & "' AND Auftrag.Art = '" & SQLWert(strAuftragsart) & "'")
                boDatenGeladen = True
            End If
        End If

        ' An empty result leaves the cleared labels blank and skips Position.
        If dsPositionen.Tables("table").Rows.Count >= 1 Then
            Position(intPosition)
        End If
    End Sub

    ''' <summary>
    ''' Copies the row at the given index into the labels. An index out of range or a failed
    ''' conversion raises an error that is caught and shown in a message box, so any labels filled
    ''' before the error keep their new text.
    ''' </summary>
    Private Sub Position(ByVal intPositionU As Integer)
        Try
            lblPosition.Text = (intPositionU + 1).ToString & " von " & dsPositionen.Tables("table").Rows.Count.ToString
            lblArtikelnummer.Text = CStr(dsPositionen.Tables("table").Rows(intPositionU).Item(0))
            lblBestellt.Text = CStr(dsPositionen.Tables("table").Rows(intPositionU).Item(4))
            lblLieferbar.Text = CStr(dsPositionen.Tables("table").Rows(intPositionU).Item(5))
            lblLagerort.Text = CStr(dsPositionen.Tables("table").Rows(intPositionU).Item(3))
            lblLagernummer.Text = CStr(dsPositionen.Tables("table").Rows(intPositionU).Item(2))
            lblEANNummer.Text = CStr(dsPositionen.Tables("table").Rows(intPositionU).Item(1))
            lblSNPflicht.Text = dsPositionen.Tables("table").Rows(intPositionU).Item(6).ToString
            lblZaehler.Text = dsPositionen.Tables("table").Rows(intPositionU).Item(7).ToString
            lblPos.Text = dsPositionen.Tables("table").Rows(intPositionU).Item(8).ToString
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btPosition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPosition.Click
        ' The user enters a 1-based number. If TryParse fails it leaves intTemp at 0, which the
        ' range check rejects. Example: with 3 rows, "3" selects index 2, while "abc" or "4" shows
        ' the error.
        If txtPosition.Text <> "" Then
            Dim intTemp As Integer = 0
            Integer.TryParse(txtPosition.Text, intTemp)
            If intTemp <= dsPositionen.Tables("table").Rows.Count And intTemp >= 1 Then
                intPosition = CInt(txtPosition.Text) - 1
                Position(intPosition)
            Else
                MsgBox("Bitte geben Sie eine gültige Positionsnummer ein.", , "Eingabefehler")
            End If
        End If
    End Sub

    Private Sub btErster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btErster.Click
        intPosition = 0
        Position(intPosition)
    End Sub

    Private Sub btLetzter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLetzter.Click
        ' With an empty table this gives -1. Position then fails on the row lookup and reports the
        ' error in a message box.
        intPosition = dsPositionen.Tables("table").Rows.Count - 1
        Position(intPosition)
    End Sub

    Private Sub btVorheriger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btVorheriger.Click
        navi_zurueck()
    End Sub

    Private Sub navi_zurueck()
        ' At the first row nothing happens, so the index never goes below 0.
        If intPosition > 0 Then
            intPosition = intPosition - 1
            Position(intPosition)
        End If
    End Sub

    Private Sub btNächster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNächster.Click
        navi_vor()
    End Sub

    Private Sub navi_vor()
        ' At the last row nothing happens, so a pick there is recorded but the display stays on
        ' the same row.
        If intPosition < dsPositionen.Tables("table").Rows.Count - 1 Then
            intPosition = intPosition + 1
            Position(intPosition)
        End If
    End Sub

    Private Sub btKomplett_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btKomplett.Click
        ' Picks exactly the ordered quantity shown in lblBestellt, then advances whether or not
        ' anything was recorded.
        If lblBestellt.Text <> "" Then kommissionieren(CDbl(Me.lblBestellt.Text))
        navi_vor()
    End Sub

    Private Sub btStueck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btStueck.Click
        ' Non-numeric input does nothing. A quantity that differs from the ordered one needs
        ' confirmation: for example, ordered 5 and entered 7 triggers the first prompt. Answering
        ' No keeps the entry and the current row.
        If IsNumeric(txtStueck.Text) And IsNumeric(lblBestellt.Text) Then
            If CDbl(txtStueck.Text) > CDbl(lblBestellt.Text) Then
                If MsgBox("Kommissionierungssumme größer als erfordert! Eingabe trotzdem verwenden?", MsgBoxStyle.YesNo, "Kommissionierung") = MsgBoxResult.Yes Then
                    kommissionieren(CDbl(Me.txtStueck.Text))
                    txtStueck.Text = ""
                    navi_vor()
                End If
            ElseIf CDbl(txtStueck.Text) < CDbl(lblBestellt.Text) Then
                If MsgBox("Kommissionierungssumme kleiner als erfordert! Eingabe trotzdem verwenden?", MsgBoxStyle.YesNo, "Kommissionierung") = MsgBoxResult.Yes Then
                    kommissionieren(CDbl(Me.txtStueck.Text))
                    txtStueck.Text = ""
                    navi_vor()
                End If
            Else
                kommissionieren(CDbl(Me.txtStueck.Text))
                txtStueck.Text = ""
                navi_vor()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Defines the column names that kommissionieren writes to. Both tables start empty and only
    ''' grow while the form instance lives.
    ''' </summary>
    Private Sub Positionen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtAuftrag.Columns.Add("Auftrag")
        dtAuftrag.Columns.Add("Position")
        dtAuftrag.Columns.Add("Lieferanzahl")
        dtAuftrag.Columns.Add("Zaehler")

        dtSeriennummer.Columns.Add("Posten")
        dtSeriennummer.Columns.Add("Menge")
        dtSeriennummer.Columns.Add("Seriennummer")
        dtSeriennummer.Columns.Add("Ausgeliefert")
        dtSeriennummer.Columns.Add("Artikelnummer")
    End Sub

    ''' <summary>
    ''' Records a pick for the displayed row. Items that require serial numbers get one row per unit
    ''' in each table. Other items get a single dtAuftrag row, and only if no row for that position
    ''' already exists.
    ''' </summary>
    Private Sub kommissionieren(ByVal douAnzahl As Double)
        Dim drAuftrag As DataRow
        Dim drSeriennummer As DataRow
        Dim intZeile As Integer = 0
        Dim boTemp As Boolean = False

        If lblSNPflicht.Text.ToLower = "true" Then

            ' The Double bound is converted to Integer for the loop. Example: a quantity of 3 runs
            ' for intZeile 0, 1 and 2, giving three serial-number prompts and three rows in each
            ' table.
            For intZeile = 0 To douAnzahl - 1
                drAuftrag = dtAuftrag.NewRow
                drAuftrag("Auftrag") = fmStart.strVorgangsnummer
                drAuftrag("Position") = lblPos.Text
                ' Every per-unit row carries the total quantity, not 1.
                drAuftrag("Lieferanzahl") = douAnzahl
                drAuftrag("Zaehler") = lblZaehler.Text

                drSeriennummer = dtSeriennummer.NewRow
                If strSQLType = "mssql" Then
                    ' Looks up the item's Zaehler by order and position. Rows(0) throws if the
                    ' lookup returns no row. Both branches send the same SQL.
                    drSeriennummer("Posten") = cl_Datenbank.GetDataSet("SELECT Zaehler FROM Positionen WHERE Auftrag = '" & SQLWert(fmStart.strVorgangsnummer) _
                                                                & "' AND Pos = '" & SQLWert(lblPos.Text) & "'").Tables("table").Rows(0).Item(0).ToString
                Else
                    drSeriennummer("Posten") = cl_Datenbank.GetDataSet("SELECT Zaehler FROM Positionen WHERE Auftrag = '" & SQLWert(fmStart.strVorgangsnummer) _
                                                                        & "' AND Pos = '" & SQLWert(lblPos.Text) & "'").Tables("table").Rows(0).Item(0).ToString
                End If

                drSeriennummer("Menge") = "1"
                ' If the prompt is cancelled, InputBox returns an empty string, which is stored as
                ' the serial number.
                drSeriennummer("Seriennummer") = InputBox("Bitte geben Sie die Seriennummer ein:", "Seriennummer erforderlich")
                drSeriennummer("Ausgeliefert") = "1"
                drSeriennummer("Artikelnummer") = lblArtikelnummer.Text

                dtAuftrag.Rows.Add(drAuftrag)
                dtSeriennummer.Rows.Add(drSeriennummer)
            Next

            ' After this the label no longer reads "true". If navi_vor cannot advance because this
            ' is the last row, a repeated pick on it takes the non-serial branch.
            Me.lblSNPflicht.Text = ""
        Else
            drAuftrag = dtAuftrag.NewRow
            drAuftrag("Auftrag") = fmStart.strVorgangsnummer
            drAuftrag("Position") = lblPos.Text
            drAuftrag("Lieferanzahl") = douAnzahl
            drAuftrag("Zaehler") = lblZaehler.Text
            ' Matches only on the Position column (item 1). Example: picking 5 and then 3 for the
            ' same position keeps only the first row, with 5.
            For intZeile = 0 To dtAuftrag.Rows.Count - 1
                If dtAuftrag.Rows(intZeile).Item(1).ToString = drAuftrag("Position").ToString Then
                    boTemp = True
                    Exit For
                Else
                    boTemp = False
                End If
            Next
            If boTemp = False Then
                dtAuftrag.Rows.Add(drAuftrag)
            End If
        End If
    End Sub

End Class
