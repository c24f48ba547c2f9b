Public Class AbgleichTests
    Private Function Wert(ByVal sql As String) As String
        Return Convert.ToString(Hilfe.Sql(sql), Globalization.CultureInfo.InvariantCulture)
    End Function

    <Test>
    Public Sub Vollstaendig_kommissioniert()
        Hilfe.NeuMitDaten()
        Hilfe.Auftrag()
        Hilfe.Anmelden()
        Dim p As fmPositionen = Hilfe.KommissioniereAlles()
        Hilfe.Antworten.Enqueue(DialogResult.OK)
        Hilfe.Druecke(My.Forms.fmStart.btBearbUebertragen)
        Assert.AreEqual("Abgleich erfolgreich durchgeführt!", Hilfe.Meldungen.Last())
        Assert.AreEqual("4", Wert("SELECT Status FROM Auftrag WHERE Auftrag = 100"))
        Assert.AreEqual("1:3.00 2:2.00 3:4.00 4:1.00", Wert("SELECT GROUP_CONCAT(Pos, ':', Lieferanzahl ORDER BY Pos SEPARATOR ' ') FROM Positionen"))
        Assert.AreEqual("1", Wert("SELECT COUNT(*) FROM Zeitmessung WHERE mitarbeiter = 7 AND auftrag = 100 AND lager = '1' AND datum = CURDATE()"))
        Assert.AreEqual("502:S1 502:S2", Wert("SELECT GROUP_CONCAT(Posten, ':', Seriennummer ORDER BY Seriennummer SEPARATOR ' ') FROM Seriennummer"))
        Assert.AreEqual("S2:2.00", Wert("SELECT GROUP_CONCAT(Seriennummer, ':', Menge) FROM Artikel_Ser"))
        Assert.AreEqual(0, p.dtAuftrag.Rows.Count)
    End Sub

    <Test>
    Public Sub Unvollstaendig_erst_nach_Nachfrage()
        Hilfe.NeuMitDaten()
        Hilfe.Auftrag()
        Hilfe.Anmelden()
        Dim p As fmPositionen = Hilfe.Kommissioniere("V-100")
        Hilfe.Druecke(p.btNächster)
        Hilfe.Druecke(p.btKomplett)
        Hilfe.Antworten.Enqueue(DialogResult.No)
        Hilfe.Druecke(My.Forms.fmStart.btBearbUebertragen)
        Assert.AreEqual("2", Wert("SELECT Status FROM Auftrag WHERE Auftrag = 100"))

        Hilfe.Antworten.Enqueue(DialogResult.Yes)
        Hilfe.Antworten.Enqueue(DialogResult.OK)
        Hilfe.Druecke(My.Forms.fmStart.btBearbUebertragen)
        Assert.AreEqual({"Es wurden nicht alle Positionen bearbeitet! Fortfahren?", "Es wurden nicht alle Positionen bearbeitet! Fortfahren?", "Abgleich erfolgreich durchgeführt!"}, Hilfe.Meldungen)
        Assert.AreEqual("3", Wert("SELECT Status FROM Auftrag WHERE Auftrag = 100"))
        Assert.AreEqual("0.00 0.00 4.00 0.00", Wert("SELECT GROUP_CONCAT(Lieferanzahl ORDER BY Pos SEPARATOR ' ') FROM Positionen"))
    End Sub
End Class
