''' <summary>
''' Lets the user enter a database server, database name, user and password, choose between MSSQL
''' and MySQL, and store these through cl_Datei under named keys. Saving builds a connection string
''' in that provider's syntax and writes it along with each separate field. The test button saves
''' first, then passes the stored connection string to cl_Datenbank.SQLConnection. Whenever the form
''' is activated or focused, its fields and radio buttons are reloaded from the stored keys, so
''' unsaved edits are replaced. Closing, and a successful save, only hide the form.
''' </summary>
Public Class fmServer

    Private cl_Dateien As New cl_Datei
    Private cl_Datenbank As New cl_Datenbank

    Private Sub btSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSpeichern.Click

        ' On failure the form stays open so the user can correct the input.
        If SpeichereVerbindung(txtServer.Text, txtDatenbank.Text, txtBenutzer.Text, txtPasswort.Text, ErmittleServertyp()) = False Then
            MsgBox("Speichern fehlgeschlagen!" + Chr(13) + "Ein Fehlerprotokoll wurde erstellt.", MsgBoxStyle.Critical, "Fehler")
            Exit Sub
        Else

            Me.Hide()

        End If

    End Sub

    Private Sub btnTestverbindung_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTestverbindung.Click

        ' The test always uses the saved values: it writes them first and then reads connString
        ' back, so a successful test also leaves the settings stored.
        If SpeichereVerbindung(txtServer.Text, txtDatenbank.Text, txtBenutzer.Text, txtPasswort.Text, ErmittleServertyp()) = False Then
            MsgBox("Speichern fehlgeschlagen!" + Chr(13) + "Ein Fehlerprotokoll wurde erstellt.", MsgBoxStyle.Critical, "Fehler")
            Exit Sub
        End If

        If (cl_Datenbank.SQLConnection(cl_Dateien.LeseXML("connString"), ErmittleServertyp())) = False Then
            MsgBox("Keine Verbindung zur Datenbank!", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            MsgBox("Testverbindung erfolgreich!", MsgBoxStyle.Information)

        End If

    End Sub

    ''' <summary>
    ''' Returns True only if every write succeeded. Writes stop at the first failed SchreibeXML
    ''' call, and keys written before it stay updated. An unknown or Nothing server type writes
    ''' nothing and returns False. A failed write in the mssql branch also returns False, because
    ''' the function reaches its end without a Return.
    ''' </summary>
    Private Function SpeichereVerbindung(ByVal Server As String, ByVal Datenbank As String, ByVal Benutzer As String, ByVal Passwort As String, ByVal Servertyp As String) As Boolean

        Dim check As Boolean
        Dim connString As String = ""
        check = True

        If Servertyp = "mssql" Then
            ' For example, server "srv", database "db", user "u" and password "p" give "Data
            ' Source=srv;Initial Catalog=db;User Id=u;Password=p;".
            connString = "Data Source=" + Server + ";Initial Catalog=" + Datenbank + ";User Id=" + Benutzer + ";Password=" + Passwort + ";"

            check = cl_Dateien.SchreibeXML("connString", connString)
            If check = True Then
                check = cl_Dateien.SchreibeXML("Server", Server)
            End If
            If check = True Then
                check = cl_Dateien.SchreibeXML("Datenbank", Datenbank)
            End If
            If check = True Then
                check = cl_Dateien.SchreibeXML("Benutzer", Benutzer)
            End If
            If check = True Then
                check = cl_Dateien.SchreibeXML("Passwort", Passwort)
            End If
            If check = True Then
                check = cl_Dateien.SchreibeXML("sql", Servertyp)
            End If
            If check = True Then
                Return True
            End If

        ElseIf Servertyp = "mysql" Then
            ' The same inputs give "Server=srv;Database=db;Uid=u;Pwd=p;" in the MySQL syntax.
            connString = "Server=" + Server + ";Database=" + Datenbank + ";Uid=" + Benutzer + ";Pwd=" + Passwort + ";"

            check = cl_Dateien.SchreibeXML("connString", connString)
            If check = True Then
                check = cl_Dateien.SchreibeXML("Server", Server)
            End If
            If check = True Then
                check = cl_Dateien.SchreibeXML("Datenbank", Datenbank)
            End If
            If check = True Then
                check = cl_Dateien.SchreibeXML("Benutzer", Benutzer)
            End If
            If check = True Then
                check = cl_Dateien.SchreibeXML("Passwort", Passwort)
            End If
            If check = True Then
                check = cl_Dateien.SchreibeXML("sql", Servertyp)
            End If
            If check = True Then
                Return True
            Else : Return False
            End If
        End If

    End Function
    ''' <summary>
    ''' Returns Nothing when neither radio button is checked, which makes SpeichereVerbindung return
    ''' False.
    ''' </summary>
    Private Function ErmittleServertyp() As String
        If rbMSSQL.Checked = True Then
            Return "mssql"
        ElseIf rbMySQL.Checked = True Then
            Return "mysql"
        End If

        Return Nothing


    End Function

    Private Sub btSchliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSchliessen.Click

        Me.Hide()

    End Sub

    ''' <summary>
    ''' Runs on both GotFocus and Activated. If the stored sql value is neither mssql nor mysql, the
    ''' radio buttons keep their current state.
    ''' </summary>
    Private Sub Server_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus, Me.Activated

        txtServer.Text = cl_Dateien.LeseXML("Server")
        txtDatenbank.Text = cl_Dateien.LeseXML("Datenbank")
        txtBenutzer.Text = cl_Dateien.LeseXML("Benutzer")
        txtPasswort.Text = cl_Dateien.LeseXML("Passwort")

        If cl_Dateien.LeseXML("sql") = "mssql" Then
            rbMSSQL.Checked = True
        ElseIf cl_Dateien.LeseXML("sql") = "mysql" Then
            rbMySQL.Checked = True
        End If

    End Sub
End Class
