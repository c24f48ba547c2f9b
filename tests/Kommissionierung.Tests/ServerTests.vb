''' <summary>
''' Checks fmServer: the test connection stores the entered MySQL connection, an unreachable server
''' is reported, and stored values are shown again. Eingeben fills all fields of the form and picks
''' MySQL.
''' </summary>
Public Class ServerTests
    Private Function Eingeben(ByVal server As String) As fmServer
        Dim f As fmServer = My.Forms.fmServer
        Hilfe.Zeige(f)
        f.txtServer.Text = server
        f.txtDatenbank.Text = "kommissionierung"
        f.txtBenutzer.Text = "kommi"
        f.txtPasswort.Text = "kommi"
        f.rbMySQL.Checked = True
        Return f
    End Function

    <Test>
    Public Sub Testverbindung_speichert_MySQL_Verbindung_und_meldet_Erfolg()
        Hilfe.Neu()
        Hilfe.Druecke(Eingeben("127.0.0.1").btnTestverbindung)
        Assert.AreEqual({"Testverbindung erfolgreich!"}, Hilfe.Meldungen)
        Assert.AreEqual("mysql", Hilfe.Einstellung("sql"))
        ' The stored string is built from the fields as Server, Database, Uid and Pwd, giving
        ' exactly Hilfe.Verbindung for these inputs.
        Assert.AreEqual(Hilfe.Verbindung, Hilfe.Einstellung("connString"))
        Assert.AreEqual("kommi", Hilfe.Einstellung("Benutzer"))
    End Sub

    <Test>
    Public Sub Testverbindung_zu_unbekanntem_Server_scheitert()
        Hilfe.Neu()
        ' Auf dieser Adresse der Loopback hört kein Server.
        Hilfe.Druecke(Eingeben("127.0.0.2").btnTestverbindung)
        Assert.AreEqual({"Keine Verbindung zur Datenbank!"}, Hilfe.Meldungen)
    End Sub

    <Test>
    Public Sub Zeigt_die_gespeicherte_Verbindung()
        ' The separate parts stored in the settings must appear in the fields, and "mysql" must
        ' check the MySQL option.
        Hilfe.Neu("sql", "mysql", "Server", "db1", "Datenbank", "lager", "Benutzer", "ich", "Passwort", "pw")
        Dim f As fmServer = My.Forms.fmServer
        Hilfe.Zeige(f)
        Assert.AreEqual({"db1", "lager", "ich", "pw"}, {f.txtServer.Text, f.txtDatenbank.Text, f.txtBenutzer.Text, f.txtPasswort.Text})
        Assert.IsTrue(f.rbMySQL.Checked)

        ' Werte mit Zeichen, die in XML etwas bedeuten, werden gespeichert und so wieder gelesen.
        f.txtPasswort.Text = "p&w<1>"
        Hilfe.Druecke(f.btSpeichern)
        ' Zeige waits until Activated has run, so the field shows the value as read back after
        ' saving.
        Hilfe.Zeige(f)
        Assert.AreEqual("p&w<1>", f.txtPasswort.Text)
        ' The connection string is expected to contain the password unchanged.
        Assert.AreEqual("Server=db1;Database=lager;Uid=ich;Pwd=p&w<1>;", Hilfe.Einstellung("connString"))
    End Sub
End Class
