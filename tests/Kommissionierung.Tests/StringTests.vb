''' <summary>
''' Checks that MSSQLtoMysql turns ISNULL into IFNULL while leaving the quoted texts, including a
''' doubled quote, as they are, except that a backslash inside them is doubled.
''' </summary>
Public Class StringTests
    <Test>
    Public Sub MSSQLtoMysql_laesst_Zeichenketten_stehen()
        Assert.AreEqual("SELECT IFNULL(Lager, 'Halle A') FROM Lagerort WHERE Ort = 'O''Neil\\2'",
                        New cl_String().MSSQLtoMysql("SELECT ISNULL(Lager, 'Halle A') FROM Lagerort WHERE Ort = 'O''Neil\2'"))
    End Sub
End Class
