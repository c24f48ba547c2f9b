' Was die Tests brauchen: die Einstellungsdatei, Zeilen in der Test-Datenbank, Formulare zeigen,
' Knöpfe drücken und modale Fenster beantworten. Alle Tests laufen auf einem Thread (nunit3-console
' --workers=0), denn My.Forms hält ein Formular je Thread.
Imports System.IO
Imports System.Reflection

<SetUpFixture>
Public Class Hilfe
    Public Shared ReadOnly Datei As String = Environment.GetEnvironmentVariable("EINSTELLUNGEN")
    Public Const Verbindung As String = "Server=127.0.0.1;Database=kommissionierung;Uid=kommi;Pwd=kommi;"

    Private Shared gefunden As String
    Private Shared WithEvents tmAntworten As Timer
    Public Shared ReadOnly Antworten As New Queue(Of Object)
    Public Shared ReadOnly Meldungen As New List(Of String)

    <OneTimeSetUp>
    Public Sub Vorher()
        Directory.CreateDirectory(Path.GetDirectoryName(Datei))
        If File.Exists(Datei) Then gefunden = File.ReadAllText(Datei)
        tmAntworten = New Timer With {.Interval = 50, .Enabled = True}
    End Sub

    <OneTimeTearDown>
    Public Sub Nachher()
        tmAntworten.Dispose()
        If gefunden Is Nothing Then File.Delete(Datei) Else File.WriteAllText(Datei, gefunden)
    End Sub

    ' Ein frisches Programm: neue Formulare, die gegebenen Einstellungen, leere Tabellen.
    Public Shared Sub Neu(ByVal ParamArray werte() As String)
        With My.Forms
            .fmStart = Nothing : .fmAnmeldung = Nothing : .fmEinstellungen = Nothing
            .fmServer = Nothing : .fmVorgangsliste = Nothing : .fmPositionen = Nothing
        End With
        Antworten.Clear()
        Meldungen.Clear()
        Dim xml As New Text.StringBuilder("<Einstellungen>")
        For Each schluessel In {"sql", "connString", "Server", "Datenbank", "Benutzer", "Passwort", "Mandant", "Auftragsart", "Lager", "letzterBenutzer", "Version"}
            Dim i As Integer = Array.IndexOf(werte, schluessel)
            xml.Append("<" & schluessel & ">" & If(i >= 0, werte(i + 1), "") & "</" & schluessel & ">")
        Next
        File.WriteAllText(Datei, xml.Append("</Einstellungen>").ToString())
        For Each tabelle In {"Mandant", "Auftrag_Art", "Lagerort", "Mitarbeiter", "Artikel", "Auftrag", "Positionen", "Zeitmessung", "Seriennummer", "Artikel_Ser"}
            Lies("DELETE FROM " & tabelle)
        Next
    End Sub

    ' Einstellungen und Stammdaten, mit denen die Jobs laufen: Mandant 1, Auftragsart 1, Lager 1.
    Public Shared Sub NeuMitDaten(ByVal ParamArray werte() As String)
        Neu({"sql", "mysql", "connString", Verbindung, "Mandant", "1", "Auftragsart", "1", "Lager", "1"}.Concat(werte).ToArray())
        Einfuegen("Mandant", {"1", "Nord GmbH"}, {"2", "Süd GmbH"})
        Einfuegen("Auftrag_Art", {"1", "Lieferschein"}, {"2", "Rechnung"})
        Einfuegen("Lagerort", {"1", "Halle A", Nothing}, {"2", "Halle B", Nothing}, {"3", "Sperrlager", 5})
        Einfuegen("Mitarbeiter", {7, "1", "anna", "geheim", 0}, {8, "1", "bernd", "b", 1}, {9, "1", "chef", "c", 2}, {10, "2", "dora", "d", 0})
    End Sub

    ' Auftrag 100 (V-100) mit vier Positionen; nach Lagerort: B-200 (Pos 2, zwei Stück mit
    ' Seriennummer), C-300 (Pos 3, 4), A-100 (Pos 1, 3), D-400 (Pos 4, 1).
    Public Shared Sub Auftrag()
        Einfuegen("Artikel", {1, "A-100", "4001", "L1", "R03", 10, "False"}, {2, "B-200", "4002", "L2", "R01", 5, "True"},
                  {3, "C-300", "4003", "L3", "R02", 8, "False"}, {4, "D-400", "4004", "L4", "R04", 1, Nothing})
        Einfuegen("Auftrag", {100, "V-100", "1", "1", 1, "2026-12-01"})
        Einfuegen("Positionen", {501, 100, 1, 1, 3, 0}, {502, 100, 2, 2, 2, 0}, {503, 100, 3, 3, 4, 0}, {504, 100, 4, 4, 1, 0})
        Einfuegen("Artikel_Ser", {2, "S1", 1}, {2, "S2", 3})
    End Sub

    ' Meldet anna über die Anmeldung an, mit ihrem oder dem gegebenen Passwort.
    Public Shared Sub Anmelden(Optional ByVal passwort As String = "geheim")
        Dim f As fmAnmeldung = My.Forms.fmAnmeldung
        Zeige(f)
        f.cbAnmeldename.SelectedItem = "anna"
        f.txtPasswort.Text = passwort
        Druecke(f.btAnmelden)
    End Sub

    ' Kommissionieren über die Vorgangsnummer im Startfenster; gibt die gezeigten Positionen zurück.
    Public Shared Function Kommissioniere(ByVal nummer As String) As fmPositionen
        My.Forms.fmStart.txtVorgangsnummer.Text = nummer
        Druecke(My.Forms.fmStart.btBearbStart)
        Warte(Function() Form.ActiveForm Is My.Forms.fmPositionen)
        Return My.Forms.fmPositionen
    End Function

    ' Bucht alle Positionen von V-100 zu 100 %, mit den Seriennummern S1 und S2.
    Public Shared Function KommissioniereAlles() As fmPositionen
        Dim p As fmPositionen = Kommissioniere("V-100")
        Antworten.Enqueue("S1")
        Antworten.Enqueue("S2")
        For i = 1 To 4
            Druecke(p.btKomplett)
        Next
        Return p
    End Function

    Public Shared Sub Einfuegen(ByVal tabelle As String, ByVal ParamArray zeilen As Object()())
        For Each zeile In zeilen
            Lies("INSERT INTO " & tabelle & " VALUES (" & String.Join(", ", zeile.Select(Function(w, i) "@" & i)) & ")", zeile)
        Next
    End Sub

    ' Führt die Abfrage aus und gibt ihre Zeilen zurück: Spalten mit ":", Zeilen mit " " verbunden.
    Public Shared Function Lies(ByVal text As String, ByVal ParamArray werte() As Object) As String
        Using conn As New MySqlConnector.MySqlConnection(Verbindung)
            conn.Open()
            Dim cmd As New MySqlConnector.MySqlCommand(text, conn)
            For i = 0 To werte.Length - 1
                cmd.Parameters.AddWithValue("@" & i, werte(i))
            Next
            Dim zeilen As New List(Of String)
            Using r = cmd.ExecuteReader()
                Do While r.Read()
                    zeilen.Add(String.Join(":", Enumerable.Range(0, r.FieldCount).Select(Function(i) Convert.ToString(r(i), Globalization.CultureInfo.InvariantCulture))))
                Loop
            End Using
            Return String.Join(" ", zeilen)
        End Using
    End Function

    Public Shared Function Einstellung(ByVal schluessel As String) As String
        Return New cl_Datei().LeseXML(schluessel)
    End Function

    ' Zeigt ein Formular und wartet, bis es aktiv ist und sein Activated gelaufen ist.
    Public Shared Sub Zeige(ByVal form As Form)
        form.Show()
        Warte(Function() Form.ActiveForm Is form)
    End Sub

    Public Shared Sub Warte(ByVal bedingung As Func(Of Boolean))
        Dim bis As Date = Date.Now.AddSeconds(10)
        Do Until bedingung()
            If Date.Now > bis Then Assert.Fail("Zeit abgelaufen")
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Application.DoEvents()
    End Sub

    ' Ein Tipp auf den Knopf, auch auf einem Formular, das nicht gezeigt wird.
    Public Shared Sub Druecke(ByVal knopf As Button)
        Loese(knopf, "OnClick", EventArgs.Empty)
    End Sub

    ' Löst ein Ereignis des Steuerelements aus, wie es Maus oder Tastatur tun.
    Public Shared Sub Loese(ByVal element As Control, ByVal methode As String, ByVal e As EventArgs)
        element.GetType().GetMethod(methode, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(element, {e})
        Application.DoEvents()
    End Sub

    ' Beantwortet das modale Fenster, sobald es aktiv ist, einmal mit der nächsten Antwort: ein
    ' DialogResult, oder ein Text, der ins Eingabefeld kommt. Sein Text kommt in Meldungen.
    Private Shared Sub tmAntworten_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmAntworten.Tick
        Dim f As Form = Form.ActiveForm
        If f IsNot Nothing AndAlso f.Modal AndAlso f.DialogResult = DialogResult.None Then
            Dim feld As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Meldungen.Add(If(feld IsNot Nothing, CStr(feld.GetValue(f)), f.Controls.OfType(Of Label)().First().Text))
            Dim antwort As Object = If(Antworten.Count > 0, Antworten.Dequeue(), DialogResult.Cancel)
            If TypeOf antwort Is String Then
                f.Controls.OfType(Of TextBox)().First().Text = CStr(antwort)
                antwort = DialogResult.OK
            End If
            f.DialogResult = CType(antwort, DialogResult)
        End If
    End Sub
End Class
