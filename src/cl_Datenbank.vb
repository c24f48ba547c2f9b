''' <summary>
''' Runs SQL against either Microsoft SQL Server or MySQL, picking the backend from the "sql"
''' setting that cl_Datei.LeseXML returns. The connection string and backend are read again on every
''' call, while strMandant is read only once. Queries fill a DataSet whose result table is named
''' "table", and callers index into that table. Provider errors never reach the caller: they come
''' back as Nothing, False or 0.
''' </summary>
Friend Class cl_Datenbank

    '### Variablen
    Private cl_Datei As New cl_Datei
    Private cl_String As New cl_String
    ''' <summary>
    ''' Read once when the instance is created and pasted as literal text into the WHERE clauses of
    ''' the employee queries, so later changes to the setting are not seen by this instance.
    ''' </summary>
    Private strMandant As String = cl_Datei.LeseXML("Mandant")

    '### Do SQL Stuff

    Function GetDataSet(ByVal strSelectCommand As String) As DataSet
        Dim connString As String = cl_Datei.LeseXML("connString")

        ' The backend name is compared case-sensitively; any value other than "mssql" or "mysql"
        ' makes the function return Nothing.
        If cl_Datei.LeseXML("sql") = "mssql" Then
            Try
                Dim conn As New SqlClient.SqlConnection(connString)
                Dim cmdSelect As New SqlClient.SqlCommand(strSelectCommand, conn)
                Dim adaptermd As New SqlClient.SqlDataAdapter(cmdSelect)
                Dim result As New DataSet
                ' Fill opens and closes the connection by itself, so no explicit Open is needed;
                ' the table name "table" is what HoleMitarbeiterID and cl_Login.Login look up.
                adaptermd.Fill(result, "table")

                Return result
            Catch ex As Exception
                Return Nothing
            End Try
        ElseIf cl_Datei.LeseXML("sql") = "mysql" Then

            ' MySQL's ISNULL takes only one argument, so the two-argument form is rewritten to
            ' IFNULL; only the all-lowercase and all-uppercase spellings are replaced, so "IsNull"
            ' passes through unchanged.
            strSelectCommand = strSelectCommand.Replace("isnull", "ifnull")
            strSelectCommand = strSelectCommand.Replace("ISNULL", "ifnull")

            Try
                Dim conn As New CoreLab.MySql.MySqlConnection(connString)
                Dim cmdSelect As New CoreLab.MySql.MySqlCommand(strSelectCommand, conn)
                Dim adaptermd As New CoreLab.MySql.MySqlDataAdapter(cmdSelect)
                Dim result As New DataSet
                adaptermd.Fill(result, "table")

                Return result
            Catch ex As Exception
                Return Nothing
            End Try
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Returns True only when ExecuteNonQuery completes; if the "sql" setting matches neither
    ''' branch, the function ends without a Return and yields the Boolean default False.
    ''' </summary>
    Function SQLCommando(ByVal strCommando As String) As Boolean
        Dim connString As String = cl_Datei.LeseXML("connString")

        If cl_Datei.LeseXML("sql") = "mysql" Then
            Try
                Dim conn As New CoreLab.MySql.MySqlConnection(connString)
                Dim cmdCommando As New CoreLab.MySql.MySqlCommand(strCommando, conn)

                ' Unlike a data adapter, ExecuteNonQuery needs an already open connection, hence
                ' the explicit Open before it.
                cmdCommando.Connection.Open()
                cmdCommando.ExecuteNonQuery()
                cmdCommando.Connection.Close()

                Return True
            Catch ex As Exception
                Return False
            End Try
        ElseIf cl_Datei.LeseXML("sql") = "mssql" Then
            Try
                Dim conn As New SqlClient.SqlConnection(connString)
                Dim cmdCommando As New SqlClient.SqlCommand(strCommando, conn)

                cmdCommando.Connection.Open()
                cmdCommando.ExecuteNonQuery()
                cmdCommando.Connection.Close()

                Return True
            Catch ex As Exception
                Return False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Tests the connection string and type passed in, not the stored settings, by opening and
    ''' closing a connection; an unknown type falls through to False.
    ''' </summary>
    Function SQLConnection(ByVal strConnString As String, ByVal strType As String) As Boolean
        If strType = "mysql" Then
            Try
                Dim conn As New CoreLab.MySql.MySqlConnection(strConnString)
                conn.Open()
                conn.Close()

                Return True
            Catch ex As Exception
                Return False
            End Try
        ElseIf strType = "mssql" Then
            Try
                Dim conn As New SqlClient.SqlConnection(strConnString)
                conn.Open()
                conn.Close()

                Return True
            Catch ex As Exception
                Return False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Makes a value usable inside a quoted SQL literal by doubling single quotes; on MySQL,
    ''' backslashes are doubled too because they act as escape characters there. Nothing becomes "".
    ''' </summary>
    Private Function SQLText(ByVal strWert As String) As String
        If strWert Is Nothing Then Return ""
        If cl_Datei.LeseXML("sql") = "mysql" Then
            strWert = strWert.Replace("\", "\\")
        End If
        Return strWert.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Works through IDbCommand so the same helper serves both providers; a Nothing value is stored
    ''' as "".
    ''' </summary>
    Private Sub SetzeParameter(ByVal cmd As IDbCommand, ByVal strName As String, ByVal strWert As String)
        Dim p As IDbDataParameter = cmd.CreateParameter()
        p.ParameterName = strName
        p.Value = If(strWert, "")
        cmd.Parameters.Add(p)
    End Sub

    ''' <summary>
    ''' Returns the first column of the first matching row, limited to rows with Art below 200. It
    ''' returns 0 when no row matches, because Rows(0) throws and the exception is caught, and also
    ''' on an unknown backend or any provider error.
    ''' </summary>
    Function HoleMitarbeiterID(ByVal strMitarbeiter As String, ByVal strPasswort As String) As Integer
        Dim dsMitarbeiter As DataSet
        Try
            Dim connString As String = cl_Datei.LeseXML("connString")
            dsMitarbeiter = New DataSet

            If cl_Datei.LeseXML("sql") = "mssql" Then
                Dim conn As New SqlClient.SqlConnection(connString)
                Dim cmdSelect As New SqlClient.SqlCommand("SELECT Mitarbeiter FROM Mitarbeiter WHERE Mandant = " & strMandant & " AND Anmeldename = @Anmeldename AND Passwort = @Passwort AND Art < 200;", conn)
                SetzeParameter(cmdSelect, "@Anmeldename", strMitarbeiter)
                SetzeParameter(cmdSelect, "@Passwort", strPasswort)
                Dim adaptermd As New SqlClient.SqlDataAdapter(cmdSelect)
                adaptermd.Fill(dsMitarbeiter, "table")
            ElseIf cl_Datei.LeseXML("sql") = "mysql" Then
                Dim conn As New CoreLab.MySql.MySqlConnection(connString)
                ' For this provider the placeholders are written with a leading colon, while the
                ' parameter names are added without it.
                Dim cmdSelect As New CoreLab.MySql.MySqlCommand("SELECT Mitarbeiter FROM Mitarbeiter WHERE Mandant = " & strMandant & " AND Anmeldename = :Anmeldename AND Passwort = :Passwort AND Art < 200;", conn)
                SetzeParameter(cmdSelect, "Anmeldename", strMitarbeiter)
                SetzeParameter(cmdSelect, "Passwort", strPasswort)
                Dim adaptermd As New CoreLab.MySql.MySqlDataAdapter(cmdSelect)
                adaptermd.Fill(dsMitarbeiter, "table")
            Else
                Return 0
            End If

            ' The cell value is converted implicitly to Integer; a failed conversion is caught as
            ' well and gives 0.
            Return dsMitarbeiter.Tables("table").Rows(0).Item(0)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Function HoleMitarbeiter() As DataSet
        '### SQL lesen

        Try
            ' Only Art 0 and 1 are listed, sorted by login name.
            Dim strSql As String = "SELECT Mitarbeiter, Anmeldename FROM Mitarbeiter WHERE Mandant = " & strMandant & " AND (Art = 0 OR Art = 1) ORDER BY Anmeldename ASC;"
            ' Assigning to the function name sets the return value; GetDataSet already returns
            ' Nothing on failure.
            HoleMitarbeiter = GetDataSet(strSql) '### Mitarbeiter

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

End Class
