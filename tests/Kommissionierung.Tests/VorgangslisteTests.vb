''' <summary>
''' Checks the list of open orders in fmVorgangsliste and picking the order tapped in its grid. It
''' also checks the warning when the list is opened while bookings are not yet transferred. The
''' grid's DataSource is read as a DataTable, with columns "Num." and "Pos.".
''' </summary>
Public Class VorgangslisteTests
    <Test>
    Public Sub Offene_Auftraege_und_Kommissionieren_des_angetippten()
        Hilfe.NeuMitDaten()
        Hilfe.Auftrag()
        Hilfe.Einfuegen("Auftrag", {101, "V-101", "1", "1", 3, "2026-11-20"}, {102, "V-102", "1", "1", 2, "2026-11-01"},
                        {103, "V-103", "2", "1", 1, "2026-11-01"}, {104, "V-104", "1", "2", 1, "2026-11-01"})
        Hilfe.Einfuegen("Positionen", {505, 101, 1, 3, 1, 0})
        Dim f As fmVorgangsliste = My.Forms.fmVorgangsliste
        Hilfe.Druecke(My.Forms.fmStart.btnVorgangsliste)
        Hilfe.Warte(Function() Form.ActiveForm Is f)
        Dim tabelle As DataTable = CType(f.dgVorgangsliste.DataSource, DataTable)
        ' Of the five orders, only V-101 and V-100 are expected, with V-101 first.
        Assert.AreEqual({"V-101", "V-100"}, tabelle.Rows.Cast(Of DataRow)().Select(Function(r) r("Num.").ToString()))
        ' The "Pos." column holds the number of positions: 1 for V-101, 4 for V-100.
        Assert.AreEqual({"1", "4"}, tabelle.Rows.Cast(Of DataRow)().Select(Function(r) r("Pos.").ToString()))

        ' The DataGrid takes row then column, so this is row 0, V-101, in column 2.
        Dim zelle As Rectangle = f.dgVorgangsliste.GetCellBounds(0, 2)
        ' A left click 2 pixels inside that cell, raised through OnMouseUp as the mouse would.
        Hilfe.Loese(f.dgVorgangsliste, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, zelle.X + 2, zelle.Y + 2, 0))
        Hilfe.Druecke(f.btnKommissionieren)
        Dim p As fmPositionen = My.Forms.fmPositionen
        Hilfe.Warte(Function() Form.ActiveForm Is p)
        Assert.AreEqual("1 von 1", p.lblPosition.Text)
        Assert.AreEqual("C-300", p.lblArtikelnummer.Text)
        ' Picking is expected to hide the list and open V-101 with its single position C-300.
        Assert.IsFalse(f.Visible)
    End Sub

    <Test>
    Public Sub Nicht_abgeglichene_Buchungen_gehen_nach_Warnung_verloren()
        Hilfe.NeuMitDaten()
        Hilfe.Auftrag()
        Dim p As fmPositionen = Hilfe.Kommissioniere("V-100")
        Hilfe.Druecke(p.btNächster)
        Hilfe.Druecke(p.btKomplett)
        ' One booking made before leaving the positions form.
        Assert.AreEqual(1, p.dtAuftrag.Rows.Count)
        Hilfe.Antworten.Enqueue(DialogResult.Yes)
        Hilfe.Druecke(My.Forms.fmStart.btnVorgangsliste)
        ' Yes to the warning is expected to discard the unsent booking and open the list.
        Assert.AreEqual({"Letzter Auftrag noch nicht abgeglichen. Daten gehen verloren. Fortsetzen?"}, Hilfe.Meldungen)
        Assert.AreEqual(0, p.dtAuftrag.Rows.Count)
        Hilfe.Warte(Function() Form.ActiveForm Is My.Forms.fmVorgangsliste)
    End Sub
End Class
