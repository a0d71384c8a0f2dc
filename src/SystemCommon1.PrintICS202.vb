Imports System
Imports System.Data
Imports MySql.Data.MySqlClient
Imports GlobalVariables
Imports NewToolbox.Module1
Imports System.Reflection
Imports XMLvariables
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Drawing.Imaging


Partial Module SystemCommon1
    ''' <summary>
    ''' Looks up the sortie's CAPF104 row for the incident and date, then the mission symbol. It
    ''' returns early when there is no row, when wmirsSortie is 0 or when the mission has no symbol.
    ''' Most exits first push meAlive ten minutes past now.
    ''' </summary>
    Public Sub BuildATD_ATA(Sortie As Integer, incidents As String, incidDate As Date, ATD_ATA As String)
        meAlive = DateAdd(DateInterval.Minute, 10, Now)
        Dim ds As DataSet = SQLquery("SELECT incidentDate, atd, ata, wmirsSortie, msnWing FROM CAPF104 WHERE wmirsSortie IS NOT NULL AND incidentDate='" & MYSQLdate(incidDate) & "' AND " & "incident='" & stripIncident(incidents) & "' AND sortie=" & Sortie)
        If dataEOF(ds) Then
            meAlive = DateAdd(DateInterval.Minute, 10, Now)
            Return
        End If

        Dim foundRows As DataRow
        Dim missionRow As DataRow
        Try
            foundRows = ds.Tables(0).Rows(0)
        Catch ex As Exception
            meAlive = DateAdd(DateInterval.Minute, 10, Now)
            Return
        End Try
        ' Int truncates, so any wmirsSortie below 1 after truncation counts as no sortie.
        If Int(foundRows("wmirsSortie")) = 0 Then
            meAlive = DateAdd(DateInterval.Minute, 10, Now)
            Return
        End If
        ' Only the in-memory row gets the trimmed WingID when msnWing is empty.
        If checkNull(foundRows("msnWing")) Then foundRows("msnWing") = Trim(WingID)
        If Not checkNull(foundRows("atd")) And ATD_ATA = "ATD" Then
            Dim why As Date = CDate(foundRows("atd")).ToUniversalTime
            Dim too As Date = DateAdd(DateInterval.Day, 1, CDate(foundRows("incidentDate")))
        End If
        If Not checkNull(foundRows("ata")) And ATD_ATA = "ATA" Then
            Dim why As Date = CDate(foundRows("ata")).ToUniversalTime
            Dim too As Date = DateAdd(DateInterval.Day, 1, CDate(foundRows("incidentDate")))
        End If

        ' This stricter query returns when no symbol exists, so the retry loop below always starts
        ' with missionRow set.
        ds = SQLquery("SELECT missionSymbol FROM mission_info WHERE missionSymbol IS NOT NULL AND mission='" & stripIncident(incidents) & "'")
        If Not dataEOF(ds) Then
            missionRow = ds.Tables(0).Rows(0)
        Else
            meAlive = DateAdd(DateInterval.Minute, 10, Now)
            Return
        End If

        ' The sortie is left-padded to three digits and prefixed with "A", so 7 becomes "A007" and
        ' 1234 stays "A1234".
        Dim strSortie As String = foundRows("wmirssortie")
        While Len(strSortie) < 3
            strSortie = "0" & strSortie
        End While
        strSortie = "A" & strSortie

        ' y starts at 0. A success sets it to 3 and ends the loop. The first exception sets it to
        ' 1, which still passes "Until y > 1" and retries. A second exception returns, so the
        ' query runs at most twice.
        Dim y As Integer
        Do Until y > 1
            Try
                ds = SQLquery("SELECT missionSymbol FROM mission_info WHERE mission='" & stripIncident(incidents) & "'")
                If Not dataEOF(ds) Then
                    missionRow = ds.Tables(0).Rows(0)
                    LogWMIRS("Returned " & missionRow("missionSymbol").ToString)
                End If
                y = 3
            Catch ex As Exception
                If y = 0 Then
                    y = 1
                Else
                    y = 3
                    Return
                End If
            End Try
        Loop
        meAlive = DateAdd(DateInterval.Minute, 10, Now)
    End Sub
    ''' <summary>
    ''' Fills the ICS202 form from the first matching ICS202 row and writes it into the period's
    ''' output folder. It returns that path, or "" when no row matches.
    ''' </summary>
    Function ICS202PDF(facility As String, msn As String, OpsPeriod As String, Optional showPrint As Boolean = True) As String
        Dim allData As New Hashtable
        Dim preparedDate As String = "TBD"
        Dim idx As Integer = 0
        Dim printPath As String = ""

        Dim ds As DataSet = SQLquery("SELECT dutyPosition FROM ICS207 WHERE dutyPosition IS NOT NULL AND capid=" & userCAPID & " AND facility='" & fixTic(facility) & "' AND incident='" & fixTic(myMissionName) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "'")
        Dim thisRow As DataRow
        If Not dataEOF(ds) Then
            thisRow = ds.Tables(0).Rows(0)
            Try
                Dim tmp As String = thisRow("dutyPosition")
            Catch ex As Exception

            End Try
        End If

        preparedDate = facility

        Dim ff As New FillinForm

        ' An empty OpsPeriod falls back to Incident_Date. The period end is opPeriodHours later,
        ' so 06:00 with 12 hours ends at 18:00.
        Dim opMDY As Date = If(OpsPeriod <> "", CDate(OpsPeriod), CDate(Incident_Date))
        Dim toMDY As Date = DateAdd(DateInterval.Hour, opPeriodHours, opMDY)

        ' Rows dated at or after the period start match, not only those inside the period.
        ds = SQLquery("SELECT * FROM ICS202 WHERE facility='" & fixTic(facility) & "' AND incident='" & fixTic(myMissionName) & "' AND incidentDate>='" & MYSQLdate(opMDY) & "'")
        If Not dataEOF(ds) Then
            ' idx is the row count divided into pages of 12, rounded up: 25 rows give 2, then 3.
            idx = Int(ds.Tables(0).Rows.Count / 12)
            If (ds.Tables(0).Rows.Count Mod 12) > 0 Then idx += 1
            ' Only the first row is read because of the Exit For below. A second pass would throw
            ' anyway, since Hashtable.Add rejects the repeated F001 key.
            For Each thisRow In ds.Tables(0).Rows
                allData.Add("F001", myMissionName & "  (" & facility & ")")
                allData.Add("F002", Format(CDate(thisRow("starttime")), "MM/dd/yyyy"))
                allData.Add("F003", Format(toMDY, "MM/dd/yyyy"))
                allData.Add("F004", Format(CDate(thisRow("starttime")), "HH:mm"))
                allData.Add("F005", Format(toMDY, "HH:mm"))
                allData.Add("F006", thisRow("objectives"))
                allData.Add("F007", thisRow("control"))
                allData.Add("F008", thisRow("weather"))
                ' The safety column holds escaped tags like "&lt;F009&gt;...&lt;/F009&gt;", and
                ' each field takes the text of its tag. A missing tag gives "".
                allData.Add("F009", GetXMLvalue("F009", fixNull(thisRow("safety"))))
                ' F010 and F011 are set as an opposite pair. A safety F011 of "On" fills F010 and
                ' blanks F011, and any other value does the reverse.
                If GetXMLvalue("F011", fixNull(thisRow("safety"))) = "On" Then
                    allData.Add("F010", "On")
                    allData.Add("F011", "")
                Else
                    allData.Add("F011", "On")
                    allData.Add("F010", "")
                End If
                allData.Add("F012", GetXMLvalue("F012", fixNull(thisRow("safety"))))
                allData.Add("F013", GetXMLvalue("F013", fixNull(thisRow("safety"))))
                allData.Add("F014", fixNull(thisRow("author")))
                allData.Add("F015", GetXMLvalue("F015", fixNull(thisRow("safety"))))
                allData.Add("F016", GetXMLvalue("F016", fixNull(thisRow("safety"))))
                allData.Add("F017", GetXMLvalue("F017", fixNull(thisRow("safety"))))
                allData.Add("F018", GetXMLvalue("F018", fixNull(thisRow("safety"))))
                allData.Add("F019", GetXMLvalue("F019", fixNull(thisRow("safety"))))
                allData.Add("F020", GetXMLvalue("F020", fixNull(thisRow("safety"))))
                allData.Add("F021", GetXMLvalue("F021", fixNull(thisRow("safety"))))
                allData.Add("F022", GetXMLvalue("F022", fixNull(thisRow("safety"))))
                allData.Add("F023", GetXMLvalue("F023", fixNull(thisRow("safety"))))
                allData.Add("F024", GetXMLvalue("F024", fixNull(thisRow("safety"))))
                allData.Add("F025", GetXMLvalue("F025", fixNull(thisRow("safety"))))
                allData.Add("F026", GetXMLvalue("F026", fixNull(thisRow("safety"))))
                allData.Add("F027", GetXMLvalue("F027", fixNull(thisRow("safety"))))
                allData.Add("F028", GetXMLvalue("F028", fixNull(thisRow("safety"))))
                allData.Add("F029", GetXMLvalue("F029", fixNull(thisRow("safety"))))
                allData.Add("F030", GetXMLvalue("F030", fixNull(thisRow("safety"))))
                allData.Add("F031", GetXMLvalue("F031", fixNull(thisRow("safety"))))
                allData.Add("F032", GetXMLvalue("F032", fixNull(thisRow("safety"))))
                allData.Add("F033", GetXMLvalue("F033", fixNull(thisRow("safety"))))
                allData.Add("F034", GetXMLvalue("F034", fixNull(thisRow("safety"))))
                Exit For
            Next

            If OpsPeriod <> "" Then
                printPath = BuildTargetPDFfolder(OpsPeriod)
            Else
                printPath = BuildTargetPDFfolder(Incident_Date)
            End If
            printPath &= "\ICS202.pdf"
            ' The old file is removed before the fill, so the new form starts from an empty
            ' target.
            If File.Exists(printPath) Then File.Delete(printPath)
            ff.Main1(allData, Application.StartupPath & "\ICS202.pdf", printPath)
            allData.Clear()
        End If

        Return printPath
    End Function
    ''' <summary>
    ''' Returns the text between the escaped open and close tags for Fcode, or "" when the open tag
    ''' is missing or the close tag does not follow it.
    ''' </summary>
    Function GetXMLvalue(Fcode As String, IncText As String) As String
        Dim sTemp As String = ""
        ' The open tag is "&lt;" + Fcode + "&gt;". With a four-character code it is 12 characters
        ' long, so the two separate +6 steps land on the first content character. A missing tag
        ' makes InStr return 0, so fs1 becomes 6 and fails the test below.
        Dim fs1 As Integer = InStr(IncText, "&lt;" & Fcode & "&gt;") + 6
        Dim fs2 As Integer = InStr(IncText, "&lt;/" & Fcode & "&gt;")
        If fs1 > 6 And fs2 > fs1 Then
            ' For "&lt;F009&gt;Yes&lt;/F009&gt;", fs1 is 7 and fs2 is 16. Mid from 13 for 16-7-6 =
            ' 3 characters gives "Yes".
            sTemp = Mid(IncText, fs1 + 6, fs2 - fs1 - 6)
        End If
        Return sTemp
    End Function
End Module
