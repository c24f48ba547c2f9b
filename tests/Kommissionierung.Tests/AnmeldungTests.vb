''' <summary>
''' Covers login and logout on fmAnmeldung and their effect on the start form and the stored last
''' user. Logins go by name and password through Hilfe.Anmelden or by a scanned barcode through
''' Scanne. Failures are counted by the dialog texts the timer collects in Hilfe.Meldungen.
''' </summary>
Public Class AnmeldungTests
    <Test>
    Public Sub Anmelden_mit_Passwort()
        ' With letzterBenutzer set to bernd, the login form is expected to preselect him.
        Hilfe.NeuMitDaten("letzterBenutzer", "bernd")
        Dim f As fmAnmeldung = My.Forms.fmAnmeldung
        Hilfe.Zeige(f)
        ' Of the four employees from NeuMitDaten, only anna and bernd are expected in the list;
        ' chef and dora are left out.
        Assert.AreEqual({"anna", "bernd"}, f.cbAnmeldename.Items)
        Assert.AreEqual("bernd", f.cbAnmeldename.SelectedItem)

        Hilfe.Anmelden()
        Assert.IsTrue(f.boAngemeldet)
        Assert.AreEqual("anna", My.Forms.fmStart.lblBenutzer.Text)
        Assert.AreEqual("Abmelden", My.Forms.fmStart.btAnmelden.Text)
        Assert.AreEqual("anna", Hilfe.Einstellung("letzterBenutzer"))
        Assert.IsEmpty(Hilfe.Meldungen)
    End Sub

    <Test>
    Public Sub Falsches_Passwort_bleibt_abgemeldet()
        Hilfe.NeuMitDaten()
        Hilfe.Anmelden("falsch")
        My.Forms.fmAnmeldung.cbAnmeldename.SelectedItem = Nothing
        Hilfe.Druecke(My.Forms.fmAnmeldung.btAnmelden)
        ' Both the wrong password and the empty name selection must each bring one "Falsche
        ' Eingabe!".
        Assert.AreEqual({"Falsche Eingabe!", "Falsche Eingabe!"}, Hilfe.Meldungen)
        Assert.IsFalse(My.Forms.fmAnmeldung.boAngemeldet)
        Assert.AreEqual("Nicht angemeldet!", My.Forms.fmStart.lblBenutzer.Text)
    End Sub

    ''' <summary>
    ''' Imitates a scanner: the code goes into the password box and is ended with Enter, raised
    ''' through OnKeyPress by reflection.
    ''' </summary>
    Private Sub Scanne(ByVal barcode As String)
        My.Forms.fmAnmeldung.txtPasswort.Text = barcode
        Hilfe.Loese(My.Forms.fmAnmeldung.txtPasswort, "OnKeyPress", New KeyPressEventArgs(ChrW(Keys.Enter)))
    End Sub

    <Test>
    Public Sub Anmelden_mit_Barcode()
        Hilfe.NeuMitDaten()
        Hilfe.Einfuegen("Mitarbeiter", {100, "1", "emil", "e", 1})
        Dim f As fmAnmeldung = My.Forms.fmAnmeldung
        Hilfe.Zeige(f)
        ' No employee has the id 55, so this scan is rejected with a single message.
        Scanne("LOGIN0USERID55")
        Assert.AreEqual({"Falsche Eingabe!"}, Hilfe.Meldungen)
        Assert.IsFalse(f.boAngemeldet)

        ' Id 8 logs in bernd without a name being chosen, and he is stored as the last user.
        Scanne("LOGIN0USERID8")
        Assert.IsTrue(f.boAngemeldet)
        Assert.AreEqual("bernd", My.Forms.fmStart.lblBenutzer.Text)
        Assert.AreEqual("bernd", Hilfe.Einstellung("letzterBenutzer"))
        ' A further scan while logged in switches the user to emil (id 100).
        Scanne("LOGIN0USERID100")
        Assert.AreEqual("emil", My.Forms.fmStart.lblBenutzer.Text)
    End Sub

    <Test>
    Public Sub cl_Login_liest_Nullen_im_Barcode()
        ' As in LOGIN0USERID8, the 0 before "userid" belongs to neither number, while the zeros
        ' inside 100 and 1030 must be kept.
        Assert.AreEqual("100;1030", New cl_Login().PruefeBarcode("1000userid1030"))
    End Sub

    <Test>
    Public Sub Abmelden()
        Hilfe.NeuMitDaten()
        Hilfe.Anmelden()
        Dim s As fmStart = My.Forms.fmStart
        s.txtVorgangsnummer.Text = "V-100"
        Hilfe.Druecke(s.btAnmelden)
        Assert.AreEqual("Anmelden", s.btAnmelden.Text)
        Assert.IsFalse(My.Forms.fmAnmeldung.boAngemeldet)
        ' After logout, every control that needs a login must be disabled.
        For Each c As Control In {s.btBearbStart, s.btBearbUebertragen, s.txtVorgangsnummer, s.btnVorgangsliste}
            Assert.IsFalse(c.Enabled, c.Name)
        Next
        ' The order number box is expected to go back to its placeholder text, leading space
        ' included.
        Assert.AreEqual(" Vorgangsnummer", s.txtVorgangsnummer.Text)
    End Sub
End Class
