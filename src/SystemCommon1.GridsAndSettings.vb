Imports System.Net.Mail
Imports MySql.Data.MySqlClient
Imports Microsoft.Win32
Imports System.Net.NetworkInformation
Imports Microsoft.VisualBasic.FileIO
Imports iTextSharp
Imports iTextSharp.text.pdf
Imports System.Runtime.Serialization.Formatters.Binary

Partial Module SystemCommon1

    ''' <summary>
    ''' Rounds the value to whole units with FormatNumber, which also applies the regional digit
    ''' grouping, so 1234.6 becomes "1,235" where the group separator is a comma. Zero, negative
    ''' values and NaN all return an empty string.
    ''' </summary>
    Function fix215(ByVal raw As Single) As String
        Dim result As String = ""
        If raw > 0 Then
            result = FormatNumber(raw, 0)
        End If
        Return result
    End Function

    ''' <summary>
    ''' Derives a string from the server name. The name is cut or space-padded to exactly five
    ''' characters. Each character's Asc code is appended as decimal digits. Single digits are then
    ''' taken from fixed positions of that digit string and interleaved with fixed characters. Codes
    ''' of printable characters have two or three digits, so the digit string has at least ten
    ''' digits and every position read exists. The full result has 14 characters. With ls False only
    ''' the first 12 are kept.
    ''' </summary>
    Function ServerPassword(ByVal serverName As String, ByVal ls As Boolean) As String
        ServerPassword = ""
        ' Names longer than five characters lose their tail, so any two names that share the same
        ' first five characters give the same result.
        If Len(serverName) > 5 Then serverName = Mid(serverName, 1, 5)
        Do While Len(serverName) < 5
            serverName = serverName & " "
        Loop
        Dim ascii As String = ""
        For a As Integer = 1 To 5
            ascii = ascii & Asc(Mid(serverName, a, 1)).ToString
        Next
        ' Mid positions are 1-based. A position past the end of the digit string yields an empty
        ' piece rather than an error.
        ServerPassword = Mid(ascii, 4, 1) : ServerPassword = ServerPassword & Mid(ascii, 6, 1)
        ServerPassword = ServerPassword & "M"
        ServerPassword = ServerPassword & Mid(ascii, 2, 1) : ServerPassword = ServerPassword & Mid(ascii, 5, 1)
        ServerPassword = ServerPassword & "!"
        ServerPassword = ServerPassword & Mid(ascii, 8, 1) : ServerPassword = ServerPassword & Mid(ascii, 1, 1)
        ServerPassword = ServerPassword & "c"
        ServerPassword = ServerPassword & Mid(ascii, 10, 1) : ServerPassword = ServerPassword & Mid(ascii, 3, 1)
        ServerPassword = ServerPassword & Mid(ascii, 9, 1)
        ServerPassword = ServerPassword & "a"
        ServerPassword = ServerPassword & Mid(ascii, 7, 1)
        If ls = False Then ServerPassword = Mid(ServerPassword, 1, 12)
    End Function

    ''' <summary>
    ''' Appends one line to the module-level ftpMsg buffer, prefixed with the current time in the
    ''' default date-to-string form. The buffer only grows here and is never cleared.
    ''' </summary>
    Private Sub addMessage(ByVal strMessage As String)
        ftpMsg = ftpMsg & Now() & " - " & strMessage & vbNewLine
    End Sub

    ''' <summary>
    ''' Builds a cell label from whole degrees of latitude then longitude, followed by a
    ''' four-character code for the position inside that one-degree cell in eighths of a degree. Int
    ''' floors, so for negative inputs the fractional parts are still in 0 to 1. For example,
    ''' latitude 38.3 and longitude -77.2 give "38" and "-78", a latitude fraction of 0.3 and a
    ''' longitude fraction of 0.8.
    ''' </summary>
    Function PrimaryGrid(ByVal longitude As Double, ByVal latitude As Double) As String
        PrimaryGrid = ""
        PrimaryGrid = Int(latitude).ToString & Int(longitude).ToString
        ' Despite the names, these are fractions of a degree, not minutes. Each lies in [0, 1) for
        ' finite input, so exactly one latitude band and one longitude band match below.
        Dim latitudeMinutes As Double = latitude - Int(latitude)
        Dim longitudeMinutes As Double = longitude - Int(longitude)
        ' Each letter halves the remaining square again. D means both fractions fall in the lower
        ' half, B means only latitude is in the upper half, C means only longitude is, and A means
        ' both are. The first letter covers halves, the second covers quarters, and the letter
        ' after the space covers eighths. Tracing the example: longitude 0.8 and latitude 0.3
        ' reach the 0.75 to 0.875 block and the 0.25 to 0.375 row, so the label is "38-78CA D".
        If longitudeMinutes >= 0 And longitudeMinutes < 0.125 Then
            If latitudeMinutes >= 0 And latitudeMinutes < 0.125 Then PrimaryGrid = PrimaryGrid & "DD D"
            If latitudeMinutes >= 0.125 And latitudeMinutes < 0.25 Then PrimaryGrid = PrimaryGrid & "DD B"
            If latitudeMinutes >= 0.25 And latitudeMinutes < 0.375 Then PrimaryGrid = PrimaryGrid & "DB D"
            If latitudeMinutes >= 0.375 And latitudeMinutes < 0.5 Then PrimaryGrid = PrimaryGrid & "DB B"
            If latitudeMinutes >= 0.5 And latitudeMinutes < 0.625 Then PrimaryGrid = PrimaryGrid & "BD D"
            If latitudeMinutes >= 0.625 And latitudeMinutes < 0.75 Then PrimaryGrid = PrimaryGrid & "BD B"
            If latitudeMinutes >= 0.75 And latitudeMinutes < 0.875 Then PrimaryGrid = PrimaryGrid & "BB D"
            If latitudeMinutes >= 0.875 And latitudeMinutes < 1 Then PrimaryGrid = PrimaryGrid & "BB B"
        End If
        If longitudeMinutes >= 0.125 And longitudeMinutes < 0.25 Then
            If latitudeMinutes >= 0 And latitudeMinutes < 0.125 Then PrimaryGrid = PrimaryGrid & "DD C"
            If latitudeMinutes >= 0.125 And latitudeMinutes < 0.25 Then PrimaryGrid = PrimaryGrid & "DD A"
            If latitudeMinutes >= 0.25 And latitudeMinutes < 0.375 Then PrimaryGrid = PrimaryGrid & "DB C"
            If latitudeMinutes >= 0.375 And latitudeMinutes < 0.5 Then PrimaryGrid = PrimaryGrid & "DB A"
            If latitudeMinutes >= 0.5 And latitudeMinutes < 0.625 Then PrimaryGrid = PrimaryGrid & "BD C"
            If latitudeMinutes >= 0.625 And latitudeMinutes < 0.75 Then PrimaryGrid = PrimaryGrid & "BD A"
            If latitudeMinutes >= 0.75 And latitudeMinutes < 0.875 Then PrimaryGrid = PrimaryGrid & "BB C"
            If latitudeMinutes >= 0.875 And latitudeMinutes < 1 Then PrimaryGrid = PrimaryGrid & "BB A"
        End If
        If longitudeMinutes >= 0.25 And longitudeMinutes < 0.375 Then
            If latitudeMinutes >= 0 And latitudeMinutes < 0.125 Then PrimaryGrid = PrimaryGrid & "DC D"
            If latitudeMinutes >= 0.125 And latitudeMinutes < 0.25 Then PrimaryGrid = PrimaryGrid & "DC B"
            If latitudeMinutes >= 0.25 And latitudeMinutes < 0.375 Then PrimaryGrid = PrimaryGrid & "DA D"
            If latitudeMinutes >= 0.375 And latitudeMinutes < 0.5 Then PrimaryGrid = PrimaryGrid & "DA B"
            If latitudeMinutes >= 0.5 And latitudeMinutes < 0.625 Then PrimaryGrid = PrimaryGrid & "BC D"
            If latitudeMinutes >= 0.625 And latitudeMinutes < 0.75 Then PrimaryGrid = PrimaryGrid & "BC B"
            If latitudeMinutes >= 0.75 And latitudeMinutes < 0.875 Then PrimaryGrid = PrimaryGrid & "BA D"
            If latitudeMinutes >= 0.875 And latitudeMinutes < 1 Then PrimaryGrid = PrimaryGrid & "BA B"
        End If
        If longitudeMinutes >= 0.375 And longitudeMinutes < 0.5 Then
            If latitudeMinutes >= 0 And latitudeMinutes < 0.125 Then PrimaryGrid = PrimaryGrid & "DC C"
            If latitudeMinutes >= 0.125 And latitudeMinutes < 0.25 Then PrimaryGrid = PrimaryGrid & "DC A"
            If latitudeMinutes >= 0.25 And latitudeMinutes < 0.375 Then PrimaryGrid = PrimaryGrid & "DA C"
            If latitudeMinutes >= 0.375 And latitudeMinutes < 0.5 Then PrimaryGrid = PrimaryGrid & "DA A"
            If latitudeMinutes >= 0.5 And latitudeMinutes < 0.625 Then PrimaryGrid = PrimaryGrid & "BC C"
            If latitudeMinutes >= 0.625 And latitudeMinutes < 0.75 Then PrimaryGrid = PrimaryGrid & "BC A"
            If latitudeMinutes >= 0.75 And latitudeMinutes < 0.875 Then PrimaryGrid = PrimaryGrid & "BA C"
            If latitudeMinutes >= 0.875 And latitudeMinutes < 1 Then PrimaryGrid = PrimaryGrid & "BA A"
        End If
        If longitudeMinutes >= 0.5 And longitudeMinutes < 0.625 Then
            If latitudeMinutes >= 0 And latitudeMinutes < 0.125 Then PrimaryGrid = PrimaryGrid & "CD D"
            If latitudeMinutes >= 0.125 And latitudeMinutes < 0.25 Then PrimaryGrid = PrimaryGrid & "CD B"
            If latitudeMinutes >= 0.25 And latitudeMinutes < 0.375 Then PrimaryGrid = PrimaryGrid & "CB D"
            If latitudeMinutes >= 0.375 And latitudeMinutes < 0.5 Then PrimaryGrid = PrimaryGrid & "CB B"
            If latitudeMinutes >= 0.5 And latitudeMinutes < 0.625 Then PrimaryGrid = PrimaryGrid & "AD D"
            If latitudeMinutes >= 0.625 And latitudeMinutes < 0.75 Then PrimaryGrid = PrimaryGrid & "AD B"
            If latitudeMinutes >= 0.75 And latitudeMinutes < 0.875 Then PrimaryGrid = PrimaryGrid & "AB D"
            If latitudeMinutes >= 0.875 And latitudeMinutes < 1 Then PrimaryGrid = PrimaryGrid & "AB B"
        End If
        If longitudeMinutes >= 0.625 And longitudeMinutes < 0.75 Then
            If latitudeMinutes >= 0 And latitudeMinutes < 0.125 Then PrimaryGrid = PrimaryGrid & "CD C"
            If latitudeMinutes >= 0.125 And latitudeMinutes < 0.25 Then PrimaryGrid = PrimaryGrid & "CD A"
            If latitudeMinutes >= 0.25 And latitudeMinutes < 0.375 Then PrimaryGrid = PrimaryGrid & "CB C"
            If latitudeMinutes >= 0.375 And latitudeMinutes < 0.5 Then PrimaryGrid = PrimaryGrid & "CB A"
            If latitudeMinutes >= 0.5 And latitudeMinutes < 0.625 Then PrimaryGrid = PrimaryGrid & "AD C"
            If latitudeMinutes >= 0.625 And latitudeMinutes < 0.75 Then PrimaryGrid = PrimaryGrid & "AD A"
            If latitudeMinutes >= 0.75 And latitudeMinutes < 0.875 Then PrimaryGrid = PrimaryGrid & "AB C"
            If latitudeMinutes >= 0.875 And latitudeMinutes < 1 Then PrimaryGrid = PrimaryGrid & "AB A"
        End If
        If longitudeMinutes >= 0.75 And longitudeMinutes < 0.875 Then
            If latitudeMinutes >= 0 And latitudeMinutes < 0.125 Then PrimaryGrid = PrimaryGrid & "CC D"
            If latitudeMinutes >= 0.125 And latitudeMinutes < 0.25 Then PrimaryGrid = PrimaryGrid & "CC B"
            If latitudeMinutes >= 0.25 And latitudeMinutes < 0.375 Then PrimaryGrid = PrimaryGrid & "CA D"
            If latitudeMinutes >= 0.375 And latitudeMinutes < 0.5 Then PrimaryGrid = PrimaryGrid & "CA B"
            If latitudeMinutes >= 0.5 And latitudeMinutes < 0.625 Then PrimaryGrid = PrimaryGrid & "AC D"
            If latitudeMinutes >= 0.625 And latitudeMinutes < 0.75 Then PrimaryGrid = PrimaryGrid & "AC B"
            If latitudeMinutes >= 0.75 And latitudeMinutes < 0.875 Then PrimaryGrid = PrimaryGrid & "AA D"
            If latitudeMinutes >= 0.875 And latitudeMinutes < 1 Then PrimaryGrid = PrimaryGrid & "AA B"
        End If
        If longitudeMinutes >= 0.875 And longitudeMinutes < 1 Then
            If latitudeMinutes >= 0 And latitudeMinutes < 0.125 Then PrimaryGrid = PrimaryGrid & "CC C"
            If latitudeMinutes >= 0.125 And latitudeMinutes < 0.25 Then PrimaryGrid = PrimaryGrid & "CC A"
            If latitudeMinutes >= 0.25 And latitudeMinutes < 0.375 Then PrimaryGrid = PrimaryGrid & "CA C"
            If latitudeMinutes >= 0.375 And latitudeMinutes < 0.5 Then PrimaryGrid = PrimaryGrid & "CA A"
            If latitudeMinutes >= 0.5 And latitudeMinutes < 0.625 Then PrimaryGrid = PrimaryGrid & "AC C"
            If latitudeMinutes >= 0.625 And latitudeMinutes < 0.75 Then PrimaryGrid = PrimaryGrid & "AC A"
            If latitudeMinutes >= 0.75 And latitudeMinutes < 0.875 Then PrimaryGrid = PrimaryGrid & "AA C"
            If latitudeMinutes >= 0.875 And latitudeMinutes < 1 Then PrimaryGrid = PrimaryGrid & "AA A"
        End If

    End Function

    ''' <summary>
    ''' Returns a three-digit column number, two band letters and a two-digit cell number, built
    ''' from half-degree steps. A position exactly on a boundary belongs to the band whose
    ''' comparison succeeds first in each loop.
    ''' </summary>
    Function GARSGrid(ByVal longitude As Double, ByVal latitude As Double) As String
        GARSGrid = ""
        Dim x As Integer
        Dim longWest As Double = 180 : Dim longEast As Double = 180
        Dim latSouth As Double = -90 : Dim latNorth As Double = -90
        ' Steps west from 180 in half-degree bands until longitude is at or east of the band's
        ' west edge. This leaves longEast and longWest bracketing the point. For longitude 10.2
        ' the loop stops at x = 340, with longWest 10.0 and longEast 10.5. If no band matches, as
        ' below -180, the For loop ends with x at 721.
        For x = 1 To 720
            longEast = longWest : longWest = longWest - 0.5
            If longitude >= longWest Then Exit For
        Next
        ' The integer is converted to text and then left-padded with zeros to three characters, so
        ' 7 becomes "007".
        GARSGrid = x
        Do While Len(GARSGrid) < 3
            GARSGrid = "0" & GARSGrid
        Loop
        ' Steps north from -90 in half-degree bands until the latitude is at or below the band's
        ' north edge. For latitude 38.3 this stops at x = 257, with latSouth 38.0 and latNorth
        ' 38.5.
        For x = 1 To 360
            latSouth = latNorth : latNorth = latNorth + 0.5
            If latitude <= latNorth Then Exit For
        Next

        Dim gx As Integer = Int((x - 1) / 24)
        Dim gy As Integer = (x - 1) Mod 24

        Select Case gx
            Case 0 : GARSGrid = GARSGrid & "A"
            Case 1 : GARSGrid = GARSGrid & "B"
            Case 2 : GARSGrid = GARSGrid & "C"
            Case 3 : GARSGrid = GARSGrid & "D"
            Case 4 : GARSGrid = GARSGrid & "E"
            Case 5 : GARSGrid = GARSGrid & "F"
            Case 6 : GARSGrid = GARSGrid & "G"
            Case 7 : GARSGrid = GARSGrid & "H"
            Case 8 : GARSGrid = GARSGrid & "J"
            Case 9 : GARSGrid = GARSGrid & "K"
            Case 10 : GARSGrid = GARSGrid & "L"
            Case 11 : GARSGrid = GARSGrid & "M"
            Case 12 : GARSGrid = GARSGrid & "N"
            Case 13 : GARSGrid = GARSGrid & "P"
            Case 14 : GARSGrid = GARSGrid & "Q"
            Case 15 : GARSGrid = GARSGrid & "R"
            Case 16 : GARSGrid = GARSGrid & "S"
            Case 17 : GARSGrid = GARSGrid & "T"
            Case 18 : GARSGrid = GARSGrid & "U"
            Case 19 : GARSGrid = GARSGrid & "V"
            Case 20 : GARSGrid = GARSGrid & "W"
            Case 21 : GARSGrid = GARSGrid & "X"
            Case 22 : GARSGrid = GARSGrid & "Y"
            Case 23 : GARSGrid = GARSGrid & "Z"
        End Select
        Select Case gy
            Case 0 : GARSGrid = GARSGrid & "A"
            Case 1 : GARSGrid = GARSGrid & "B"
            Case 2 : GARSGrid = GARSGrid & "C"
            Case 3 : GARSGrid = GARSGrid & "D"
            Case 4 : GARSGrid = GARSGrid & "E"
            Case 5 : GARSGrid = GARSGrid & "F"
            Case 6 : GARSGrid = GARSGrid & "G"
            Case 7 : GARSGrid = GARSGrid & "H"
            Case 8 : GARSGrid = GARSGrid & "J"
            Case 9 : GARSGrid = GARSGrid & "K"
            Case 10 : GARSGrid = GARSGrid & "L"
            Case 11 : GARSGrid = GARSGrid & "M"
            Case 12 : GARSGrid = GARSGrid & "N"
            Case 13 : GARSGrid = GARSGrid & "P"
            Case 14 : GARSGrid = GARSGrid & "Q"
            Case 15 : GARSGrid = GARSGrid & "R"
            Case 16 : GARSGrid = GARSGrid & "S"
            Case 17 : GARSGrid = GARSGrid & "T"
            Case 18 : GARSGrid = GARSGrid & "U"
            Case 19 : GARSGrid = GARSGrid & "V"
            Case 20 : GARSGrid = GARSGrid & "W"
            Case 21 : GARSGrid = GARSGrid & "X"
            Case 22 : GARSGrid = GARSGrid & "Y"
            Case 23 : GARSGrid = GARSGrid & "Z"
        End Select
        ' Selects one of six rows by how far the latitude lies above latSouth, in steps of about 5
        ' minutes, with the top row tested first. Within a row, the longitude's distance west of
        ' longEast picks one of six columns. The first three columns give one tens digit and the
        ' next three give the following one. In the example the latitude offset of 0.3 is at least
        ' 0.25 but below 0.3333, and the point lies 0.3 west of 10.5. This selects "27", for a
        ' full result of "340LS27".
        If latitude >= latSouth + 0.416666 Then
            If longitude > longEast - 0.083333 Then
                GARSGrid = GARSGrid & "11"
            ElseIf longitude > longEast - 0.166666 Then
                GARSGrid = GARSGrid & "12"
            ElseIf longitude > longEast - 0.25 Then
                GARSGrid = GARSGrid & "13"
            ElseIf longitude > longEast - 0.33333 Then
                GARSGrid = GARSGrid & "21"
            ElseIf longitude > longEast - 0.41666 Then
                GARSGrid = GARSGrid & "22"
            Else
                GARSGrid = GARSGrid & "23"
            End If
        ElseIf latitude >= latSouth + 0.333333 Then
            If longitude > longEast - 0.083333 Then
                GARSGrid = GARSGrid & "14"
            ElseIf longitude > longEast - 0.166666 Then
                GARSGrid = GARSGrid & "15"
            ElseIf longitude > longEast - 0.25 Then
                GARSGrid = GARSGrid & "16"
            ElseIf longitude > longEast - 0.33333 Then
                GARSGrid = GARSGrid & "24"
            ElseIf longitude > longEast - 0.41666 Then
                GARSGrid = GARSGrid & "25"
            Else
                GARSGrid = GARSGrid & "26"
            End If
        ElseIf latitude >= latSouth + 0.25 Then
            If longitude > longEast - 0.083333 Then
                GARSGrid = GARSGrid & "17"
            ElseIf longitude > longEast - 0.166666 Then
                GARSGrid = GARSGrid & "18"
            ElseIf longitude > longEast - 0.25 Then
                GARSGrid = GARSGrid & "19"
            ElseIf longitude > longEast - 0.33333 Then
                GARSGrid = GARSGrid & "27"
            ElseIf longitude > longEast - 0.41666 Then
                GARSGrid = GARSGrid & "28"
            Else
                GARSGrid = GARSGrid & "29"
            End If
        ElseIf latitude >= latSouth + 0.166666 Then
            If longitude > longEast - 0.083333 Then
                GARSGrid = GARSGrid & "31"
            ElseIf longitude > longEast - 0.166666 Then
                GARSGrid = GARSGrid & "32"
            ElseIf longitude > longEast - 0.25 Then
                GARSGrid = GARSGrid & "33"
            ElseIf longitude > longEast - 0.33333 Then
                GARSGrid = GARSGrid & "41"
            ElseIf longitude > longEast - 0.41666 Then
                GARSGrid = GARSGrid & "42"
            Else
                GARSGrid = GARSGrid & "43"
            End If
        ElseIf latitude >= latSouth + 0.08333 Then
            If longitude > longEast - 0.083333 Then
                GARSGrid = GARSGrid & "34"
            ElseIf longitude > longEast - 0.166666 Then
                GARSGrid = GARSGrid & "35"
            ElseIf longitude > longEast - 0.25 Then
                GARSGrid = GARSGrid & "36"
            ElseIf longitude > longEast - 0.33333 Then
                GARSGrid = GARSGrid & "44"
            ElseIf longitude > longEast - 0.41666 Then
                GARSGrid = GARSGrid & "45"
            Else
                GARSGrid = GARSGrid & "46"
            End If
        Else
            If longitude > longEast - 0.083333 Then
                GARSGrid = GARSGrid & "37"
            ElseIf longitude > longEast - 0.166666 Then
                GARSGrid = GARSGrid & "38"
            ElseIf longitude > longEast - 0.25 Then
                GARSGrid = GARSGrid & "39"
            ElseIf longitude > longEast - 0.33333 Then
                GARSGrid = GARSGrid & "47"
            ElseIf longitude > longEast - 0.41666 Then
                GARSGrid = GARSGrid & "48"
            Else
                GARSGrid = GARSGrid & "49"
            End If
        End If

    End Function

    ''' <summary>
    ''' Closes out a sortie and creates a follow-on copy of it. The source row gets the arrival time
    ''' and the new airport as its destination. A placeholder row is inserted and claims the next
    ''' sortie number. The source's values are copied onto it, and it is then given a unique task
    ''' name, the airport as origin and the source's former destination. Returns the new row's fid,
    ''' or "0" if no placeholder was claimed.
    ''' </summary>
    Function copy104Record(ByVal fid As String, ByVal airport As String, ByVal ata As Date) As String
        Dim varChange As Integer
        Dim MySystemFields As String
        Dim fieldName As String, Value As String, dataType As String
        Dim sortFieldName As String = "fid"
        Dim edt As String = Format(Now(), "yyMMddHHmmss")
        Dim form As String = ""
        Dim newFID As Integer
        Dim newValue As String = 0
        Dim processed As Boolean
        Dim ds As DataSet, row As DataRow, ds1 As DataSet, row1 As DataRow
        ' Rows(0) assumes the fid exists, and task and destination are read without null checks,
        ' so a missing row or a null in either column throws. The old destination is captured
        ' here, before the update below overwrites it.
        Dim SQL As String = "SELECT incidentDate, task, origin, destination FROM CAPF104 WHERE fid='" & fixTic(fid) & "'"
        ds = SQLquery(SQL)
        row = ds.Tables(0).Rows(0)
        Dim tempDate As Date = row.Item("incidentDate")
        form = row.Item("task") : Dim origin As String = row.Item("destination")

        SQL = "UPDATE CAPF104 set ata='" & MYSQLdate(ata) & "', destination='" & fixTic(airport) & "' WHERE fid='" & fixTic(fid) & "'"
        SQLexecute(SQL)

        ' The placeholder's fid is the current UTC file time in 100-nanosecond ticks. Its sortie
        ' is 0 and its status is this machine's name, which is how the numbering loop below
        ' recognises it. The incident comes from incident_Numbers(0), not from the source row.
        SQL = "INSERT INTO CAPF104 (fid, incident, incidentDate, sortie, status, wing, wingPay) VALUES ('" & Now.ToFileTimeUtc.ToString & "', '" & fixTic(incident_Numbers(0)) & "', '" & MYSQLdate(tempDate) & "', 0, '" & fixTic(Trim(System.Environment.MachineName)) & "', '" & fixTic(Trim(WingID)) & "',-1)"
        SQLexecute(SQL)

        ' For these network types the thread spins, pumping the message loop every 50 ms, until
        ' lookNow becomes False. Nothing in this method clears it, so the wait ends only when code
        ' run during DoEvents does.
        If UCase(networkType) = "IIS" Or UCase(networkType) = "VIRTUAL" Or UCase(networkType) = "LAN" Then
            lookNow = True
            Do Until lookNow = False
                Application.DoEvents()
                Sleep(50)
            Loop
        End If

        ' If incident_Numbers(0) is a known incident, only its sorties are numbered. Otherwise it
        ' is treated as an event name, and the sorties of all incidents listed under that event
        ' are included.
        SQL = "SELECT fid FROM Events WHERE incident='" & fixTic(incident_Numbers(0)) & "'"
        ds1 = SQLquery(SQL)
        If dataEOF(ds1) = False Then
            SQL = "SELECT fID, sortie, status FROM CAPF104 WHERE wing='" & fixTic(Trim(WingID)) & "' AND incident='" & fixTic(incident_Numbers(0)) & "' AND incidentDate='" & MYSQLdate(tempDate) & "' ORDER BY sortie DESC"
        Else
            Dim a As String = "incident='" & fixTic(incident_Numbers(0)) & "'"
            SQL = "SELECT incident FROM Events WHERE eventName='" & fixTic(incident_Numbers(0)) & "'"
            ds1 = SQLquery(SQL)
            If dataEOF(ds1) = False Then
                For Each row1 In ds1.Tables(0).Rows
                    a = a & " OR incident='" & fixTic(row1("incident").ToString) & "'"
                Next
            End If
            SQL = "SELECT fID, sortie, status FROM CAPF104 WHERE wing='" & fixTic(Trim(WingID)) & "' AND (" & a & ") AND CAPF104.incidentDate='" & MYSQLdate(tempDate) & "' ORDER BY CAPF104.sortie DESC"
        End If
        ds1 = SQLquery(SQL)
        If dataEOF(ds1) = False Then
            newFID = 0
            ' Numbered rows raise newFID to one above the highest sortie. Because rows come in
            ' descending sortie order, the first one normally decides it. Example: sorties 3, 2
            ' and this machine's placeholder give newFID 4, and the placeholder becomes sortie 4.
            ' A lone placeholder becomes sortie 1. A sortie-0 row owned by another machine adds
            ' one, so a placeholder met after it takes the next number.
            For Each row1 In ds1.Tables(0).Rows
                If row1("sortie") <> "0" Then
                    If newFID <= row1("sortie") Then newFID = row1("sortie") + 1
                ElseIf row1("status") IsNot DBNull.Value Then
                    If row1("status") = fixTic(Trim(System.Environment.MachineName)) Then
                        If ds1.Tables(0).Rows.Count = 1 Then newFID = 1
                        SQL = "UPDATE CAPF104 SET sortie='" & newFID & "', status=NULL WHERE fID=" & row1("fid")
                        SQLexecute(SQL)
                        newValue = row1("fid")
                    Else
                        newFID = newFID + 1
                    End If
                Else
                    ' This delete has no incident or wing filter, so it removes every sortie-0 row
                    ' with a null status in the table.
                    SQL = "DELETE from CAPF104 WHERE sortie=0 AND status IS NULL"
                    SQLexecute(SQL)
                    MsgBox("0 sortie with NULL status detected.  Press OK to continue", vbOKOnly, "Incident Mnagement System")
                End If
            Next
        End If

        ' The source row is re-read after its own update, so the copy carries the new arrival time
        ' and destination until the final update resets them. MySystemFields starts as Nothing,
        ' which concatenates as an empty string.
        SQL = "SELECT * FROM CAPF104 WHERE fid='" & fixTic(fid) & "'"
        ds = SQLquery(SQL)
        If dataEOF(ds) = False Then
            For Each row In ds.Tables(0).Rows
                For varChange = 0 To row.ItemArray.GetLength(0) - 1
                    fieldName = ds.Tables(0).Columns(varChange).ColumnName
                    If checkNull(row(varChange)) = False Then
                        ' Every non-null column except fid is written to the placeholder. The
                        ' sortie column gets the newly claimed number instead of the source's
                        ' value.
                        If LCase(fieldName) = "sortie" Then Value = newFID Else Value = row(varChange)
                    Else
                        Value = ""
                    End If
                    dataType = row.ItemArray.GetValue(varChange).GetType().Name
                    If LCase(dataType) <> "dbnull" And LCase(fieldName) <> LCase(sortFieldName) Then
                        MySystemFields = MySystemFields & " " & fieldName & "="
                        ' Task and shortdesc are written as the yyMMddHHmmss timestamp for now.
                        ' Their original text is kept in form, and when both columns are present
                        ' the later one in column order wins.
                        If LCase(fieldName) = "task" Or LCase(fieldName) = "shortdesc" Then
                            form = row(fieldName)
                            MySystemFields = MySystemFields & " '" & edt & "',"
                        Else
                            Select Case LCase(dataType)
                                Case "string" : MySystemFields = MySystemFields & " '" & fixTic(Value) & "',"
                                Case "datetime" : MySystemFields = MySystemFields & " '" & MYSQLdate(Value) & "',"
                                Case "dbnull"
                                Case "int32" : MySystemFields = MySystemFields & " " & Value & ","
                                Case "boolean"
                                    If LCase(Value) = "false" Then MySystemFields = MySystemFields & " FALSE," Else MySystemFields = MySystemFields & " TRUE,"
                                Case "double" : MySystemFields = MySystemFields & " " & Value & ","
                                Case "decimal" : MySystemFields = MySystemFields & " " & Value & ","
                                Case "single" : MySystemFields = MySystemFields & " " & Value & ","
                                Case "int16" : MySystemFields = MySystemFields & " " & Value & ","
                            End Select
                        End If
                    End If
                Next
                ' Removes the trailing comma left by the last assignment.
                If MySystemFields <> "" Then MySystemFields = Trim(Mid(MySystemFields, 1, Len(MySystemFields) - 1))
                If MySystemFields <> "" Then
                    SQL = "UPDATE CAPF104 SET " & MySystemFields & " WHERE fid='" & newValue & "'"
                    SQLexecute(SQL)
                End If
            Next
            ' The base name is capped at 28 characters. The first free suffix on the incident date
            ' is then chosen, starting at 1. A source task "Alpha" gives "Alpha-1", or "Alpha-2"
            ' if "Alpha-1" already exists that day. Copying "Alpha-1" gives "Alpha-1-1".
            If Len(form) > 28 Then form = Mid(form, 1, 28)
            processed = True : newFID = 1
            Do While processed = True
                SQL = "SELECT fid FROM CAPF104 WHERE task='" & fixTic(form & "-" & newFID) & "' AND incidentDate='" & MYSQLdate(tempDate) & "'"
                ds1 = SQLquery(SQL)
                If dataEOF(ds1) = True Then processed = False Else newFID = newFID + 1
            Loop
            ' Resets the copy to a new leg, from the arrival airport to the source's original
            ' destination. The status is set to Briefing and all timing fields are cleared.
            SQL = "UPDATE CAPF104 SET task='" & fixTic(form & "-" & newFID) & "', origin='" & fixTic(airport) & "',destination='" & fixTic(origin) & "', status='Briefing', ete=NULL, etd=NULL, atd=Null, eta=NULL, ata=NULL, fro=NULL, releaseTime=NULL, wmirsSortie=0 WHERE fid='" & newValue & "'"
            SQLexecute(SQL)
        End If
        copy104Record = newValue
    End Function

    ''' <summary>
    ''' Lists the open incidents, those whose mission_info CloseDate is null, filed under the given
    ''' event name. If there are none, the event name itself is returned as the only entry.
    ''' </summary>
    Function IncidentList(ByVal mission As String) As String()
        Dim incidents() As String
        Dim ctr As Integer = 1
        Dim ds As DataSet, row As DataRow
        ds = SQLquery("SELECT Events.Incident FROM Events INNER JOIN mission_info ON Events.Incident = mission_info.mission WHERE (((mission_info.CloseDate) Is Null) AND ((Events.EventName)='" & fixTic(mission) & "'))")
        If dataEOF(ds) = False Then
            For Each row In ds.Tables(0).Rows
                ' ReDim with upper bound ctr gives ctr + 1 slots, so the array always ends with
                ' one unused Nothing element. Two incidents give a length of 3, and the fallback
                ' gives a length of 2. Callers must stop at the first Nothing or ignore the last
                ' slot.
                ReDim Preserve incidents(ctr)
                incidents(ctr - 1) = row("incident")
                ctr = ctr + 1
            Next
        Else
            ' ctr is still 1 whenever this branch runs, so the test always passes.
            If ctr = 1 Then
                ReDim Preserve incidents(ctr)
                incidents(ctr - 1) = mission
                ctr = ctr + 1
            End If
        End If
        Return incidents
    End Function

    ''' <summary>
    ''' Returns an n-by-2 array of the value names and values under HKLM\Software\level1, with
    ''' \level2 appended when level2 is non-empty. The result is typed as Object because no return
    ''' type is declared.
    ''' </summary>
    Function getAllSetting(ByVal level1 As String, ByVal level2 As String)
        Dim rtnNULL(0, 0) As String
        Dim I As Integer
        Dim lastFive As String
        Dim strKeys() As String
        Dim cetKey As Microsoft.Win32.RegistryKey

        If level2 <> "" Then
            lastFive = "Software\\" & level1 & "\\" & level2
        Else
            lastFive = "Software\\" & level1
        End If

        ' OpenSubKey returns Nothing for a missing key. The ValueCount call then throws inside the
        ' Try, and the method returns a 1-by-1 array holding Nothing.
        cetKey = Registry.LocalMachine.OpenSubKey(lastFive)

        Try
            I = cetKey.ValueCount
            strKeys = cetKey.GetValueNames   'value names for retrieval
            ' A key with no values gives an upper bound of -1, which makes an array with zero rows
            ' rather than an error.
            Dim strValues(I - 1, 1) As String
            For I = 0 To cetKey.ValueCount - 1
                strValues(I, 0) = strKeys(I)
                ' Each value is fetched again through getLocalSettings, which always builds its
                ' path from level1 and level2. Failures, empty strings and missing values come
                ' back as empty strings.
                strValues(I, 1) = getLocalSettings(level1, level2, strKeys(I))
            Next
            getAllSetting = strValues
        Catch ex As Exception
            getAllSetting = rtnNULL

        End Try

    End Function

    ''' <summary>
    ''' Reads one value from HKLM\Software\level1\level2. Any failure returns nullValue, including a
    ''' missing key, which throws on the Nothing reference, and a value that cannot convert to
    ''' String.
    ''' </summary>
    Function getLocalSettings(ByVal level1 As String, ByVal level2 As String, ByVal level3 As String, Optional ByVal nullValue As String = "") As String
        Dim cetKey As Microsoft.Win32.RegistryKey
        cetKey = Registry.LocalMachine.OpenSubKey("Software\\" & level1 & "\\" & level2)
        Try
            Dim s As String = nullValue

            ' GetValue returns an Object that is converted to String on assignment. A numeric
            ' value becomes its decimal text, and a missing value becomes Nothing.
            s = cetKey.GetValue(level3)     'retrieve the value
            ' In Visual Basic an empty string also equals Nothing, so an empty registry value
            ' returns nullValue as well.
            If s = Nothing Then
                getLocalSettings = nullValue
            Else
                getLocalSettings = s
            End If
        Catch ex As Exception
            getLocalSettings = nullValue
        End Try
    End Function

End Module
