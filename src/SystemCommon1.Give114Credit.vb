' Credits the crew of one sortie on a mission and date with duties. For an aircrew sortie it reads
' the CAPF104 row, and for a ground sortie the CAPF109 row, then finds each listed person's ICS211
' sign-in row for the same incident and date. The person's qualification text is matched against
' an ordered ladder of substrings to pick a duty. That duty is written into the ICS211 row's
' assignment and, when no matching Personnel row exists yet, inserted as a new Personnel record.
' Every lookup matches on the mission text and the date formatted by MYSQLdate, and only the first
' row of each query result is used.
Imports MySql.Data.MySqlClient
Imports itextsharp.text
Imports itextsharp.text.pdf

Partial Module SystemCommon1
    ''' <summary>
    ''' aircrew picks the CAPF104 path (pilot plus passengers) or the CAPF109 path (up to ten ground
    ''' team members). Nothing is returned: the only effects are the ICS211 and Personnel writes. A
    ''' sortie with no matching form row changes nothing.
    ''' </summary>
    Public Sub Give114credit(ByVal aircrew As Boolean, ByVal sortie As String, ByVal mission As String, Optional ByVal sortieDate As String = "")
        Dim sqlString As String
        Dim receivedDS As DataSet
        Dim receivedDS2 As DataSet
        Dim idrow As DataRow
        Dim idrow2 As DataRow
        ' The date defaults to the global Incident_Date. A non-empty sortieDate overrides it and
        ' must be parseable by CDate, otherwise the conversion throws before any query runs.
        Dim currentDate As Date = Incident_Date
        If sortieDate <> "" Then
            currentDate = CDate(sortieDate)
        End If
        If aircrew Then
            sqlString = "SELECT * FROM CAPF104 WHERE incident='" & fixTic(mission) _
            & "' AND incidentDate='" & MYSQLdate(currentDate) & "' AND sortieNumber='" & fixTic(sortie) & "'"
            receivedDS = SQLquery(sqlString)
            ' An aircrew sortie with no CAPF104 row for this mission, date and sortie number
            ' leaves all tables unchanged.
            If Not dataEOF(receivedDS) Then
                idrow = receivedDS.Tables(0).Rows(0)
                ' The pilot's CAPID comes straight from the form row, whereas passengers are held
                ' only as names and are turned into CAPIDs later through getCAPIDfromName.
                Dim pCAPID As Integer = CInt(idrow("capid"))
                Dim pPilot As String = CStr(idrow("pilot"))
                ' Passenger names are copied out here because idrow and receivedDS are reused for
                ' the ICS211 lookups below, after which the CAPF104 row is no longer reachable.
                Dim p1 As String = ""
                Dim p1CAPID As Integer
                If Not checkNull(idrow("psngr1")) Then p1 = CStr(idrow("psngr1"))
                Dim p2 As String = ""
                If Not checkNull(idrow("psngr2")) Then p2 = CStr(idrow("psngr2"))
                Dim p3 As String = ""
                If Not checkNull(idrow("psngr3")) Then p3 = CStr(idrow("psngr3"))
                If Not checkNull(idrow("psngr4")) Then Dim p4 As String = CStr(idrow("psngr4"))
                If Not checkNull(idrow("psngr5")) Then Dim p5 As String = CStr(idrow("psngr5"))
                If Not checkNull(idrow("psngr6")) Then Dim p6 As String = CStr(idrow("psngr6"))
                If Not checkNull(idrow("psngr7")) Then Dim p7 As String = CStr(idrow("psngr7"))

                Dim qual As String
                Dim duty As String = ""
                ' A pilot CAPID of zero or less skips pilot credit entirely; passengers are still
                ' processed.
                If pCAPID > 0 Then
                    duty = ""
                    sqlString = "SELECT qualification, fid FROM ICS211" _
                    & " WHERE incident='" & fixTic(mission) & "' AND incidentDate='" & MYSQLdate(currentDate) _
                    & "' AND capid=" & pCAPID
                    ' Only the pilot's first ICS211 row for this incident and date is examined,
                    ' and a pilot with no sign-in row gets no assignment and no Personnel record.
                    receivedDS = SQLquery(sqlString)
                    If Not dataEOF(receivedDS) Then
                        idrow = receivedDS.Tables(0).Rows(0)
                        qual = CStr(idrow("qualification"))
                        ' Tests run in order and the first hit wins, with leading spaces so that
                        ' prefixed forms do not match the plain code. For example, "GES (T)MP"
                        ' fails " MP" because the character before MP is ")", then matches "(T)MP"
                        ' and gets duty (T)MP. An ACL qualification is credited as MP. If nothing
                        ' matches, duty stays empty and neither ICS211 nor Personnel is touched.
                        If InStr(qual, " MP") > 0 Or InStr(qual, " ACL") > 0 Then
                            sqlString = "UPDATE ICS211 SET assignment='MP' WHERE fid='" & idrow("fid") & "'"
                            SQLexecute(sqlString)
                            duty = "MP"
                        ElseIf InStr(qual, "(T)MP") > 0 Then
                            sqlString = "UPDATE ICS211 SET assignment='(T)MP' WHERE fid='" & idrow("fid") & "'"
                            SQLexecute(sqlString)
                            duty = "(T)MP"
                        ElseIf InStr(qual, " TMP") > 0 Or InStr(qual, "TMP ") > 0 Then
                            sqlString = "UPDATE ICS211 SET assignment='TMP' WHERE fid='" & idrow("fid") & "'"
                            SQLexecute(sqlString)
                            duty = "TMP"
                        End If
                        If duty <> "" Then
                            ' The Personnel lookup on duty, mission, date and CAPID guards the
                            ' insert, so rerunning this for the same sortie leaves one Personnel
                            ' row per person and duty. The ICS211 update above is simply repeated
                            ' with the same value.
                            sqlString = "SELECT recordNumber FROM Personnel WHERE duty='" & duty _
                            & "' AND mission='" & fixTic(mission) & "' AND incidentDate='" & MYSQLdate(currentDate) & "' AND capid=" & pCAPID
                            receivedDS = SQLquery(sqlString)
                            If dataEOF(receivedDS) Then
                                ' New Personnel rows always carry assistant FALSE, and the name is
                                ' taken as written on the sortie form rather than from the ICS211
                                ' row.
                                sqlString = "INSERT INTO Personnel (capid, name, incidentDate, mission, duty, assistant) VALUES (" _
                                & pCAPID & ", '" & fixTic(pPilot) & "', '" & MYSQLdate(currentDate) & "', '" & fixTic(mission) & "', '" & duty & "', FALSE" & ")"
                                SQLexecute(sqlString)
                            End If
                        End If
                    End If
                End If

                If p1 <> "" Then
                    duty = ""
                    ' The passenger's name is turned into a CAPID only to find the ICS211 row; the
                    ' CAPID written to Personnel is read back from that row.
                    sqlString = "SELECT qualification, fid, capid FROM ICS211" _
                    & " WHERE incident='" & fixTic(mission) & "' AND incidentDate='" & MYSQLdate(currentDate) _
                    & "' AND capid=" & getCAPIDfromName(p1)
                    receivedDS = SQLquery(sqlString)
                    If Not dataEOF(receivedDS) Then
                        idrow = receivedDS.Tables(0).Rows(0)
                        p1CAPID = CInt(idrow("capid"))
                        qual = CStr(idrow("qualification"))
                        ' Observer and scanner codes are tried before any pilot code, so a
                        ' passenger with both is credited as MO or MS. The last test matches MP
                        ' anywhere with no leading space, so a passenger whose text holds "MP",
                        ' "(T)MP" or "TMP" and nothing earlier ends with duty TMP.
                        If InStr(qual, " MO") > 0 Then
                            sqlString = "UPDATE ICS211 SET assignment='MO' WHERE fid='" & idrow("fid") & "'"
                            SQLexecute(sqlString)
                            duty = "MO"
                        ElseIf InStr(qual, "(T)MO") > 0 Then
                            sqlString = "UPDATE ICS211 SET assignment='(T)MO' WHERE fid='" & idrow("fid") & "'"
                            SQLexecute(sqlString)
                            duty = "(T)MO"
                        ElseIf InStr(qual, " MS") > 0 Then
                            sqlString = "UPDATE ICS211 SET assignment='MS' WHERE fid='" & idrow("fid") & "'"
                            SQLexecute(sqlString)
                            duty = "MS"
                        ElseIf InStr(qual, " (T)MS") > 0 Then
                            sqlString = "UPDATE ICS211 SET assignment='(T)MS' WHERE fid='" & idrow("fid") & "'"
                            SQLexecute(sqlString)
                            duty = "(T)MS"
                        ElseIf InStr(qual, "MP") > 0 Or InStr(qual, "TMP") > 0 Then
                            sqlString = "UPDATE ICS211 SET assignment='TMP' WHERE fid='" & idrow("fid") & "'"
                            SQLexecute(sqlString)
                            duty = "TMP"
                        End If
                        If duty <> "" Then
                            sqlString = "SELECT recordNumber FROM Personnel WHERE duty='" & duty _
                            & "' AND mission='" & fixTic(mission) & "' AND incidentDate='" & MYSQLdate(currentDate) & "' AND capid=" & p1CAPID
                            receivedDS = SQLquery(sqlString)
                            If dataEOF(receivedDS) Then
                                sqlString = "INSERT INTO Personnel (capid, name, incidentDate, mission, duty, assistant) VALUES (" _
                                & p1CAPID & ", '" & fixTic(p1) & "', '" & MYSQLdate(currentDate) & "', '" & fixTic(mission) & "', '" & duty & "', FALSE" & ")"
                                SQLexecute(sqlString)
                            End If
                        End If
                    End If
                End If

                ' The second and third passengers go through the same steps as the first, reusing
                ' p1CAPID as the working CAPID; only the source name changes.
                If p2 <> "" Then
                    duty = ""
                    sqlString = "SELECT qualification, fid, capid FROM ICS211" _
                    & " WHERE incident='" & fixTic(mission) & "' AND incidentDate='" & MYSQLdate(currentDate) _
                    & "' AND capid=" & getCAPIDfromName(p2)
                    receivedDS = SQLquery(sqlString)
                    If Not dataEOF(receivedDS) Then
                        idrow = receivedDS.Tables(0).Rows(0)
                        p1CAPID = CInt(idrow("capid"))
                        qual = CStr(idrow("qualification"))
                        If InStr(qual, " MO") > 0 Then
                            sqlString = "UPDATE ICS211 SET assignment='MO' WHERE fid='" & idrow("fid") & "'"
                            SQLexecute(sqlString)
                            duty = "MO"
                        ElseIf InStr(qual, "(T)MO") > 0 Then
                            sqlString = "UPDATE ICS211 SET assignment='(T)MO' WHERE fid='" & idrow("fid") & "'"
                            SQLexecute(sqlString)
                            duty = "(T)MO"
                        ElseIf InStr(qual, " MS") > 0 Then
                            sqlString = "UPDATE ICS211 SET assignment='MS' WHERE fid='" & idrow("fid") & "'"
                            SQLexecute(sqlString)
                            duty = "MS"
                        ElseIf InStr(qual, " (T)MS") > 0 Then
                            sqlString = "UPDATE ICS211 SET assignment='(T)MS' WHERE fid='" & idrow("fid") & "'"
                            SQLexecute(sqlString)
                            duty = "(T)MS"
                        ElseIf InStr(qual, "MP") > 0 Or InStr(qual, "TMP") > 0 Then
                            sqlString = "UPDATE ICS211 SET assignment='TMP' WHERE fid='" & idrow("fid") & "'"
                            SQLexecute(sqlString)
                            duty = "TMP"
                        End If
                        If duty <> "" Then
                            sqlString = "SELECT recordNumber FROM Personnel WHERE duty='" & duty _
                            & "' AND mission='" & fixTic(mission) & "' AND incidentDate='" & MYSQLdate(currentDate) & "' AND capid=" & p1CAPID
                            receivedDS = SQLquery(sqlString)
                            If dataEOF(receivedDS) Then
                                sqlString = "INSERT INTO Personnel (capid, name, incidentDate, mission, duty, assistant) VALUES (" _
                                & p1CAPID & ", '" & fixTic(p2) & "', '" & MYSQLdate(currentDate) & "', '" & fixTic(mission) & "', '" & duty & "', FALSE" & ")"
                                SQLexecute(sqlString)
                            End If
                        End If
                    End If
                End If

                If p3 <> "" Then
                    duty = ""
                    sqlString = "SELECT qualification, fid, capid FROM ICS211" _
                    & " WHERE incident='" & fixTic(mission) & "' AND incidentDate='" & MYSQLdate(currentDate) _
                    & "' AND capid=" & getCAPIDfromName(p3)
                    receivedDS = SQLquery(sqlString)
                    If Not dataEOF(receivedDS) Then
                        idrow = receivedDS.Tables(0).Rows(0)
                        p1CAPID = CInt(idrow("capid"))
                        qual = CStr(idrow("qualification"))
                        If InStr(qual, " MO") > 0 Then
                            sqlString = "UPDATE ICS211 SET assignment='MO' WHERE fid='" & idrow("fid") & "'"
                            SQLexecute(sqlString)
                            duty = "MO"
                        ElseIf InStr(qual, "(T)MO") > 0 Then
                            sqlString = "UPDATE ICS211 SET assignment='(T)MO' WHERE fid='" & idrow("fid") & "'"
                            SQLexecute(sqlString)
                            duty = "(T)MO"
                        ElseIf InStr(qual, " MS") > 0 Then
                            sqlString = "UPDATE ICS211 SET assignment='MS' WHERE fid='" & idrow("fid") & "'"
                            SQLexecute(sqlString)
                            duty = "MS"
                        ElseIf InStr(qual, " (T)MS") > 0 Then
                            sqlString = "UPDATE ICS211 SET assignment='(T)MS' WHERE fid='" & idrow("fid") & "'"
                            SQLexecute(sqlString)
                            duty = "(T)MS"
                        ElseIf InStr(qual, "MP") > 0 Or InStr(qual, "TMP") > 0 Then
                            sqlString = "UPDATE ICS211 SET assignment='TMP' WHERE fid='" & idrow("fid") & "'"
                            SQLexecute(sqlString)
                            duty = "TMP"
                        End If
                        If duty <> "" Then
                            sqlString = "SELECT recordNumber FROM Personnel WHERE duty='" & duty _
                            & "' AND mission='" & fixTic(mission) & "' AND incidentDate='" & MYSQLdate(currentDate) & "' AND capid=" & p1CAPID
                            receivedDS = SQLquery(sqlString)
                            If dataEOF(receivedDS) Then
                                sqlString = "INSERT INTO Personnel (capid, name, incidentDate, mission, duty, assistant) VALUES (" _
                                & p1CAPID & ", '" & fixTic(p3) & "', '" & MYSQLdate(currentDate) & "', '" & fixTic(mission) & "', '" & duty & "', FALSE" & ")"
                                SQLexecute(sqlString)
                            End If
                        End If
                    End If
                End If
            End If
        Else 'update ES
            ' For a ground sortie, the CAPF109 row for this mission, date and sortie lists members
            ' in name_1 to name_10, and a CAPID column is read only for the first.
            sqlString = "SELECT * FROM CAPF109 WHERE incident='" & fixTic(mission) _
            & "' AND incidentDate='" & MYSQLdate(currentDate) & "' AND sortie='" & fixTic(sortie) & "'"
            receivedDS = SQLquery(sqlString)
            If Not dataEOF(receivedDS) Then
                idrow = receivedDS.Tables(0).Rows(0)
                Dim gtlCID As Integer = CInt(idrow("capid_1"))
                Dim gtlName As String = ""
                Dim gtlQual As String
                Dim gtlDuty As String = ""
                Dim x As Integer = 0
                ' x walks slots 0 to 9, matching name_1 to name_10. The loop tests at the bottom,
                ' so all ten slots are visited once the CAPF109 row is found.
                Do
                    Select Case x
                        Case 0
                            ' Slot 0 requires capid_1 and name_1 to be non-null, because CInt and
                            ' CStr are applied without a checkNull test.
                            gtlCID = CInt(idrow("capid_1"))
                            gtlName = CStr(idrow("name_1"))
                        Case 1
                            ' An empty later slot sets the CAPID to 0 and the name to Unknown. The
                            ' gtlCID > 0 test below then skips it, so blank slots run no queries.
                            If Not checkNull(idrow("name_2")) Then
                                gtlCID = CInt(getCAPIDfromName(CStr(idrow("name_2"))))
                                gtlName = CStr(idrow("name_2"))
                            Else
                                gtlCID = 0
                                gtlName = "Unknown"
                            End If
                        Case 2
                            If Not checkNull(idrow("name_3")) Then
                                gtlCID = CInt(getCAPIDfromName(CStr(idrow("name_3"))))
                                gtlName = CStr(idrow("name_3"))
                            Else
                                gtlCID = 0
                                gtlName = "Unknown"
                            End If
                        Case 3
                            If Not checkNull(idrow("name_4")) Then
                                gtlCID = CInt(getCAPIDfromName(CStr(idrow("name_4"))))
                                gtlName = CStr(idrow("name_4"))
                            Else
                                gtlCID = 0
                                gtlName = "Unknown"
                            End If
                        Case 4
                            If Not checkNull(idrow("name_5")) Then
                                gtlCID = CInt(getCAPIDfromName(CStr(idrow("name_5"))))
                                gtlName = CStr(idrow("name_5"))
                            Else
                                gtlCID = 0
                                gtlName = "Unknown"
                            End If
                        Case 5
                            If Not checkNull(idrow("name_6")) Then
                                gtlCID = CInt(getCAPIDfromName(CStr(idrow("name_6"))))
                                gtlName = CStr(idrow("name_6"))
                            Else
                                gtlCID = 0
                                gtlName = "Unknown"
                            End If
                        Case 6
                            If Not checkNull(idrow("name_7")) Then
                                gtlCID = CInt(getCAPIDfromName(CStr(idrow("name_7"))))
                                gtlName = CStr(idrow("name_7"))
                            Else
                                gtlCID = 0
                                gtlName = "Unknown"
                            End If
                        Case 7
                            If Not checkNull(idrow("name_8")) Then
                                gtlCID = CInt(getCAPIDfromName(CStr(idrow("name_8"))))
                                gtlName = CStr(idrow("name_8"))
                            Else
                                gtlCID = 0
                                gtlName = "Unknown"
                            End If
                        Case 8
                            If Not checkNull(idrow("name_9")) Then
                                gtlCID = CInt(getCAPIDfromName(CStr(idrow("name_9"))))
                                gtlName = CStr(idrow("name_9"))
                            Else
                                gtlCID = 0
                                gtlName = "Unknown"
                            End If
                        Case 9
                            If Not checkNull(idrow("name_10")) Then
                                gtlCID = CInt(getCAPIDfromName(CStr(idrow("name_10"))))
                                gtlName = CStr(idrow("name_10"))
                            Else
                                gtlCID = 0
                                gtlName = "Unknown"
                            End If
                    End Select
                    If gtlCID > 0 Then
                        gtlDuty = ""
                        sqlString = "SELECT qualification, fid FROM ICS211" _
                        & " WHERE incident='" & fixTic(mission) & "' AND incidentDate='" & MYSQLdate(currentDate) _
                        & "' AND capid=" & gtlCID
                        ' A second DataSet and row are used here so that idrow keeps holding the
                        ' CAPF109 row for the later passes of the loop.
                        receivedDS2 = SQLquery(sqlString)
                        If Not dataEOF(receivedDS2) Then
                            idrow2 = receivedDS2.Tables(0).Rows(0)
                            gtlQual = CStr(idrow2("qualification"))
                            ' Codes are tried in this order: leader, then member 1, 2 and 3, then
                            ' UDF, with each plain form before its trainee form. For example, "UDF
                            ' (T)GTM2" fails " GTL", "(T)GTL", " GTM1", " (T)GTM1" and " GTM2"
                            ' (the character before GTM2 is ")"), then matches " (T)GTM2".
                            If InStr(gtlQual, " GTL") > 0 Then
                                sqlString = "UPDATE ICS211 SET assignment='GTL' WHERE fid='" & idrow2("fid") & "'"
                                SQLexecute(sqlString)
                                gtlDuty = "GTL"
                            ElseIf InStr(gtlQual, "(T)GTL") > 0 Then
                                sqlString = "UPDATE ICS211 SET assignment='(T)GTL' WHERE fid='" & idrow2("fid") & "'"
                                SQLexecute(sqlString)
                                gtlDuty = "(T)GTL"
                            ElseIf InStr(gtlQual, " GTM1") > 0 Then
                                sqlString = "UPDATE ICS211 SET assignment='GTM1' WHERE fid='" & idrow2("fid") & "'"
                                SQLexecute(sqlString)
                                gtlDuty = "GTM1"
                            ElseIf InStr(gtlQual, " (T)GTM1") > 0 Then
                                sqlString = "UPDATE ICS211 SET assignment='(T)GTM1' WHERE fid='" & idrow2("fid") & "'"
                                SQLexecute(sqlString)
                                gtlDuty = "(T)GTM1"
                            ElseIf InStr(gtlQual, " GTM2") > 0 Then
                                sqlString = "UPDATE ICS211 SET assignment='GTM2' WHERE fid='" & idrow2("fid") & "'"
                                SQLexecute(sqlString)
                                gtlDuty = "GTM2"
                            ElseIf InStr(gtlQual, " (T)GTM2") > 0 Then
                                sqlString = "UPDATE ICS211 SET assignment='(T)GTM2' WHERE fid='" & idrow2("fid") & "'"
                                SQLexecute(sqlString)
                                gtlDuty = "(T)GTM2"
                            ElseIf InStr(gtlQual, " GTM3") > 0 Then
                                sqlString = "UPDATE ICS211 SET assignment='GTM3' WHERE fid='" & idrow2("fid") & "'"
                                SQLexecute(sqlString)
                                gtlDuty = "GTM3"
                            ElseIf InStr(gtlQual, " (T)GTM3") > 0 Then
                                sqlString = "UPDATE ICS211 SET assignment='(T)GTM3' WHERE fid='" & idrow2("fid") & "'"
                                SQLexecute(sqlString)
                                gtlDuty = "(T)GTM3"
                            ElseIf InStr(gtlQual, " UDF") > 0 Then
                                sqlString = "UPDATE ICS211 SET assignment='UDF' WHERE fid='" & idrow2("fid") & "'"
                                SQLexecute(sqlString)
                                gtlDuty = "UDF"
                            ElseIf InStr(gtlQual, " (T)UDF") > 0 Then
                                sqlString = "UPDATE ICS211 SET assignment='(T)UDF' WHERE fid='" & idrow2("fid") & "'"
                                SQLexecute(sqlString)
                                gtlDuty = "(T)UDF"
                            Else
                                ' A signed-in member whose qualification matches none of the codes
                                ' is credited as Psngr. No ICS211 assignment is written for that
                                ' case, so Psngr appears only in Personnel, and every member with
                                ' an ICS211 row gets some duty.
                                gtlDuty = "Psngr"
                            End If
                            If gtlDuty <> "" Then
                                ' The duty goes through StringLimit with 10 when DBarchDate is
                                ' later than the cutoff in the code, otherwise with 5. This
                                ' happens before the duplicate check, so the lookup compares the
                                ' same text that the insert stores.
                                If DBarchDate > CDate("3/13/2014") Then gtlDuty = StringLimit(gtlDuty, 10) Else gtlDuty = StringLimit(gtlDuty, 5)
                                sqlString = "SELECT recordNumber FROM Personnel WHERE duty='" & gtlDuty _
                                & "' AND mission='" & fixTic(mission) & "' AND incidentDate='" & MYSQLdate(currentDate) & "' AND capid=" & gtlCID
                                receivedDS2 = SQLquery(sqlString)
                                If dataEOF(receivedDS2) Then
                                    ' The insert repeats the same DBarchDate test and the same
                                    ' limit, so the stored duty equals the value just searched for
                                    ' and a rerun finds it.
                                    If DBarchDate > CDate("3/13/2014") Then
                                        sqlString = "INSERT INTO Personnel (capid, name, incidentDate, mission, duty, assistant) VALUES (" _
                                                                            & gtlCID & ", '" & fixTic(gtlName) & "', '" & MYSQLdate(currentDate) & "', '" & fixTic(mission) & "', '" & StringLimit(gtlDuty, 10) & "', FALSE" & ")"
                                    Else
                                        sqlString = "INSERT INTO Personnel (capid, name, incidentDate, mission, duty, assistant) VALUES (" _
                                                                           & gtlCID & ", '" & fixTic(gtlName) & "', '" & MYSQLdate(currentDate) & "', '" & fixTic(mission) & "', '" & StringLimit(gtlDuty, 5) & "', FALSE" & ")"
                                    End If
                                    SQLexecute(sqlString)
                                End If
                            End If
                        End If
                    End If
                    ' x advances after every slot, filled or empty, and the loop ends after slot 9
                    ' has been handled.
                    x += 1
                Loop Until x > 9
            End If
        End If
    End Sub

End Module
