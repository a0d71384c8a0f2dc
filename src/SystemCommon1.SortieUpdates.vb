' Keeps air and ground sortie records in step with their WMIRS-style sortie numbers, builds a
' CAPF99 flight-release document from an XML template, and probes a configured web address. The
' sortie functions read CAPF104 or CAPF109 rows through SQLquery, pad and prefix the stored sortie
' number, and write it back with SQLexecute. They share module state: each pushes meAlive ten
' minutes ahead, falls back to the trimmed WingID for empty wing fields, and the ground path saves
' and restores MsgVerifyWMIRS. The CAPF99 routine fills numbered placeholders in template table
' copies and opens the saved file.
Imports System.Data.OleDb
Imports System.Math
Imports System.IO
Imports System.Reflection
Imports System.Reflection.BindingFlags
Imports System.ComponentModel
Imports System.Net
Imports NewToolbox.GlobalStuff
Imports MySql.Data.MySqlClient
Imports System.Globalization.CultureInfo
Imports NewToolbox.SystemCommon


Partial Module SystemCommon1

    ''' <summary>
    ''' Returns the sortie label stored after the update, or "" when the mission has no mission_info
    ''' row for a "T" sortie or any step throws. When InternalSortie is given, it replaces sortie as
    ''' the key of both the lookup and the UPDATE.
    ''' </summary>
    Public Function updateAirSortie(ByVal mission As String, ByVal msnDate As Date, ByVal sortie As String, ByVal showDiscrepency As Boolean, Optional ByVal InternalSortie As String = "") As String
        Dim cmd As String, wmirsSortie As String = ""
        Dim dre As DataSet
        Dim dr As DataRow

        ' Pushes the meAlive deadline ten minutes past now.
        meAlive = DateAdd(DateInterval.Minute, 10, Now)

        If InternalSortie = "" Then
            cmd = "SELECT * FROM CAPF104 WHERE incident='" & MySqlHelper.EscapeString(stripIncident(mission)) & "' AND sortieNumber='" & MySqlHelper.EscapeString(sortie) & "'"
        Else
            cmd = "SELECT * FROM CAPF104 WHERE incident='" & MySqlHelper.EscapeString(stripIncident(mission)) & "' AND sortieNumber='" & MySqlHelper.EscapeString(InternalSortie) & "'"
        End If

        dre = SQLquery(cmd)
        Dim goodSortie As Boolean = True
        If Not dataEOF(dre) Then
            dr = dre.Tables(0).Rows.Item(0)

            ' A stored sortie number beginning with "T" marks a training sortie, which is
            ' relabelled "TA" below instead of getting a numbered label.
            If Mid(dr("sortieNumber"), 1, 1) = "T" Then goodSortie = False

            Build104Detail(dr("fid"), stripIncident(mission))

            Dim key, value As Object, s As String
            s = ""
            If IMS2WMIRS IsNot Nothing Then
                For Each key In IMS2WMIRS.Keys
                    value = IMS2WMIRS.Item(key)
                    s &= "Key: " + key.ToString() + " Value: " + value.ToString() + vbNewLine

                Next
            End If

            ' These assignments change only the fetched DataRow; no statement in this function
            ' writes these two columns back.
            If ShowMsnWng = False Then
                dr("WMIRSwing") = Trim(WingID)
            End If
            If checkNull(dr("msnWing")) Then dr("msnWing") = Trim(WingID)
        End If

        ' If no CAPF104 row matched, goodSortie stays True and dr stays Nothing, so neither branch
        ' runs and wmirsSortie stays "".
        If Not goodSortie Then
            wmirsSortie = "TA"

            cmd = "SELECT missionSymbol FROM mission_info WHERE mission='" & MySqlHelper.EscapeString(stripIncident(mission)) & "'"
            Dim drec As DataSet = SQLquery(cmd)
            If Not dataEOF(drec) Then
                Dim missionSymbol As String = drec.Tables(0).Rows.Item(0)("missionSymbol")
            Else
                Return ""
            End If
        ElseIf dr IsNot Nothing Then
            ' Left-pads the stored number with zeros to four characters and prefixes "A", e.g. 37
            ' becomes "0037" and then "A0037".
            wmirsSortie = dr("wmirssortie")
            Do While Len(wmirsSortie) < 4
                wmirsSortie = "0" & wmirsSortie
            Loop
            wmirsSortie = "A" & wmirsSortie
        End If

        Try
            cmd = "SELECT missionSymbol FROM mission_info WHERE mission='" & MySqlHelper.EscapeString(stripIncident(mission)) & "'"
            Dim drec As DataSet = SQLquery(cmd)
            If Not dataEOF(drec) Then
                Dim missionSymbol As DataRow = drec.Tables(0).Rows.Item(0)
            End If
            If wmirsSortie <> "Error" Then
                ' With no row found, the caller's sortie is used as the label, so the UPDATE below
                ' rewrites the key to its own value.
                If wmirsSortie = "" And sortie <> "" Then wmirsSortie = sortie
                If InternalSortie = "" Then
                    ' Renames the matched CAPF104 row's sortieNumber to the new label, so later
                    ' lookups must use the returned value rather than the old number.
                    cmd = "UPDATE CAPF104 set sortieNumber='" & MySqlHelper.EscapeString(wmirsSortie) & "' WHERE incident='" & MySqlHelper.EscapeString(stripIncident(mission)) & "' AND sortieNumber='" & MySqlHelper.EscapeString(sortie) & "'"
                Else
                    cmd = "UPDATE CAPF104 set sortieNumber='" & MySqlHelper.EscapeString(wmirsSortie) & "' WHERE incident='" & MySqlHelper.EscapeString(stripIncident(mission)) & "' AND sortieNumber='" & MySqlHelper.EscapeString(InternalSortie) & "'"
                End If

                SQLexecute(cmd)
            Else
                If InternalSortie = "" Then
                    wmirsSortie = sortie
                Else
                    wmirsSortie = InternalSortie
                End If
            End If
        Catch ex As Exception
            Return ""
        End Try
        Return wmirsSortie
    End Function

    ''' <summary>
    ''' Declared to return String, so each Return 0 hands back "0"; the Exit Function paths return
    ''' Nothing, and a normal run without a stored number returns "".
    ''' </summary>
    Public Function updateGndSortie(ByVal mission As String, ByVal msnDate As Date, ByVal sortie As Integer) As String
        Dim dre As DataSet

        ' Missions whose stripped name contains "train" or "test" in any case are stopped here
        ' with a notice and never reach the database.
        If InStr(LCase(stripIncident(mission)), "train") > 0 Or InStr(LCase(stripIncident(mission)), "test") > 0 Then
            MsgBox("If this were not a training mission, the vehicle information would have been sent to WMRIS.", MsgBoxStyle.OkOnly, "Incident Mnagement System")
            Return 0
        End If

        Dim cmd, wmirsSortie As String
        Dim dr As DataRow

        Dim rtn As String = ""

        Dim wingCode As String
        wingCode = Trim(WingID)

        meAlive = DateAdd(DateInterval.Minute, 10, Now)
        ' Remembers the flag's value on entry so every exit path can set it back to False when
        ' WMIRSjunk is on and it was False at the start.
        Dim mesg1DoneOverTheDay As Boolean = MsgVerifyWMIRS

        If WMIRSjunk And MsgVerifyWMIRS = False Then MsgVerifyWMIRS = False

        ' sortie is an Integer appended unquoted, while incident and date are matched as text;
        ' only the first matching row is used.
        dre = SQLquery("SELECT  fid, msnwing, wmirsWing, status, capid_1, wingPay, wmirsSortie, id, incident, incidentDate, sortie, vehicle_number, name_1, etd, shortDesc, destination FROM CAPF109 " _
                       & "WHERE incident='" & MySqlHelper.EscapeString(stripIncident(mission)) & "' AND incidentDate='" & MYSQLdate(msnDate) & "' AND sortie=" & sortie)

        If Not dataEOF(dre) Then
            dr = dre.Tables(0).Rows.Item(0)
            Dim sourceWing As String = ""
            If Not checkNull(dr("msnWing")) Then sourceWing = dr("msnWing")

            If checkNull(dr("wmirswing")) Then dr("wmirswing") = Trim(WingID)
            Try
                If checkNull(dr("msnWing")) Then dr("msnWing") = Trim(WingID)
            Catch ex As Exception
            End Try

            ' Destination is defaulted before the check below, so that check fails only when
            ' vehicle number, driver name, ETD or short description is null.
            If checkNull(dr("destination")) Then dr("destination") = "See Tasking"

            If checkNull(dr("vehicle_number")) Or checkNull(dr("name_1")) Or checkNull(dr("etd")) Or checkNull(dr("shortDesc")) Or checkNull(dr("destination")) Then
                MsgBox("You have not entered the minimum information required to post the sortie to WMIRS. You must enter the Vehicle License, the Driver Name, the ETD, and the Destination. The post request to WMIRS has not been performed.", MsgBoxStyle.OkOnly, "Incident Mnagement System")
                meAlive = DateAdd(DateInterval.Minute, 10, Now)

                If WMIRSjunk And mesg1DoneOverTheDay = False Then MsgVerifyWMIRS = False

                Return 0
            End If

            Dim initialCheck As Boolean = True

            ' A null or zero stored number means no ground sortie number has been recorded yet,
            ' which selects the first branch.
            If checkNull(dr("wmirsSortie")) Then
                initialCheck = False
            Else
                If Int(dr("wmirsSortie")) = 0 Then initialCheck = False
            End If

            BuildWMIRSground(dr("fid"))

            If initialCheck = False Then
                Dim drec As DataSet
                cmd = "SELECT missionSymbol FROM mission_info WHERE mission='" & MySqlHelper.EscapeString(stripIncident(mission)) & "'"
                drec = SQLquery(cmd)
                If Not dataEOF(drec) Then
                    Dim missionSymbol As String = drec.Tables(0).Rows.Item(0)("missionSymbol")
                    ' Cancelled sorties (status containing "cancel" in any case) get no UPDATE.
                    If InStr(LCase(dr("status")), "cancel") Then

                    Else
                        Try
                            If IsNumeric(extractNumber(wmirsSortie)) Then
                                ' Stores only the numeric part, via extractNumber, and only when
                                ' it passes IsNumeric, so the column keeps a bare number.
                                SQLexecute("UPDATE CAPF109 SET wmirsSortie=" & extractNumber(wmirsSortie) & " WHERE fid='" & MySqlHelper.EscapeString(dr("fid")) & "'")
                            End If
                        Catch ex As Exception
                            If WMIRSjunk And mesg1DoneOverTheDay = False Then MsgVerifyWMIRS = False
                            Exit Function
                        End Try
                    End If
                Else
                    ' With no mission_info row the function leaves through Exit Function after
                    ' refreshing meAlive and restoring the flag.
                    meAlive = DateAdd(DateInterval.Minute, 10, Now)

                    If WMIRSjunk And mesg1DoneOverTheDay = False Then MsgVerifyWMIRS = False
                    Exit Function
                End If

            Else
                ' Left-pads the stored number to three characters and prefixes "G", e.g. 7 becomes
                ' "007" and then "G007".
                wmirsSortie = dr("wmirssortie")

                Do While Len(wmirsSortie) < 3
                    wmirsSortie = "0" & wmirsSortie
                Loop

                wmirsSortie = "G" & wmirsSortie

                If InStr(wmirsSortie, "G") Then
                    Try

                        Dim dro As DataSet
                        cmd = "SELECT missionSymbol FROM mission_info WHERE mission='" & MySqlHelper.EscapeString(stripIncident(mission)) & "'"
                        dro = SQLquery(cmd)
                        If Not dataEOF(dro) Then
                            Dim missionsymbol As Object
                            Dim passedWMIRSsortie As String = wmirsSortie
                            missionsymbol = dro.Tables(0).Rows.Item(0)
                            If wmirsSortie <> "" Then
                                ' Logs the label through LogWMIRS before the comparison with the
                                ' copy taken just above.
                                LogWMIRS("Returned " & passedWMIRSsortie)
                                If passedWMIRSsortie <> wmirsSortie Then
                                    If IsNumeric(extractNumber(wmirsSortie)) Then
                                        SQLexecute("UPDATE CAPF109 SET wmirsSortie=" & extractNumber(wmirsSortie) & " WHERE fid='" & MySqlHelper.EscapeString(dr("fid")) & "'")
                                        wmirsSortie = passedWMIRSsortie
                                    End If
                                End If
                            End If
                        End If

                        meAlive = DateAdd(DateInterval.Minute, 10, Now)

                    Catch ex As Exception

                        If WMIRSjunk And mesg1DoneOverTheDay = False Then MsgVerifyWMIRS = False
                        Exit Function
                    End Try
                End If

                ' An empty label is reported as "0", matching the value the early exits return.
                If wmirsSortie = "" Then wmirsSortie = "0"

                rtn = wmirsSortie
            End If
        End If

        meAlive = DateAdd(DateInterval.Minute, 10, Now)

        If WMIRSjunk And mesg1DoneOverTheDay = False Then MsgVerifyWMIRS = False
        Return rtn

    End Function


    ''' <summary>
    ''' With an empty fid, all CAPF99 rows for froCAPID are printed, ordered by alertCount then
    ''' acnt; otherwise only the row with that fid.
    ''' </summary>
    Public Sub showCAPF99(froCAPID As Integer, fid As String)

        Dim myString As String

        If fid = "" Then
            myString = "SELECT * FROM CAPF99 WHERE froCAPID=" & froCAPID & " ORDER BY alertCount, acnt"
        Else
            myString = "SELECT * FROM CAPF99 WHERE fid='" & MySqlHelper.EscapeString(fid) & "'"
        End If
        Dim dre As DataSet
        Dim dr As DataRow
        dre = SQLquery(myString)

        If Not dataEOF(dre) Then
            Dim xml, tmp As String
            Dim S1 As StreamWriter
            Dim WordTemplate, AllTasking As String

            xml = Application.StartupPath & "\CAPF99.xml"

            ' The output folder is built from IMUdbPath, the trimmed WingID, the first incident
            ' number and the incident date as "dd MMM yy", and is created if it is missing.
            AllTasking = IMUdbPath & Trim(WingID) & "\" & incident_Numbers.Item(0) & "\" & Microsoft.VisualBasic.Format(Incident_Date, "dd MMM yy")

            If Dir(AllTasking, FileAttribute.Directory) = "" Then Directory.CreateDirectory(AllTasking)

            WordTemplate = AllTasking & "\" & Microsoft.VisualBasic.Format(Incident_Date, "yyMMdd") & "DOS CAPF99 " & incident_Numbers.Item(0) & ".xml"

            Dim nasite As New StreamReader(xml)
            tmp = nasite.ReadToEnd()
            nasite.Close()

            Dim starter, lTable, lrow, reps As Integer
            Dim headr, body, foot, detail As String

            ' Splits the template into a header before the first "<w:tbl>", a body up to and
            ' including the 21-character marker "DOV</w:t></w:r></w:p>", and the footer after it.
            starter = InStr(tmp, "<w:tbl>")
            headr = Mid(tmp, 1, starter - 1)

            lTable = InStr(tmp, "DOV</w:t></w:r></w:p>")
            body = Mid(tmp, starter, lTable - starter + 21)
            foot = Mid(tmp, lTable + 21, Len(tmp) - lTable - 20)

            Dim myMission, pilot As String
            myMission = ""
            lrow = 10

            reps = Int(dre.Tables(0).Rows.Count() / 10) + 1
            If 10 Mod dre.Tables(0).Rows.Count = 0 Then reps -= 1
            ' reps contains the number of forms that we need to send out.

            Dim bigbody As String
            bigbody = headr
            Dim rpts As Integer = 1
            Dim bodies As Integer = 1
            detail = body

            ' Each copy of the body holds up to ten rows; on the eleventh, the filled copy is
            ' appended and a fresh copy restarts at slot 10.
            For Each dr In dre.Tables(0).Rows
                If bodies = 11 Then
                    bigbody &= detail
                    detail = body
                    bodies = 1
                    rpts += 1
                    lrow = 10
                End If
                If myMission = "" Then
                    myMission = fixNull(dr("releaserName"))
                End If
                ' Each row owns 21 slot numbers starting at lrow, written as "*'" plus three
                ' digits, so the first row fills "*'010" with date, "*'011" with Nnumber and so
                ' on, up to "*'021" with froCAPID; offsets 12 to 20 are not filled here.
                For i As Integer = lrow To lrow + 20
                    pilot = i
                    Do While Len(pilot) < 3
                        pilot = "0" & pilot
                    Loop

                    pilot = "*'" & pilot

                    Select Case i - lrow
                        Case Is = 0
                            detail = detail.Replace(pilot, dr("date"))

                        Case Is = 1
                            detail = detail.Replace(pilot, dr("Nnumber"))

                        Case Is = 2
                            detail = detail.Replace(pilot, dr("aircraftType"))

                        Case Is = 3
                            detail = detail.Replace(pilot, dr("estFlightTime"))

                        Case Is = 4
                            detail = detail.Replace(pilot, dr("eta"))

                        Case Is = 5
                            ' Passengers are appended in bracketed form, e.g. "Pilot, [P1], [P2]",
                            ' skipping null passenger columns.
                            Dim pilotName As String = dr("pilot")
                            If Not checkNull(dr("psngr1")) Then pilotName &= ", [" & dr("psngr1") & "]"
                            If Not checkNull(dr("psngr2")) Then pilotName &= ", [" & dr("psngr2") & "]"
                            If Not checkNull(dr("psngr3")) Then pilotName &= ", [" & dr("psngr3") & "]"
                            If Not checkNull(dr("psngr4")) Then pilotName &= ", [" & dr("psngr4") & "]"
                            If Not checkNull(dr("psngr5")) Then pilotName &= ", [" & dr("psngr5") & "]"
                            If Not checkNull(dr("psngr6")) Then pilotName &= ", [" & dr("psngr6") & "]"
                            If Not checkNull(dr("psngr7")) Then pilotName &= ", [" & dr("psngr7") & "]"

                            detail = detail.Replace(pilot, pilotName)

                        Case Is = 6
                            detail = detail.Replace(pilot, fixNull(dr!missionSymbol))

                        Case Is = 7
                            detail = detail.Replace(pilot, expandIncident(dr("mission")) & "/" & dr("acnt"))

                        Case Is = 8
                            detail = detail.Replace(pilot, "")

                        Case Is = 9
                            If Not checkNull(dr("actFlightTime")) Then
                                detail = detail.Replace(pilot, dr("actFlightTime"))
                            Else
                                detail = detail.Replace(pilot, "")
                            End If

                        Case Is = 10
                            detail = detail.Replace(pilot, dr("departure") & " - " & dr("destination"))

                        Case Is = 11
                            detail = detail.Replace(pilot, dr("froCAPID"))

                    End Select
                Next

                lrow += 20
                bodies += 1
            Next

            ' Blanks every slot number from the next unused row up to 205 in the last copy, so
            ' partly filled pages show no leftover placeholders.
            For i As Integer = lrow To 205
                pilot = i
                Do While Len(pilot) < 3
                    pilot = "0" & pilot
                Loop

                pilot = "*'" & pilot

                detail = detail.Replace(pilot, "")
            Next
            bigbody &= detail & foot

            ' After the loop dr still holds the last row read, so its date, shown as "MMM/yyyy",
            ' heads the form; "*#003" gets the first row's releaserName.
            bigbody = bigbody.Replace("*#001", Microsoft.VisualBasic.Format(CDate(dr("date")), "MMM/yyyy"))
            bigbody = bigbody.Replace("*#002", Trim(WingID))

            bigbody = bigbody.Replace("*#003", myMission)

            S1 = New StreamWriter(WordTemplate)
            S1.WriteLine(bigbody)

            S1.Close()
            ' Opens the written XML with whatever program the system associates with that file
            ' type.
            Process.Start(WordTemplate)
        Else
            MsgBox("There are no CAPF99 flight releases that are pending for transfer to WMIRS.", MsgBoxStyle.OkOnly, "Incident Mnagement System")
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when the request to the address from r.GetSetting, defaulting to a local
    ''' port, answers HTTP 200; a status other than 200 that raises no error leaves the default
    ''' False.
    ''' </summary>
    Public Function fnChkInternetConn() As Boolean
        Try
            Dim objRequest As Net.HttpWebRequest = Net.WebRequest.Create(r.GetSetting("ICS Toolbox", "Web", "InternetCheck", "http://127.0.0.1:8089/"))
            ' GetResponse raises WebException for error statuses and unreachable hosts, which the
            ' handlers below turn into False.
            Dim objResponse As Net.HttpWebResponse = objRequest.GetResponse
            objRequest.Abort()

            If objResponse.StatusCode = Net.HttpStatusCode.OK Then
                fnChkInternetConn = True
            End If
        Catch objException As Net.WebException
            Return False
        Catch objException As Exception
            Return False
        End Try
    End Function


End Module
