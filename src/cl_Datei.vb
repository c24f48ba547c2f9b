Friend Class cl_Datei
    '### Leseroutinen

    Public Function LeseXML(ByVal Element As String) As String
        Dim count As Integer = 0, firstindex As Integer = 0, lastindex As Integer = 0, tag1 As String = "<" & Element & ">", tag2 As String = "</" & Element & ">", first As Integer = 0, last As Integer = 0, ergebnis As String = ""

        '### Datentyp für ein XML-Dokument deklarieren

        Dim d As New Xml.XmlDocument

        '### Die im Pfad bestimmte Datei laden

        d.Load("\Programme\SYRINEX-Software\SYRINEX-Kommissionierungssystem\Einstellungen.xml")

        '### Die Root erlaubt später einen einfachen Zugriff auf die Attribute.

        Dim x As Xml.XmlElement = d.DocumentElement

        '### Selbstbestimmte Suche in Strings

        first = InStr(x.InnerXml, tag1)
        last = InStr(x.InnerXml, tag2)
        firstindex = first - 1 + tag1.Length
        lastindex = last - 2

        For count = firstindex To lastindex
            ergebnis &= x.InnerXml(count)
        Next
        Return Net.WebUtility.HtmlDecode(ergebnis)
    End Function

    Public Function SchreibeXML(ByVal strElement As String, ByVal strWert As String) As Boolean
        Dim count As Integer = 0, firstindex As Integer = 0, lastindex As Integer = 0, tag1 As String = "<" & strElement & ">", tag2 As String = "</" & strElement & ">", first As Integer = 0, last As Integer = 0, strTag1 As String = "", strTag2 As String = "", ergebnis As String = ""

        '### Datentyp für ein XML-Dokument deklarieren
        Dim d As New Xml.XmlDocument

        '### Die im Pfad bestimmte Datei laden
        d.Load("\Programme\SYRINEX-Software\SYRINEX-Kommissionierungssystem\Einstellungen.xml")

        '### Die Root erlaubt später einen einfachen Zugriff auf die Attribute.
        Dim x As Xml.XmlElement = d.DocumentElement
        '### Alle Daten schreiben
        '### Selbstbestimmte Suche in Strings

        first = InStr(x.InnerXml, tag1)
        last = InStr(x.InnerXml, tag2)

        first = first + strElement.Length

        For count = 0 To first
            strTag1 &= x.InnerXml(count)
        Next

        For count = last - 1 To x.InnerXml.Length - 1
            strTag2 &= x.InnerXml(count)
        Next

        ergebnis = strTag1 & Security.SecurityElement.Escape(strWert) & strTag2

        x.InnerXml = ergebnis

        Try
            d.Save("\Programme\SYRINEX-Software\SYRINEX-Kommissionierungssystem\Einstellungen.xml")
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

End Class
