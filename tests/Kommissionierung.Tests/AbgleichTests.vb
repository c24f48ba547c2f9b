''' <summary>
''' Checks the transfer of picked positions into the database through the start form's transfer
''' button, then reads the tables back with Hilfe.Lies. Each test rebuilds forms, settings and
''' tables with NeuMitDaten and Auftrag, so order 100 always starts with four open positions and
''' anna logged in. Answers to the dialogs are queued in Hilfe.Antworten before the press that opens
''' them, because the timer hands them out in queue order and answers Cancel once the queue is
''' empty.
''' </summary>
Public Class AbgleichTests
    <Test>
    Public Sub Vollstaendig_kommissioniert()
        Hilfe.NeuMitDaten()
        Hilfe.Auftrag()
        Hilfe.Anmelden()
        Dim p As fmPositionen = Hilfe.KommissioniereAlles()
        ' OK answers the success message. It is queued before the press because the modal dialog
        ' opens inside Druecke and is only closed by the timer.
        Hilfe.Antworten.Enqueue(DialogResult.OK)
        Hilfe.Druecke(My.Forms.fmStart.btBearbUebertragen)
        Assert.AreEqual("Abgleich erfolgreich durchgeführt!", Hilfe.Meldungen.Last())
        ' Status 4 is expected after a full transfer. The partial case below expects 3, and 2
        ' while the order stays open.
        Assert.AreEqual("4", Hilfe.Lies("SELECT Status FROM Auftrag WHERE Auftrag = @0", 100))
        ' Each Lieferanzahl equals the ordered quantity from Hilfe.Auftrag (3, 2, 4, 1); the two
        ' decimals come from the invariant-culture conversion in Lies.
        Assert.AreEqual("1:3.00 2:2.00 3:4.00 4:1.00", Hilfe.Lies("SELECT Pos, Lieferanzahl FROM Positionen ORDER BY Pos"))
        ' Exactly one timing row is expected for anna (employee 7), order 100 and store "1", dated
        ' today.
        Assert.AreEqual("1", Hilfe.Lies("SELECT COUNT(*) FROM Zeitmessung WHERE mitarbeiter = @0 AND auftrag = @1 AND lager = @2 AND datum = CURDATE()", 7, 100, "1"))
        Assert.AreEqual("502:S1 502:S2", Hilfe.Lies("SELECT Posten, Seriennummer FROM Seriennummer ORDER BY Seriennummer"))
        ' S1 (stock 1) is expected to be gone and S2 down from 3 to 2: one unit off for each
        ' booked serial number.
        Assert.AreEqual("S2:2.00", Hilfe.Lies("SELECT Seriennummer, Menge FROM Artikel_Ser"))
        ' The picked rows are expected to be cleared from the positions form once transferred.
        Assert.AreEqual(0, p.dtAuftrag.Rows.Count)
    End Sub

    <Test>
    Public Sub Unvollstaendig_erst_nach_Nachfrage()
        Hilfe.NeuMitDaten()
        Hilfe.Auftrag()
        Hilfe.Anmelden()
        Dim p As fmPositionen = Hilfe.Kommissioniere("V-100")
        ' Next moves to position 2 (C-300, Pos 3, 4 pieces), which is then booked in full before
        ' the form is closed.
        Hilfe.Druecke(p.btNächster)
        Hilfe.Druecke(p.btKomplett)
        Hilfe.Druecke(p.btnClose)
        ' No to the "not all positions" question must leave the order at status 2 and keep its
        ' number in the start form.
        Hilfe.Antworten.Enqueue(DialogResult.No)
        Hilfe.Druecke(My.Forms.fmStart.btBearbUebertragen)
        Assert.AreEqual("2", Hilfe.Lies("SELECT Status FROM Auftrag WHERE Auftrag = @0", 100))
        ' Der Auftrag bleibt offen und lässt sich fortsetzen.
        Assert.AreEqual("V-100", My.Forms.fmStart.txtVorgangsnummer.Text)
        Hilfe.Druecke(My.Forms.fmStart.btBearbStart)
        Hilfe.Warte(Function() Form.ActiveForm Is p)
        ' Resuming shows position 3, the one the form had moved on to after booking position 2.
        Assert.AreEqual("3 von 4", p.lblPosition.Text)

        Hilfe.Antworten.Enqueue(DialogResult.Yes)
        Hilfe.Antworten.Enqueue(DialogResult.OK)
        Hilfe.Druecke(My.Forms.fmStart.btBearbUebertragen)
        ' Meldungen keeps every dialog text since NeuMitDaten, so the first question (answered No)
        ' is listed again before the Yes and the success message.
        Assert.AreEqual({"Es wurden nicht alle Positionen bearbeitet! Fortfahren?", "Es wurden nicht alle Positionen bearbeitet! Fortfahren?", "Abgleich erfolgreich durchgeführt!"}, Hilfe.Meldungen)
        Assert.AreEqual("3", Hilfe.Lies("SELECT Status FROM Auftrag WHERE Auftrag = @0", 100))
        ' Only Pos 3 gets its 4 pieces; the positions never booked stay at 0.
        Assert.AreEqual("0.00 0.00 4.00 0.00", Hilfe.Lies("SELECT Lieferanzahl FROM Positionen ORDER BY Pos"))
    End Sub
End Class
