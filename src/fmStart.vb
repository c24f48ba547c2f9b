Imports System.Data.SqlClient

Public Class fmStart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of these three helper objects is created once with the form and reused by every
    ''' handler. Database queries go through cl_Datenbank, and settings such as "sql", "connString",
    ''' "Mandant" and "Lager" are read through cl_Dateien.LeseXML.
    ''' </summary>
    Dim cl_Datenbank As New cl_Datenbank
    Dim cl_Dateien As New cl_Datei
    Dim cl_String As New cl_String

    ''' <summary>
    ''' Holds the Auftrag key returned by the lookup in Kommissionieren, not the text the user
    ''' typed. Abgleich writes it unquoted into the Zeitmessung insert and quoted into the Auftrag
    ''' status update.
    ''' </summary>
    Public strVorgangsnummer As String = ""
    ''' <summary>
    ''' Kommissionieren sets this to True only on the first successful lookup, and Abgleich sets it
    ''' back to False. While it is True, later calls to Kommissionieren only show fmPositionen again
    ''' without restarting the timer.
    ''' </summary>
    Public boBearbeitungGestartet As Boolean = False
    Public boZeigeMitarbeiter As Boolean = False
    Public boVerbindung As Boolean

    Private boZeitraumEnde As Boolean = False

    ''' <summary>
    ''' Both this and dtZeitStart get the same moment in Kommissionieren. This one feeds the live
    ''' clock in tmTimer_Tick, and dtZeitStart is written to the Zeitmessung record.
    ''' </summary>
    Public dtZeitDifferenz As DateTime
    Public dtZeitStart As DateTime
    Public dtZeitEnde As DateTime
    Public zsZeitspanne As TimeSpan

    Private strSQLType As String
    ''' <summary>
    ''' Countdown for tmTimer2, lowered by one on each tick. When it reaches 0 the application
    ''' exits, so the warning stays up for five ticks.
    ''' </summary>
    Dim intCounter As Integer = 5

#Region " Wind32 Form Code "

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Uses the VB default form instance of fmStart as the main window. Other forms such as
    ''' fmPositionen and fmAnmeldung are reached the same way throughout the class.
    ''' </summary>
    Shared Sub Main()
        Application.Run(fmStart)
    End Sub

#End Region

    ''' <summary>
    ''' Runs on every GotFocus and Activated event, so the settings, the server date check and the
    ''' button states are re-evaluated each time the user returns from another form, for example
    ''' after logging in through fmAnmeldung.
    ''' </summary>
    Private Sub Start_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus, MyBase.Activated
        strSQLType = cl_Dateien.LeseXML("sql")
        Dim strTest As String = "10.5.2009"
        Dim strTagesdatum As String

        'Disabling auf vollständige Version mittels Zeitraumvergleich 
        If strTest <> "" And cl_Dateien.LeseXML("connString") <> "" Then
            ' Builds the server's current date as an unpadded day.month.year string, using T-SQL
            ' for "mssql" and CONCAT with CURRENT_DATE for any other setting. Using the server
            ' clock rather than the local one keeps the check independent of the device's date.
            If strSQLType = "mssql" Then
                strTagesdatum = cl_Datenbank.GetDataSet("SELECT CAST(day(GetDate()) AS VARCHAR(15)) + '.' + CAST(MONTH(GETDATE()) AS VARCHAR(15)) + '.' + CAST(YEAR(GETDATE()) AS VARCHAR(15));").Tables(0).Rows(0).Item(0).ToString
            Else
                strTagesdatum = cl_Datenbank.GetDataSet("SELECT CONCAT(DAY(CURRENT_DATE()), '.', MONTH(CURRENT_DATE()), '.', YEAR(CURRENT_DATE()));").Tables(0).Rows(0).Item(0).ToString
            End If

            ' Both strings are parsed with Convert.ToDateTime under the current culture, so the
            ' dotted day.month.year form must be readable in that culture. Only a server date
            ' strictly after the fixed cutoff triggers the expired state.
            If Convert.ToDateTime(CType(strTagesdatum, String)) > Convert.ToDateTime(CType(strTest, String)) Then
                'Testzeitraum überschritten
                lblTestversion.Visible = True
                lblCounter.Visible = True
                lblTestversion.Text = "Testzeitraum abgelaufen!"
                ' Starts the countdown in tmTimer2_Tick, which ends the application once
                ' intCounter reaches 0.
                tmTimer2.Enabled = True
            Else
                lblTestversion.Visible = False
                lblCounter.Visible = False
            End If
        End If

        'Datenverbindung aufbauen sobald ini ausgelesen wurde
        Me.Refresh()
        Dim strConnection As String = Trim(cl_Dateien.LeseXML("connString"))

        ' Without a connection string every database-backed action is disabled and the only way
        ' forward is the server settings button. Exit Sub skips the login check below.
        If strConnection = "" Then
            'Servereinstellungen anpassen
            btServereinstellungen.Visible = True
            btServereinstellungen.Text = "zu den Servereinstellungen"
            btAnmelden.Enabled = False
            btBearbStart.Enabled = False
            btBearbUebertragen.Enabled = False
            btEinstellungen.Enabled = False
            txtVorgangsnummer.Enabled = False
            btnVorgangsliste.Enabled = False
            Exit Sub
        End If

        ' The login flag lives on fmAnmeldung, so this block syncs the work controls with it after
        ' that form closes and this one is reactivated.
        If fmAnmeldung.boAngemeldet = False Then
            btBearbStart.Enabled = False
            btBearbUebertragen.Enabled = False
            txtVorgangsnummer.Enabled = False
            btnVorgangsliste.Enabled = False
        Else
            btBearbStart.Enabled = True
            btBearbUebertragen.Enabled = True
            txtVorgangsnummer.Enabled = True
            btnVorgangsliste.Enabled = True
        End If
    End Sub

    Private Sub btBearbStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBearbStart.Click
        ' Ignores blank input and the " Vorgangsnummer" placeholder, including its leading space,
        ' which the focus handlers put in when the box is empty.
        If txtVorgangsnummer.Text.Trim <> "" And txtVorgangsnummer.Text <> " Vorgangsnummer" Then
            Kommissionieren(txtVorgangsnummer.Text)
        End If
    End Sub

    Private Sub btEinstellungen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEinstellungen.Click
        'Zeigen
        fmEinstellungen.Show()
    End Sub

    Private Sub btAnmelden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAnmelden.Click
        ' When logging out, the open order is left as it is: dtAuftrag and the timer are not
        ' touched, and only the controls and the placeholder text are reset.
        If fmAnmeldung.boAngemeldet = True Then
            'Ausloggen
            btAnmelden.Text = "Anmelden"
            fmAnmeldung.boAngemeldet = False
            btBearbStart.Enabled = False
            btBearbUebertragen.Enabled = False
            txtVorgangsnummer.Enabled = False
            btnVorgangsliste.Enabled = False
            txtVorgangsnummer.Text = " Vorgangsnummer"
            btBearbStart.Text = "Kommissionieren"
        Else
            'Einloggen
            fmAnmeldung.Show()
        End If
    End Sub

    Private Sub btBearbUebertragen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBearbUebertragen.Click
        If boBearbeitungGestartet = True Then
            ' More rows in the position table than in dtAuftrag means some positions were not
            ' picked. For example, 5 positions with 3 picked rows asks for confirmation and sends
            ' status 3; equal counts send status 4 without asking.
            If fmPositionen.dsPositionen.Tables("table").Rows.Count > fmPositionen.dtAuftrag.Rows.Count Then
                'noch nicht alles kommissioniert
                If MsgBox("Es wurden nicht alle Positionen bearbeitet! Fortfahren?", MsgBoxStyle.YesNo, "Hinweis") = MsgBoxResult.Yes Then
                    'ja weiter machen
                    Abgleich(3)
                End If
            Else
                ' Answering No above skips Abgleich, so boBearbeitungGestartet stays True and the
                ' text box below keeps its number.
                Abgleich(4) 'vollständig kommissioniert
            End If
            'txtVorgangsnummer auf den Platzhaltertext zurücksetzen
            If boBearbeitungGestartet = False Then txtVorgangsnummer.Text = " Vorgangsnummer"
        End If
    End Sub

    Private Sub btnServereinstellungen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btServereinstellungen.Click
        fmServer.Show()
    End Sub

    Private Sub btnVorgangsliste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVorgangsliste.Click
        ' Rows still in dtAuftrag are picks that were never sent. Confirming discards both them
        ' and the serial numbers before the order list opens.
        If fmPositionen.dtAuftrag.Rows.Count > 0 Then
            If MessageBox.Show("Letzter Auftrag noch nicht abgeglichen. Daten gehen verloren. Fortsetzen?", "Möglicher Datenverlust", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                fmPositionen.dtAuftrag.Rows.Clear()
                fmPositionen.dtSeriennummer.Rows.Clear()
                fmVorgangsliste.Show()

            End If
        Else
            fmVorgangsliste.Show()
        End If
    End Sub

    Private Sub txtVorgangsnummer_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVorgangsnummer.GotFocus
        ' Clears the placeholder on entry so the user types into an empty box. LostFocus puts it
        ' back if nothing was entered.
        If txtVorgangsnummer.Text = " Vorgangsnummer" Then txtVorgangsnummer.Text = ""
    End Sub

    Private Sub txtVorgangsnummer_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVorgangsnummer.LostFocus
        If txtVorgangsnummer.Text = "" Then txtVorgangsnummer.Text = " Vorgangsnummer"
    End Sub

    Private Sub btBeenden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBeenden.Click
        If MsgBox("Möchten Sie das Programm wirklich beenden?", MsgBoxStyle.YesNo, "Beenden") = MsgBoxResult.Yes Then
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Validates the number against the Auftrag table for the configured Mandant, starts time
    ''' tracking on the first valid call, and opens fmPositionen. An unknown number blanks
    ''' strNummer, so no timer starts and the error message is shown instead.
    ''' </summary>
    Sub Kommissionieren(ByVal strNummer As String)
        'Vorgangsliste verstecken
        fmVorgangsliste.Hide()

        'Vorgangsnummer überprüfen
        Dim dsAuftrag As DataSet
        If strSQLType = "mssql" Then
            ' The number is quoted with its single quotes doubled, while Mandant is inserted from
            ' the settings file unquoted, so that setting must be numeric.
            dsAuftrag = cl_Datenbank.GetDataSet("SELECT Auftrag FROM Auftrag WHERE Vorgangsnummer = '" & strNummer.Replace("'", "''") & "' AND Mandant = " & cl_Dateien.LeseXML("Mandant") & ";")
        Else
            ' The non-mssql dialect also doubles backslashes, the same escaping that SqlText
            ' applies.
            dsAuftrag = cl_Datenbank.GetDataSet("SELECT Auftrag FROM Auftrag WHERE Vorgangsnummer = '" & strNummer.Replace("\", "\\").Replace("'", "''") & "' AND Mandant = " & cl_Dateien.LeseXML("Mandant") & ";")
        End If
        If dsAuftrag.Tables(0).Rows.Count > 0 Then
            strVorgangsnummer = dsAuftrag.Tables(0).Rows(0).Item(0).ToString
        Else
            ' Clearing the local copy is what steers both checks below into the "not found" path.
            strNummer = ""
        End If

        'Timer starten
        If boBearbeitungGestartet = False And strNummer <> "" Then
            ' The start values are set only once per order. Abgleich stops the timer and resets
            ' the flag, which lets the next order start fresh.
            tmTimer.Enabled = True
            dtZeitDifferenz = DateTime.Now
            dtZeitStart = DateTime.Now
            boBearbeitungGestartet = True
            txtVorgangsnummer.Enabled = False
            btBearbStart.Text = "Fortsetzen"
        End If

        If strNummer <> "" And strNummer <> " Vorgangsnummer" Then
            'Vorgangsnummer speichern
            txtVorgangsnummer.Text = strNummer
            'fmPositionen anzeigen
            fmPositionen.Show()
        Else
            'Fehler
            MsgBox("Bitte geben Sie eine gültige Vorgangsnummer ein.", , "Eingabefehler")
        End If
    End Sub

    'Sendet die bearbeiteten Daten an den Server und prüft auf Vollständigkeit
    Private Sub Abgleich(ByVal intStatus As Integer)
        'Buttons disablen
        txtVorgangsnummer.Enabled = False
        ' Writes the finished picking to the database in a fixed order: time record, order status,
        ' delivered quantities, then serial numbers and stock. Only after that are the local
        ' tables cleared. intStatus is stored as the order status (3 or 4 from
        ' btBearbUebertragen_Click). Controls are locked while the statements run, and the local
        ' state is reset before any SQL is sent.
        btBearbStart.Enabled = False
        btBearbUebertragen.Enabled = False
        btAnmelden.Enabled = False
        btEinstellungen.Enabled = False
        btBeenden.Enabled = False

        Dim intZeile As Integer = 0
        ' Stopping the timer first freezes the displayed elapsed time, and dtZeitEnde below fixes
        ' the end of the measured span.
        tmTimer.Enabled = False

        boBearbeitungGestartet = False
        dtZeitEnde = DateTime.Now
        ' Resets fmPositionen's current position and its loaded flag so the next order starts from
        ' the beginning.
        fmPositionen.intPosition = 0

        txtVorgangsnummer.Enabled = True
        btBearbStart.Text = "Kommissionieren"
        fmPositionen.boDatenGeladen = False

        'Zeitmessung erstellen
        If strSQLType = "mssql" Then
            ' The user id comes from Mitarbeiter by the login name shown in lblBenutzer, and
            ' Rows(0) needs a matching row. The duration is the TimeSpan text: 1 h 2 min 3 s gives
            ' "01:02:03". The MySQL branch below passes fixed "dd.MM.yy HH:mm:ss" strings through
            ' cl_String helpers instead of default DateTime text.
            cl_Datenbank.SQLCommando("INSERT INTO Zeitmessung(mitarbeiter, art, auftrag, lager, datum, login, logoff, dauer, bemerkung, [update]) VALUES (" & Me.cl_Datenbank.GetDataSet("SELECT Mitarbeiter FROM Mitarbeiter WHERE Anmeldename = '" & SqlText(lblBenutzer.Text) & "'").Tables("table").Rows(0).Item(0).ToString & ", 2500, " & strVorgangsnummer & ", " & cl_Dateien.LeseXML("Lager") & ", '" & DateTime.Now.ToShortDateString & "','" & dtZeitStart & "','" & dtZeitEnde & "', '" & (dtZeitEnde - dtZeitStart).ToString & "', '', '" & DateTime.Now & "')")
        Else
            'MySQL
            cl_Datenbank.SQLCommando("INSERT INTO Zeitmessung(mitarbeiter, art, auftrag, lager, datum, login, logoff, dauer, bemerkung, `update`) VALUES (" & Me.cl_Datenbank.GetDataSet("SELECT Mitarbeiter FROM Mitarbeiter WHERE Anmeldename = '" & SqlText(lblBenutzer.Text) & "'").Tables("table").Rows(0).Item(0).ToString & ", 2500, " & strVorgangsnummer & ", " & cl_Dateien.LeseXML("Lager") & ", '" & cl_String.MySQL_Date(DateTime.Now.ToString("dd.MM.yy")) & "','" & cl_String.MySQL_DateTime(dtZeitStart.ToString("dd.MM.yy HH:mm:ss")) & "','" & cl_String.MySQL_DateTime(dtZeitEnde.ToString("dd.MM.yy HH:mm:ss")) & "', '" & cl_String.MySQL_Time((dtZeitEnde - dtZeitStart).ToString) & "', '', '" & cl_String.MySQL_DateTime(DateTime.Now.ToString("dd.MM.yy HH:mm:ss")) & "')")
        End If

        'Auftragsstatus updaten
        If strSQLType = "mssql" Then
            ' Both branches send the same statement text. Mandant and Art come from fmPositionen
            ' so that only the order loaded there is updated.
            cl_Datenbank.SQLCommando("UPDATE Auftrag SET Status = '" & intStatus & "' WHERE Auftrag = '" & strVorgangsnummer & "' AND Auftrag.Mandant = '" & fmPositionen.strMandant & "' AND Auftrag.Art = '" & fmPositionen.strAuftragsart & "'")
        Else
            cl_Datenbank.SQLCommando("UPDATE Auftrag SET Status = '" & intStatus & "' WHERE Auftrag = '" & strVorgangsnummer & "' AND Auftrag.Mandant = '" & fmPositionen.strMandant & "' AND Auftrag.Art = '" & fmPositionen.strAuftragsart & "'")
        End If


        'Auftrag updaten
        If strSQLType = "mssql" Then
            ' Column 2 of each dtAuftrag row is the delivered quantity, with its comma turned into
            ' a point ("2,5" becomes "2.5"). Column 3 is the Zaehler key of the position row.
            For intZeile = 0 To fmPositionen.dtAuftrag.Rows.Count - 1
                cl_Datenbank.SQLCommando("Update Positionen SET Lieferanzahl = '" & SqlText(fmPositionen.dtAuftrag.Rows(intZeile).Item(2).ToString.Replace(",", ".")) & "' WHERE Zaehler = '" & SqlText(fmPositionen.dtAuftrag.Rows(intZeile).Item(3)) & "'")
            Next
        Else
            For intZeile = 0 To fmPositionen.dtAuftrag.Rows.Count - 1
                cl_Datenbank.SQLCommando("Update Positionen SET Lieferanzahl = '" & SqlText(fmPositionen.dtAuftrag.Rows(intZeile).Item(2).ToString.Replace(",", ".")) & "' WHERE Zaehler = '" & SqlText(fmPositionen.dtAuftrag.Rows(intZeile).Item(3)) & "'")
            Next
        End If


        'Freigeben
        txtVorgangsnummer.Enabled = True
        btBearbStart.Enabled = True
        btBearbUebertragen.Enabled = True
        btAnmelden.Enabled = True
        btEinstellungen.Enabled = True
        btBeenden.Enabled = True

        ' This message appears before the serial number and stock statements below run.
        MsgBox("Abgleich erfolgreich durchgeführt!", , "Datenabgleich")

        'Seriennummern
        Dim intLagerbestand As Integer

        If strSQLType = "mssql" Then
            For intZeile = 0 To fmPositionen.dtSeriennummer.Rows.Count - 1
                ' Assigning Nothing to an Integer gives 0, so each row starts from a zero stock
                ' value.
                intLagerbestand = Nothing

                'Sn kopieren
                cl_Datenbank.SQLCommando("INSERT INTO Seriennummer(Posten,Menge,Seriennummer,Ausgeliefert) VALUES('" & SqlText(fmPositionen.dtSeriennummer.Rows(intZeile).Item(0)) & "','" & SqlText(fmPositionen.dtSeriennummer.Rows(intZeile).Item(1)) & "','" & SqlText(fmPositionen.dtSeriennummer.Rows(intZeile).Item(2)) & "','1')")

                'Artikelbestand ändern
                Try
                    ' Reads the stock quantity for this serial number (column 2) and article
                    ' number (column 4). Any failure, including an empty result where Rows(0)
                    ' throws, falls back to 0 in the Catch.
                    intLagerbestand = CType(cl_Datenbank.GetDataSet("SELECT Menge FROM Artikel_Ser WHERE Seriennummer = '" & SqlText(fmPositionen.dtSeriennummer.Rows(intZeile).Item(2)) & "' AND Artikel = (SELECT Artikel FROM Artikel WHERE Artikelnummer = '" & SqlText(fmPositionen.dtSeriennummer.Rows(intZeile).Item(4)) & "')").Tables("table").Rows(0).Item(0), System.Int32)
                Catch ex As Exception
                    intLagerbestand = 0
                End Try

                ' With stock 10 and quantity 3 the row is set to Menge = (10 - 3). If stock equals
                ' the quantity the row is deleted. If stock is smaller, including the 0 fallback,
                ' nothing is changed. The quantity is written with invariant culture so the
                ' decimal separator is always a point.
                If intLagerbestand > fmPositionen.dtSeriennummer.Rows(intZeile).Item(1) Then
                    'Nur die Menge abziehen
                    cl_Datenbank.SQLCommando("UPDATE Artikel_Ser SET Menge = (" & intLagerbestand & " - " & System.Convert.ToDouble(fmPositionen.dtSeriennummer.Rows(intZeile).Item(1)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ") WHERE Seriennummer = '" & SqlText(fmPositionen.dtSeriennummer.Rows(intZeile).Item(2)) & "' AND Artikel = (SELECT Artikel FROM Artikel WHERE Artikelnummer = '" & SqlText(fmPositionen.dtSeriennummer.Rows(intZeile).Item(4)) & "')")
                ElseIf intLagerbestand = fmPositionen.dtSeriennummer.Rows(intZeile).Item(1) Then
                    'Alles vom Lager nehmen
                    cl_Datenbank.SQLCommando("DELETE FROM Artikel_Ser WHERE Seriennummer = '" & SqlText(fmPositionen.dtSeriennummer.Rows(intZeile).Item(2)) & "' AND Artikel = (SELECT Artikel FROM Artikel WHERE Artikelnummer = '" & SqlText(fmPositionen.dtSeriennummer.Rows(intZeile).Item(4)) & "')")
                End If
            Next
        Else
            'mysql
            For intZeile = 0 To fmPositionen.dtSeriennummer.Rows.Count - 1
                ' The MySQL loop repeats the mssql steps. Only SqlText's escaping differs.
                intLagerbestand = Nothing

                'Sn kopieren
                cl_Datenbank.SQLCommando("INSERT INTO Seriennummer(Posten,Menge,Seriennummer,Ausgeliefert) VALUES('" & SqlText(fmPositionen.dtSeriennummer.Rows(intZeile).Item(0)) & "','" & SqlText(fmPositionen.dtSeriennummer.Rows(intZeile).Item(1)) & "','" & SqlText(fmPositionen.dtSeriennummer.Rows(intZeile).Item(2)) & "','1')")

                'Artikelbestand ändern
                Try
                    ' Same lookup and zero fallback as in the mssql branch.
                    intLagerbestand = CType(cl_Datenbank.GetDataSet("SELECT Menge FROM Artikel_Ser WHERE Seriennummer = '" & SqlText(fmPositionen.dtSeriennummer.Rows(intZeile).Item(2)) & "' AND Artikel = (SELECT Artikel FROM Artikel WHERE Artikelnummer = '" & SqlText(fmPositionen.dtSeriennummer.Rows(intZeile).Item(4)) & "')").Tables("table").Rows(0).Item(0), System.Int32)
                Catch ex As Exception
                    intLagerbestand = 0
                End Try

                ' Same subtract-or-delete rule as above: larger stock is reduced, equal stock
                ' removes the row, smaller stock is left alone.
                If intLagerbestand > fmPositionen.dtSeriennummer.Rows(intZeile).Item(1) Then
                    'Nur die Menge abziehen
                    cl_Datenbank.SQLCommando("UPDATE Artikel_Ser SET Menge = (" & intLagerbestand & " - " & System.Convert.ToDouble(fmPositionen.dtSeriennummer.Rows(intZeile).Item(1)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ") WHERE Seriennummer = '" & SqlText(fmPositionen.dtSeriennummer.Rows(intZeile).Item(2)) & "' AND Artikel = (SELECT Artikel FROM Artikel WHERE Artikelnummer = '" & SqlText(fmPositionen.dtSeriennummer.Rows(intZeile).Item(4)) & "')")
                ElseIf intLagerbestand = fmPositionen.dtSeriennummer.Rows(intZeile).Item(1) Then
                    'Alles vom Lager nehmen
                    cl_Datenbank.SQLCommando("DELETE FROM Artikel_Ser WHERE Seriennummer = '" & SqlText(fmPositionen.dtSeriennummer.Rows(intZeile).Item(2)) & "' AND Artikel = (SELECT Artikel FROM Artikel WHERE Artikelnummer = '" & SqlText(fmPositionen.dtSeriennummer.Rows(intZeile).Item(4)) & "')")
                End If
            Next

        End If

        'Datentabelle leeren
        fmPositionen.dtAuftrag.Rows.Clear()
        ' The tables are cleared only after both loops, because they are read until the last
        ' statement. This also stops btnVorgangsliste_Click from warning about unsent data.
        fmPositionen.dtSeriennummer.Rows.Clear()
        fmPositionen.lblZeit.Text = ""
    End Sub

    'Maskiert einen Wert für ein SQL-Zeichenkettenliteral
    Private Function SqlText(ByVal objWert As Object) As String
        ' Convert.ToString turns Nothing and DBNull into an empty string, so non-string cells from
        ' the data tables can be passed in directly.
        Dim strWert As String = System.Convert.ToString(objWert)
        If strSQLType = "mssql" Then
            ' T-SQL string literals need only the quote doubled: O'Neil becomes O''Neil.
            Return strWert.Replace("'", "''")
        Else
            ' MySQL also treats backslash as an escape, so it is doubled as well: a\b' becomes
            ' a\\b''.
            Return strWert.Replace("\", "\\").Replace("'", "''")
        End If
    End Function

    Private Sub tmTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmTimer.Tick
        ' Measures from dtZeitDifferenz, so the clock counts from the first Kommissionieren call
        ' of the order, not from each Fortsetzen.
        zsZeitspanne = DateTime.Now.Subtract(dtZeitDifferenz)
        ' Only the Hours, Minutes and Seconds parts are shown, so full days drop out: 1 day 2 h 5
        ' min 9 s displays as "02:05:09".
        fmPositionen.lblZeit.Text = zsZeitspanne.Hours.ToString("00") & ":" & zsZeitspanne.Minutes.ToString("00") & ":" & zsZeitspanne.Seconds.ToString("00")
    End Sub

    Private Sub tmTimer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmTimer2.Tick
        ' The label shows the remaining count after decrementing, so the first tick shows 4.
        intCounter = intCounter - 1
        lblCounter.Text = "Beenden in " & intCounter.ToString & "."
        ' Application.Exit closes every open form, not only this one.
        If intCounter = 0 Then
            Application.Exit()
        End If
    End Sub
End Class
