''' <summary>
''' Converts fixed-position date and time text into MySQL format and adjusts SQL text for MySQL.
''' </summary>
Friend Class cl_String

    Function MSSQLtoMysql(ByVal strCommand As String) As String
        ' Doubles backticks and backslashes before the ISNULL rename; only the uppercase spelling
        ' is renamed.
        strCommand = strCommand.Replace("`", "``")
        strCommand = strCommand.Replace("\", "\\")
        strCommand = strCommand.Replace("ISNULL", "IFNULL")

        Return strCommand
    End Function

    ''' <summary>
    ''' Expects at least 17 characters in the pattern DD.MM.YY hh:mm:ss, returning 20YY-MM-DD
    ''' hh:mm:ss; the separators at positions 2, 5, 8, 11 and 14 are never checked. Shorter input
    ''' throws.
    ''' </summary>
    Function MySQL_DateTime(ByVal strTime As String) As String

        Dim strTag As String = strTime.Substring(0, 2)
        Dim strMonat As String = strTime.Substring(3, 2)
        Dim strJahr As String = strTime.Substring(6, 2)
        Dim strHour As String = strTime.Substring(9, 2)
        Dim strMin As String = strTime.Substring(12, 2)
        Dim strSec As String = strTime.Substring(15, 2)

        strTime = "20" & strJahr & "-" & strMonat & "-" & strTag & " " & strHour & ":" & strMin & ":" & strSec


        Return strTime
    End Function

    ''' <summary>
    ''' Same positions as above for DD.MM.YY, giving 20YY-MM-DD.
    ''' </summary>
    Function MySQL_Date(ByVal strTime As String) As String

        Dim strTag As String = strTime.Substring(0, 2)
        Dim strMonat As String = strTime.Substring(3, 2)
        Dim strJahr As String = strTime.Substring(6, 2)

        strTime = "20" & strJahr & "-" & strMonat & "-" & strTag

        Return strTime
    End Function

    ''' <summary>
    ''' Reads characters 0–1, 3–4 and 6–7 as hours, minutes and seconds, so "hh:mm:ss" becomes
    ''' "0000-00-00 hh:mm:ss".
    ''' </summary>
    Function MySQL_Time(ByVal strTime As String) As String

        Dim strTag As String = strTime.Substring(0, 2)
        Dim strMonat As String = strTime.Substring(3, 2)
        Dim strJahr As String = strTime.Substring(6, 2)

        strTime = "0000-00-00 " & strTag & ":" & strMonat & ":" & strJahr

        Return strTime
    End Function


End Class
