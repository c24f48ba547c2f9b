Imports System.Data.SqlClient
Imports System.IO
Public Class fmAnmeldung

    ''' <summary>
    ''' Set to True only after a successful login, by button or by barcode. While it is True,
    ''' activating the form hides it again instead of reloading the name list.
    ''' </summary>
    Public boAngemeldet As Boolean
    Private cl_Datei As New cl_Datei
    Private cl_Datenbank As New cl_Datenbank
    ''' <summary>
    ''' Read again from the "sql" setting on each activation. The barcode login builds the same
    ''' query for either value.
    ''' </summary>
    Private strSQLType As String = ""

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

#Region "2-Problemen"
    ''' <summary>
    ''' Handles both GotFocus and Activated, so this runs often. It always clears the password. When
    ''' no one is logged in, it refills the name list from the second column of the staff data set,
    ''' preselects the last stored user and moves focus to the password box. Errors while clearing
    ''' or loading are swallowed, which can leave the list empty or partial.
    ''' </summary>
    Private Sub fmAnmeldung_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.GotFocus, MyBase.Activated

        Dim dr As DataRow
        Dim ds As DataSet
        Dim strAnmeldename As String

        strSQLType = cl_Datei.LeseXML("sql")

        txtPasswort.Text = ""
        If Not boAngemeldet Then

            strAnmeldename = cl_Datei.LeseXML("letzterBenutzer").Trim

            ds = New DataSet

            Try
                cbAnmeldename.Items.Clear()
            Catch ex As Exception
            End Try

            Try
                ds = cl_Datenbank.HoleMitarbeiter
                For Each dr In ds.Tables(0).Rows
                    cbAnmeldename.Items.Add(dr.Item(1).ToString)
                Next
            Catch ex As Exception
            End Try

            If strAnmeldename <> "" Then
                cbAnmeldename.SelectedItem = strAnmeldename
                txtPasswort.Focus()
            End If
        Else
            Me.Hide()
        End If

    End Sub
    ''' <summary>
    ''' Does nothing once logged in. Otherwise it checks the selected name and password with
    ''' HoleMitarbeiterID. On success it updates the start form's button and label, stores the name
    ''' as the last user and hides the form.
    ''' </summary>
    Private Sub btAnmelden_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btAnmelden.Click

        If Not boAngemeldet Then
            If cl_Datenbank.HoleMitarbeiterID(CStr(cbAnmeldename.SelectedItem), txtPasswort.Text) Then
                boAngemeldet = True
                fmStart.btAnmelden.Text = "Abmelden"
                If cl_Datei.SchreibeXML("letzterBenutzer", cbAnmeldename.SelectedItem.ToString) = False Then
                    MessageBox.Show("Anmeldename konnte nicht gespeichert werden!", "SchreibeXML()")
                End If
                fmStart.lblBenutzer.Text = cbAnmeldename.SelectedItem.ToString
                Me.Hide()
            Else
                boAngemeldet = False

                MessageBox.Show("Falsche Eingabe!", "Anmeldung", _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)

            End If
        End If

    End Sub
    ''' <summary>
    ''' Enter with text containing both "login" and "userid", in any case, is treated as a scanned
    ''' barcode. Any other Enter behaves like clicking the login button.
    ''' </summary>
    Private Sub txtPasswort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPasswort.KeyPress
        Dim strVersion As String

        strVersion = cl_Datei.LeseXML("Version")

        If e.KeyChar = ChrW(Keys.Enter) Then
            If InStr(txtPasswort.Text.ToLower, "login") > 0 And InStr(txtPasswort.Text.ToLower, "userid") > 0 Then
                Dim strID(2) As String
                Try
                    ' strID(1) holds the employee ID taken from the barcode.
                    strID = PruefeBarcode(txtPasswort.Text.ToLower).Split(CChar(";"))

                    If strSQLType = "mssql" Then
                        ' Looks up the login name for that ID within the current Mandant, limited
                        ' to Art below 200, and stores it as the last user. If no row matches,
                        ' Rows(0) throws and the catch shows the wrong-input message.
                        cl_Datei.SchreibeXML("letzterBenutzer", cl_Datenbank.GetDataSet( _
                              "SELECT Anmeldename FROM Mitarbeiter WHERE Mandant = " + cl_Datei.LeseXML("Mandant") + " AND Mitarbeiter = '" + strID(1).Replace("'", "''") + "' AND Art < 200;").Tables(0).Rows(0).Item(0).ToString)
                    Else
                        cl_Datei.SchreibeXML("letzterBenutzer", cl_Datenbank.GetDataSet( _
                           "SELECT Anmeldename FROM Mitarbeiter WHERE Mandant = " + cl_Datei.LeseXML("Mandant") + " AND Mitarbeiter = '" + strID(1).Replace("'", "''") + "' AND Art < 200;").Tables(0).Rows(0).Item(0).ToString)
                    End If
                Catch ex As Exception
                    'Keine ID im Barcode oder kein Mitarbeiter zu dieser ID
                    boAngemeldet = False
                    MessageBox.Show("Falsche Eingabe!", "Anmeldung", _
                        MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End Try

                boAngemeldet = True
                fmStart.btAnmelden.Text = "Abmelden"
                ' The label is taken from the stored setting, because the combo box selection is
                ' not changed on this path.
                fmStart.lblBenutzer.Text = cl_Datei.LeseXML("letzterBenutzer")
                Me.Hide()
            Else
                btAnmelden_Click(sender, e)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Splits at the first "0userid". Example: "ab00c0userid7userid" gives "ab00c" and "7userid",
    ''' then "abc" and "7", so the result is "abc;7". Without the separator, astr(1) throws, and the
    ''' caller's Try catches it.
    ''' </summary>
    Private Function PruefeBarcode(ByVal strBarcode As String) As String

        Dim astr(2) As String

        astr = strBarcode.Split(New String() {"0userid"}, 2, StringSplitOptions.None)


        Dim strMitarbeitername As String = astr(0).Replace("00", "")
        Dim strMitarbeiter As String = astr(1).Replace("userid", "")


        Return strMitarbeitername + ";" + strMitarbeiter

    End Function

    ''' <summary>
    ''' Removes a leftover Export.csv from the fixed program folder, if one exists.
    ''' </summary>
    Public Sub PruefeDatei()

        Dim strDatei As String
        Dim strPfadRoot As String
        strPfadRoot = "\Programme\SYRINEX-Software\SYRINEX-DaCaMo\"
        strDatei = strPfadRoot & "Export.csv"
        If File.Exists(strDatei) Then
            File.Delete(strDatei)
        End If
    End Sub

    ''' <summary>
    ''' Hides the form rather than closing it, so the form and its login flag stay alive for the
    ''' next time it is shown.
    ''' </summary>
    Private Sub btnSchliessen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSchliessen.Click
        Me.Hide()
    End Sub
#End Region

End Class
