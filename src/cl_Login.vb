''' <summary>
''' Splits a scanned barcode into a user part and a time part, and checks a login name and password
''' against the rows of a DataSet's "table", comparing column 2 with the name and column 1 with the
''' password.
''' </summary>
Friend Class cl_Login

    '### Rückgabe: 0 = User-ID; 1 = Datum

    Function PruefeBarcode(ByVal strBarcode As String) As String
        Dim user_and_time() As String = New String(2) {}
        Dim strMitarbeiter As String = ""
        Dim strZeit As String = ""

        ' Splits at the first "0userid" only; for "12340userid5678userid" this gives "1234" and
        ' "5678userid". If the marker is missing, the array has a single element and index 1
        ' throws.
        user_and_time = strBarcode.Split(New String() {"0userid"}, 2, StringSplitOptions.None)
        strMitarbeiter = user_and_time(0)
        strZeit = user_and_time(1)
        ' Removes the trailing marker, so the example yields "1234;5678".
        strZeit = strZeit.Replace("userid", "")

        Return strMitarbeiter & ";" & strZeit
    End Function

    Function Login(ByVal dsMitarbeiter As DataSet, ByVal strMitarbeiter As String, ByVal strPasswort As String) As Boolean
        Dim i As Integer = 0
        ' Stays False when no row matches or the table is empty.
        Login = False

        For i = 0 To dsMitarbeiter.Tables("table").Rows.Count - 1
            If dsMitarbeiter.Tables("table").Rows(i).Item(2).ToString() = strMitarbeiter And dsMitarbeiter.Tables("table").Rows(i).Item(1).ToString = strPasswort Then
                Login = True
                Return True
            End If
        Next

    End Function


End Class
