Partial Module SystemCommon1
    ''' <summary>
    ''' The key form of an incident number, as the database stores it: the text before any
    ''' "(name)" suffix, without dashes or spaces, in upper case ("12-M-0123 (Lost hiker)" gives
    ''' "12M0123").
    ''' </summary>
    Public Function stripIncident(ByVal incident As Object) As String
        Return parseIncident(fixNull(incident)).Replace("-", "").Replace(" ", "")
    End Function

    ''' <summary>
    ''' The printed form of an incident number: a CAP mission number (two digits, a letter, digits)
    ''' with its dashes ("12M0123" gives "12-M-0123"); any other number as it is stored.
    ''' </summary>
    Public Function expandIncident(ByVal incident As Object) As String
        Dim s As String = stripIncident(incident)
        If System.Text.RegularExpressions.Regex.IsMatch(s, "^\d\d[A-Z]\d+$") Then
            Return s.Substring(0, 2) & "-" & s.Substring(2, 1) & "-" & s.Substring(3)
        End If
        Return s
    End Function

    ''' <summary>
    ''' The bytes of a System.Drawing image in the given format, for iTextSharp's Image.GetInstance.
    ''' </summary>
    Public Function ImageBytes(ByVal picture As System.Drawing.Image, ByVal format As System.Drawing.Imaging.ImageFormat) As Byte()
        Using ms As New IO.MemoryStream
            picture.Save(ms, format)
            Return ms.ToArray()
        End Using
    End Function

    Public Sub buildSituationFiles(ByVal filter As String)
    End Sub
End Module
