''' <summary>
''' Covers opening an order in fmPositionen, moving between its positions and booking counts,
''' including serial-number prompts and questions about differing quantities. Orders are opened
''' through Hilfe.Kommissioniere, which types the number into the start form and waits for
''' fmPositionen to become active. Bookings are read from the form's dtAuftrag table, not the
''' database.
''' </summary>
Public Class PositionenTests
    <Test>
    Public Sub Unbekannte_oder_fremde_Vorgangsnummer()
        Hilfe.NeuMitDaten()
        Hilfe.Auftrag()
        Dim s As fmStart = My.Forms.fmStart
        s.txtVorgangsnummer.Text = "V-999"
        Hilfe.Druecke(s.btBearbStart)
        ' An unknown number brings one message and leaves the start form ready for another entry.
        Assert.AreEqual({"Bitte geben Sie eine gültige Vorgangsnummer ein."}, Hilfe.Meldungen)
        Assert.IsFalse(My.Forms.fmPositionen.Visible)
        Assert.IsFalse(s.boBearbeitungGestartet)
        Assert.IsTrue(s.txtVorgangsnummer.Enabled)
        Assert.AreEqual("Kommissionieren", s.btBearbStart.Text)

        ' Ein Auftrag der Auftragsart 2 desselben Mandanten bringt keine Positionen.
        Hilfe.Einfuegen("Auftrag", {104, "V-104", "1", "2", 1, "2026-12-01"})
        Hilfe.Einfuegen("Positionen", {505, 104, 1, 3, 1, 0})
        ' The form opens, but no rows are loaded for it.
        Assert.AreEqual(0, Hilfe.Kommissioniere("V-104").dsPositionen.Tables("table").Rows.Count)
    End Sub

    <Test>
    Public Sub Bekannte_Vorgangsnummer_zeigt_die_erste_Position_nach_Lagerort()
        Hilfe.NeuMitDaten()
        Hilfe.Auftrag()
        Dim p As fmPositionen = Hilfe.Kommissioniere("V-100")
        ' Sorted by storage place R01 to R04, the order is B-200, C-300, A-100, D-400, so B-200
        ' (Pos 2, with serial numbers) comes first.
        Assert.AreEqual({"1 von 4", "B-200", "R01", "True"}, {p.lblPosition.Text, p.lblArtikelnummer.Text, p.lblLagerort.Text, p.lblSNPflicht.Text})
        ' Opening the order is expected to set its status to 2.
        Assert.AreEqual("2", Hilfe.Lies("SELECT Status FROM Auftrag WHERE Auftrag = @0", 100))
    End Sub

    <Test>
    Public Sub Blaettern_durch_die_Positionen()
        Hilfe.NeuMitDaten()
        Hilfe.Auftrag()
        Dim p As fmPositionen = Hilfe.Kommissioniere("V-100")
        Dim gezeigt As New List(Of String)
        For Each knopf In {p.btNächster, p.btLetzter, p.btNächster, p.btVorheriger, p.btErster, p.btVorheriger}
            Hilfe.Druecke(knopf)
            gezeigt.Add(p.lblPosition.Text & " " & p.lblArtikelnummer.Text)
        Next
        ' Trace: next 1→2, last →4, next at 4 stays, previous →3, first →1, previous at 1 stays.
        Assert.AreEqual({"2 von 4 C-300", "4 von 4 D-400", "4 von 4 D-400", "3 von 4 A-100", "1 von 4 B-200", "1 von 4 B-200"}, gezeigt)

        p.txtPosition.Text = "3"
        Hilfe.Druecke(p.btPosition)
        Assert.AreEqual("3 von 4 A-100", p.lblPosition.Text & " " & p.lblArtikelnummer.Text)
        p.txtPosition.Text = "5"
        Hilfe.Druecke(p.btPosition)
        p.txtPosition.Text = "x"
        Hilfe.Druecke(p.btPosition)
        ' Position 5 is past the last of 4 and "x" is not a number; each is rejected with its own
        ' message.
        Assert.AreEqual({"Bitte geben Sie eine gültige Positionsnummer ein.", "Bitte geben Sie eine gültige Positionsnummer ein."}, Hilfe.Meldungen)
        ' After both rejected jumps, the form stays on position 3.
        Assert.AreEqual("3 von 4", p.lblPosition.Text)
    End Sub

    ''' <summary>
    ''' Lists each booking row as Position:Lieferanzahl, in the order the rows were added.
    ''' </summary>
    Private Function Buchungen(ByVal p As fmPositionen) As String()
        Return p.dtAuftrag.Rows.Cast(Of DataRow)().Select(Function(r) r("Position").ToString() & ":" & r("Lieferanzahl").ToString()).ToArray()
    End Function

    <Test>
    Public Sub Komplett_mit_Seriennummern_je_Stueck()
        Hilfe.NeuMitDaten()
        Hilfe.Auftrag()
        Dim p As fmPositionen = Hilfe.KommissioniereAlles()
        ' One prompt per piece of B-200 (2 pieces), each answered by the next queued serial
        ' number.
        Assert.AreEqual({"Bitte geben Sie die Seriennummer ein:", "Bitte geben Sie die Seriennummer ein:"}, Hilfe.Meldungen)
        ' B-200 appears twice, one row per serial number, each carrying the full count 2; the
        ' other positions follow in display order.
        Assert.AreEqual({"2:2", "2:2", "3:4", "1:3", "4:1"}, Buchungen(p))
        Assert.AreEqual({"502:S1:B-200", "502:S2:B-200"}, p.dtSeriennummer.Rows.Cast(Of DataRow)().Select(Function(r) r("Posten").ToString() & ":" & r("Seriennummer").ToString() & ":" & r("Artikelnummer").ToString()))
    End Sub

    <Test>
    Public Sub Stueckzahl_abweichend_nur_nach_Ja()
        Hilfe.NeuMitDaten()
        Hilfe.Auftrag()
        Dim p As fmPositionen = Hilfe.Kommissioniere("V-100")
        Hilfe.Druecke(p.btNächster)
        ' A non-numeric count is ignored without a dialog: Meldungen ends up holding only the
        ' three quantity questions.
        p.txtStueck.Text = "x"
        Hilfe.Druecke(p.btStueck)
        p.txtStueck.Text = "5"
        Hilfe.Antworten.Enqueue(DialogResult.No)
        Hilfe.Druecke(p.btStueck)
        ' After No, nothing is booked; the form stays on position 2 and keeps the entered 5.
        Assert.AreEqual({"2 von 4", "5"}, {p.lblPosition.Text, p.txtStueck.Text})
        Assert.IsEmpty(Buchungen(p))

        Hilfe.Antworten.Enqueue(DialogResult.Yes)
        Hilfe.Druecke(p.btStueck)
        p.txtStueck.Text = "2"
        Hilfe.Antworten.Enqueue(DialogResult.Yes)
        Hilfe.Druecke(p.btStueck)
        p.txtStueck.Text = "1"
        Hilfe.Druecke(p.btStueck)
        Assert.AreEqual({"Kommissionierungssumme größer als erfordert! Eingabe trotzdem verwenden?",
                         "Kommissionierungssumme größer als erfordert! Eingabe trotzdem verwenden?",
                         "Kommissionierungssumme kleiner als erfordert! Eingabe trotzdem verwenden?"}, Hilfe.Meldungen)
        ' 5 for C-300 (4 ordered) after Yes; 2 for A-100 (3 ordered) after Yes; 1 for D-400
        ' matches, so no question.
        Assert.AreEqual({"3:5", "1:2", "4:1"}, Buchungen(p))
        ' The count box is expected to be cleared after a booking.
        Assert.AreEqual("", p.txtStueck.Text)
    End Sub
End Class
