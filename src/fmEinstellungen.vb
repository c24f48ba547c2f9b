''' <summary>
''' Settings form where the user picks an order type, a client and a storage location from database
''' lists, with the picks kept through the XML settings helper. Whenever the form gets focus or is
''' activated, it tests the stored connection, fills three combo boxes from queries and preselects
''' the saved values. Save writes the three selections back and hides the form. boVerbindung carries
''' state between activations: once it is False, the next activation clears the stored connection
''' settings instead of loading data.
''' </summary>
Public Class fmEinstellungen
    Private cl_Datenbank As New cl_Datenbank
    Private cl_Dateien As New cl_Datei

    Private dsAuftragsart As New DataSet
    Private dsMandant As New DataSet
    Private dsLager As New DataSet

    Private boAuftragsartGeaendert = False
    Private boMandantGeaendert = False

    ''' <summary>
    ''' Starts True and becomes False when the connection test in the activation handler fails.
    ''' </summary>
    Public boVerbindung As Boolean = True

    'SQL Datenbanktyp
    Private strSQLType As String

    Private Sub btSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSpeichern.Click
        ' Each setting is written separately, so one failed write still lets the others be
        ' attempted, and the form hides even after a failure.
        If cl_Dateien.SchreibeXML("Auftragsart", cbAuftragsart.SelectedValue) = False Then
            MsgBox("Speichern fehlgeschlagen!" & Chr(13) & "Ein Fehlerprotokoll wurde erstellt.", MsgBoxStyle.Critical, "Fehler")
        End If

        If cl_Dateien.SchreibeXML("Mandant", cbMandant.SelectedValue) = False Then
            MsgBox("Speichern fehlgeschlagen!" & Chr(13) & "Ein Fehlerprotokoll wurde erstellt.", MsgBoxStyle.Critical, "Fehler")
        End If

        If cl_Dateien.SchreibeXML("Lager", cbLagerort.SelectedValue) = False Then
            MsgBox("Speichern fehlgeschlagen!" & Chr(13) & "Ein Fehlerprotokoll wurde erstellt.", MsgBoxStyle.Critical, "Fehler")
        End If

        ' Hiding rather than closing keeps this instance, so boVerbindung and the loaded data sets
        ' survive until the next showing.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' This handles both GotFocus and Activated, so it can run several times per showing, and each
    ''' run reloads and rebinds all three lists.
    ''' </summary>
    Private Sub Einstellungen_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus, MyBase.Activated
        strSQLType = cl_Dateien.LeseXML("sql")

        If Me.boVerbindung = False Then
            ' Blanking the connection string and SQL type before hiding means a broken connection
            ' is not used again by this form.
            cl_Dateien.SchreibeXML("connString", "")
            cl_Dateien.SchreibeXML("sql", "")

            Me.Hide()
        Else
            'SQL Verbindung prüfen
            If cl_Datenbank.SQLConnection(cl_Dateien.LeseXML("connString"), cl_Dateien.LeseXML("sql")) = False Then
                Me.boVerbindung = False
                MsgBox("Keine Verbindung zur Datenbank!", MsgBoxStyle.Exclamation)
            Else
                ' The saved values are read before rebinding so they can be reselected once the
                ' new data sources are in place.
                Dim strAktuelleAuftragsart As String = cl_Dateien.LeseXML("Auftragsart")
                Dim strAktuellerMandant As String = cl_Dateien.LeseXML("Mandant")
                Dim strAktuellesLager As String = cl_Dateien.LeseXML("Lager")

                'Auswahldaten laden
                If strSQLType = "mssql" Then
                    dsAuftragsart = cl_Datenbank.GetDataSet("SELECT Art, Bezeichnung FROM Auftrag_Art ORDER BY Bezeichnung ASC;")
                    dsMandant = cl_Datenbank.GetDataSet("SELECT Mandant, Firma1 FROM Mandant ORDER BY Firma1 ASC;")
                    ' Only storage locations whose Art is NULL are offered.
                    dsLager = cl_Datenbank.GetDataSet("SELECT Ort, Lager FROM Lagerort WHERE Art Is NULL ORDER BY Lager ASC;")
                Else
                    dsAuftragsart = cl_Datenbank.GetDataSet("SELECT Art, Bezeichnung FROM Auftrag_Art ORDER BY Bezeichnung ASC;")
                    dsMandant = cl_Datenbank.GetDataSet("SELECT Mandant, Firma1 FROM Mandant ORDER BY Firma1 ASC;")
                    dsLager = cl_Datenbank.GetDataSet("SELECT Ort, Lager FROM Lagerort WHERE Art IS NULL ORDER BY Lager ASC;")
                End If

                ' Each binding has its own Try, so a failure in one list is ignored and does not
                ' stop the others from loading.
                Try
                    cbAuftragsart.DataSource = dsAuftragsart.Tables("table")
                    cbAuftragsart.DisplayMember = "Bezeichnung"
                    cbAuftragsart.ValueMember = "Art"
                    cbAuftragsart.SelectedValue = strAktuelleAuftragsart
                    cbAuftragsart.Refresh()
                Catch ex As Exception

                End Try

                Try
                    cbMandant.DataSource = dsMandant.Tables("table")
                    cbMandant.DisplayMember = "Firma1"
                    cbMandant.ValueMember = "Mandant"
                    cbMandant.SelectedValue = strAktuellerMandant
                    cbMandant.Refresh()
                Catch ex As Exception

                End Try

                Try
                    cbLagerort.DataSource = dsLager.Tables("table")
                    cbLagerort.DisplayMember = "Lager"
                    cbLagerort.ValueMember = "Ort"
                    cbLagerort.SelectedValue = strAktuellesLager
                    cbLagerort.Refresh()
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

    Private Sub btSchliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSchliessen.Click
        Me.Hide()
    End Sub

    Private Sub btnServereinstellungen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnServereinstellungen.Click
        ' Show opens the server settings form without blocking, so this form stays usable.
        fmServer.Show()
    End Sub
End Class
