''' <summary>
''' Checks the start form: without a connection only the server settings are reachable; with a
''' connection the trial-period check shows its label and starts tmTimer2; closing asks first. Each
''' test starts from Hilfe.Neu or NeuMitDaten.
''' </summary>
Public Class StartTests
    <Test>
    Public Sub Ohne_Verbindung_nur_zu_den_Servereinstellungen()
        ' Neu without values leaves sql and connString empty.
        Hilfe.Neu()
        Dim f As fmStart = My.Forms.fmStart
        Hilfe.Zeige(f)
        Assert.IsTrue(f.btServereinstellungen.Visible)
        Assert.AreEqual("zu den Servereinstellungen", f.btServereinstellungen.Text)
        For Each c As Control In {f.btAnmelden, f.btEinstellungen, f.btBearbStart, f.btBearbUebertragen, f.btnVorgangsliste, f.txtVorgangsnummer}
            Assert.IsFalse(c.Enabled, c.Name)
        Next
    End Sub

    <Test>
    Public Sub Mit_Verbindung_greift_die_Testzeitraumpruefung()
        Hilfe.NeuMitDaten()
        Dim f As fmStart = My.Forms.fmStart
        Try
            Hilfe.Zeige(f)
            Assert.IsTrue(f.lblTestversion.Visible)
            ' With the test data, the trial period is expected to have run out.
            Assert.AreEqual("Testzeitraum abgelaufen!", f.lblTestversion.Text)
            Assert.IsTrue(f.tmTimer2.Enabled)
        Finally
            ' Vor dem Ende des Countdowns, der das Programm beendet.
            f.tmTimer2.Enabled = False
            ' Dropped so that the next test gets a new fmStart and not this one with its timer.
            My.Forms.fmStart = Nothing
        End Try
    End Sub

    <Test>
    Public Sub Beenden_nur_nach_Ja()
        Hilfe.Neu()
        Dim f As fmStart = My.Forms.fmStart
        Hilfe.Antworten.Enqueue(DialogResult.No)
        Hilfe.Druecke(f.btBeenden)
        ' After No, the form must still exist.
        Assert.IsFalse(f.IsDisposed)
        Hilfe.Antworten.Enqueue(DialogResult.Yes)
        Hilfe.Druecke(f.btBeenden)
        Assert.AreEqual({"Möchten Sie das Programm wirklich beenden?", "Möchten Sie das Programm wirklich beenden?"}, Hilfe.Meldungen)
        ' After Yes, the form is expected to be disposed.
        Assert.IsTrue(f.IsDisposed)
    End Sub
End Class
