''' <summary>
''' Checks that fmEinstellungen fills its three lists from the Auftrag_Art, Mandant and Lagerort
''' tables and stores the selected keys when saving. It also checks that, without a reachable
''' database, the stored connection is discarded. The lists are read through Eintraege, which takes
''' each item's shown text.
''' </summary>
Public Class EinstellungenTests
    ''' <summary>
    ''' The items are DataRowViews, so the text shown is taken from the column named in
    ''' DisplayMember.
    ''' </summary>
    Private Function Eintraege(ByVal liste As ComboBox) As String()
        Return liste.Items.Cast(Of DataRowView)().Select(Function(r) r(liste.DisplayMember).ToString()).ToArray()
    End Function

    <Test>
    Public Sub Listen_aus_der_Datenbank_und_Uebernehmen_speichert_die_Schluessel()
        Hilfe.NeuMitDaten()
        Dim f As fmEinstellungen = My.Forms.fmEinstellungen
        Hilfe.Zeige(f)
        Assert.AreEqual({"Lieferschein", "Rechnung"}, Eintraege(f.cbAuftragsart))
        Assert.AreEqual({"Nord GmbH", "Süd GmbH"}, Eintraege(f.cbMandant))
        ' Sperrlager, whose third column is 5 where the others have null, is expected to be
        ' missing from the list.
        Assert.AreEqual({"Halle A", "Halle B"}, Eintraege(f.cbLagerort))
        ' The preselected values are "1", matching the Mandant, Auftragsart and Lager settings
        ' from NeuMitDaten.
        Assert.AreEqual({"1", "1", "1"}, {f.cbAuftragsart.SelectedValue, f.cbMandant.SelectedValue, f.cbLagerort.SelectedValue})

        f.cbAuftragsart.SelectedIndex = 1
        f.cbMandant.SelectedIndex = 1
        f.cbLagerort.SelectedIndex = 1
        Hilfe.Druecke(f.btSpeichern)
        ' Saving stores the SelectedValue keys, not the shown names.
        Assert.AreEqual({"2", "2", "2"}, {Hilfe.Einstellung("Auftragsart"), Hilfe.Einstellung("Mandant"), Hilfe.Einstellung("Lager")})
        Assert.IsFalse(f.Visible)
    End Sub

    <Test>
    Public Sub Ohne_Datenbank_wird_die_Verbindung_verworfen()
        Hilfe.Neu("sql", "mysql", "connString", "Server=127.0.0.2;Database=kommissionierung;Uid=kommi;Pwd=kommi;")
        Dim f As fmEinstellungen = My.Forms.fmEinstellungen
        f.Show()
        Hilfe.Warte(Function() Hilfe.Meldungen.Count > 0)
        ' Mono aktiviert das Formular nach der Meldung nicht immer wieder: dann kommt die nächste
        ' Aktivierung, wenn man aus den Servereinstellungen zurückkehrt.
        If f.Visible Then
            Hilfe.Druecke(f.btnServereinstellungen)
            Hilfe.Druecke(My.Forms.fmServer.btSchliessen)
        End If
        Hilfe.Warte(Function() Not f.Visible)
        Assert.AreEqual({"Keine Verbindung zur Datenbank!"}, Hilfe.Meldungen)
        ' Both the connection string and the database type are expected to be emptied.
        Assert.AreEqual({"", ""}, {Hilfe.Einstellung("connString"), Hilfe.Einstellung("sql")})
    End Sub
End Class
