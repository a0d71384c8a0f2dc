' Fills ICS 207 and ICS 214 PDF forms from incident database rows, and also offers a perpendicular
' lat/long offset, a repair of blank ICS207 names and a member-name lookup that appends a CAPID.
' Both form printers follow one path: query rows with SQLquery, map each value to a form field
' name in a Hashtable, then pass the table and a template PDF from the startup folder to
' FillinForm.Main1. Main1 writes the filled form into the folder from BuildTargetPDFfolder.
' Besides their parameters, they read shared module state such as user_name, Incident_Date and the
' mission name. The ICS 214 printer writes one PDF per page, merges them with BuildMultiPagePDF
' and then deletes the page files.
Imports System.IO
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports System.text

Partial Module SystemCommon1
    'Mission Background

    Function PrintICS207(ByVal facility As String, ByVal MsnDate As Date, ByVal msnNumber As String, Optional ByVal dateEnding As Date = #12:00:00 AM#, Optional ByVal hidePrint As Boolean = False) As String
        '******************************************************
        'Name: printICS207
        'Purpose:  Populate the ICS207 Form
        'Inputs: Mission fields
        'Outputs: Path of the filled form.  Print Form
        'Dependencies: SQLQuery.
        '******************************************************
        Dim ds As DataSet
        Dim dr As DataRow
        Dim outputText As String
        Dim workTable As New Hashtable
        Dim f As FillinForm
        f = New FillinForm
        ' Any earlier ICS207.pdf in the mission folder is deleted first so the fill writes a fresh
        ' file; the same path is the function's return value.
        outputText = BuildTargetPDFfolder(MsnDate)
        outputText += "\ICS207.pdf"
        If File.Exists(outputText) Then File.Delete(outputText)
        workTable.Add("4 Prepared by Name", user_name)
        ' Finds the row where the current user is leader, keyed on the global Incident_Date rather
        ' than MsnDate; its section fills the position title, and the title is skipped when no row
        ' matches.
        ds = SQLquery("Select mySection FROM ICS203 WHERE facility='" & fixTic(facility) & "' AND leader='" & fixTic(user_name) & "' AND incident='" & fixTic(myMissionName) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' AND unitType='ICS203'")
        If Not dataEOF(ds) Then
            workTable.Add("PositionTitle", ds.Tables(0).Rows(0)(0))
        End If
        Dim d1 = Incident_Date
        ' The operational period runs opPeriodHours from Incident_Date; e.g. 08:00 with 12 hours
        ' gives 08:00 to 20:00 on the same date.
        Dim d2 = DateAdd(DateInterval.Hour, opPeriodHours, Incident_Date)
        workTable.Add("1 Incident Name", incident_Number) 'Mission number
        workTable.Add("DateFrom", Format(d1, "MM/dd/yyyy"))
        workTable.Add("TimeFrom", Format(d1, "HH:mm"))
        workTable.Add("DateTo", Format(d2, "MM/dd/yyyy"))
        workTable.Add("TimeTo", Format(d2, "HH:mm"))

        Dim OrgheaderStr = ""

        ' These two start with a heading line and each aobd or gbd row appends its leader after
        ' it; both fields are written whenever any ICS203 row exists, even with no such leader.
        Dim AOBDstrings As String = "Air Operations Branch Dir." & vbCrLf
        Dim GBDstrings As String = "Ground Branch Dir." & vbCrLf & vbCrLf

        Dim ICstring = ""
        Dim ICDstring = ""
        Dim SB2Dstring = ""
        Dim SB3DirString = ""
        Dim odB2Dstring = ""
        Dim odb3DirString = ""
        Dim tsRangeString = ""
        Dim tsBranchString = ""
        ' Every section leader for the mission date; each row's lowercased mysection picks either
        ' a form field or a local string that is combined after the loop.
        ds = SQLquery("SELECT leader, mysection, branch FROM ICS203 WHERE facility='" & fixTic(facility) & "' AND incident='" & fixTic(myMissionName) & "' AND incidentDate='" & MYSQLdate(MsnDate) & "' AND unitType='ICS203'")
        If Not dataEOF(ds) Then

            For Each dr In ds.Tables(0).Rows
                Select Case LCase(dr.Item("mysection"))
                    Case "sb1"
                        Dim x As String = dr.Item("leader")

                    Case "sb2"
                        SB2Dstring = dr.Item("leader")
                    Case "sb3"
                        SB3DirString = dr.Item("leader") 'Service branch
                    Case "ic"
                        ICstring = dr.Item("leader")

                    Case "icd"
                        ICDstring = dr.Item("leader")
                    Case "sb1"
                        SB2Dstring = dr.Item("leader")
                    Case "osc"
                        ' Hashtable.Add throws on a repeated key, so most sections expect one row
                        ' at most; only the Safety Officer add is wrapped to ignore a repeat.
                        workTable.Add("Operations Section ChiefRow1", dr.Item("leader"))

                    Case "stgm"
                        workTable.Add("Staging Aarea Manager", dr.Item("leader"))

                    Case "aobd"
                        AOBDstrings &= dr.Item("leader")

                    Case "gbd"
                        GBDstrings &= dr.Item("leader")

                    Case "odb2"
                        odB2Dstring = dr.Item("leader")
                    Case "odb3"
                        odb3DirString = dr.Item("leader")
                    Case "lo"
                        workTable.Add("Liaison Officer", dr.Item("leader"))

                    Case "so"
                        Try
                            workTable.Add("Safety Officer", dr.Item("leader"))
                        Catch ex As Exception
                            'Do nothing

                        End Try
                    Case "pio"
                        workTable.Add("Public Information Officer", dr.Item("leader"))

                    Case "psc"
                        workTable.Add("Planning Section Chief", dr.Item("leader"))

                    Case "ru"
                        workTable.Add("Resources Unit Ldr", dr.Item("leader"))

                    Case "su"
                        workTable.Add("Situation Unit Ldr", dr.Item("leader"))

                    Case "du"
                        workTable.Add("Documentation Unit Ldr", dr.Item("leader"))

                    Case "dmu"
                        workTable.Add("Demobilization Unit Ldr", dr.Item("leader"))

                    Case "ts2"
                        ' The ts2 leader and its branch value are kept together and written into
                        ' one combined box after the loop.
                        tsRangeString = dr.Item("leader")
                        tsBranchString = dr.Item("branch").ToString

                    Case "lsc"
                        workTable.Add("Logistics Section Chief", dr.Item("leader"))

                    Case "sb1dir"
                        workTable.Add("Support Branch Dir", dr.Item("leader"))
                    Case "sb1su"
                        workTable.Add("Supply Unit Ldr", dr.Item("leader"))

                    Case "sb1fu"
                        workTable.Add("Facilities Unit Ldr", dr.Item("leader"))

                    Case "sb1gu"
                        workTable.Add("Ground Spt Unit Ldr", dr.Item("leader"))

                    Case "sb2dir"
                        workTable.Add("Service Branch Dir", dr.Item("leader"))

                    Case "sb2com"
                        ' Both sb2com and cul write this field through the indexer, so whichever
                        ' row comes last replaces the earlier value instead of throwing.
                        workTable("Comms Unit Ldr") = dr.Item("leader")

                    Case "cul"
                        workTable("Comms Unit Ldr") = dr.Item("leader")

                    Case "sb2mu"
                        workTable.Add("Medical Unit Ldr", dr.Item("leader"))

                    Case "sb2fu"
                        workTable.Add("Food Unit Ldr", dr.Item("leader"))

                    Case "fasc"
                        workTable.Add("FinanceAdmin Section Chief", dr.Item("leader"))

                    Case "tu"
                        workTable.Add("Time Unit Ldr", dr.Item("leader"))

                    Case "pu"
                        workTable.Add("Procurement Unit Ldr", dr.Item("leader"))

                    Case "ccu"
                        workTable.Add("CompClaims Unit Ldr", dr.Item("leader"))
                    Case "cu"
                        workTable.Add("Cost Unit Ldr", dr.Item("leader"))

                End Select
            Next
            workTable.Add("undefined", AOBDstrings)
            If ICstring <> "" Or ICDstring <> "" Then
                workTable.Add("Incident Commanders", ICstring & vbCrLf & ICDstring)
            End If
            workTable.Add("undefined_2", GBDstrings)
            ' Paired roles share one text box, joined by blank lines; a pair is added only when at
            ' least one of its names is present, so an empty box keeps the template's blank.
            If SB2Dstring <> "" Or odB2Dstring <> "" Then
                workTable.Add("undefined_3", SB2Dstring & vbCrLf & vbCrLf & odB2Dstring)
            End If
            If SB3DirString <> "" Or odb3DirString <> "" Then
                workTable.Add("undefined_4", SB3DirString & vbCrLf & vbCrLf & odb3DirString)
            End If
            If tsBranchString <> "" Or tsRangeString <> "" Then
                workTable.Add("undefined_5", tsBranchString & vbCrLf & vbCrLf & tsRangeString)
            End If
        End If
        If OrgheaderStr <> "" Then workTable.Add("Title", OrgheaderStr)

        ' FillinForm writes the filled copy of the template from the application folder to
        ' outputText.
        f.Main1(workTable, Application.StartupPath & "\ICS207_template.pdf", outputText)

        workTable.Clear()
        ' Process.Start opens the PDF with its associated viewer unless the caller asked to stay
        ' hidden.
        If hidePrint = False Then Process.Start(outputText)
        Return outputText

    End Function
    ''' <summary>
    ''' Returns one coordinate of a point moved at right angles away from the segment between (Y0,
    ''' X0) and (y1, X1), starting from the first point or, with UseEnd, the second. The segment
    ''' becomes nautical-mile components (60 per degree, longitude scaled by the cosine of the mid
    ''' latitude), scaled by D1/D0 and turned a quarter turn: the east-west part becomes the
    ''' latitude shift and the negated north-south part the longitude shift. Call once with LongFlag
    ''' False and once True for a full point.
    ''' </summary>
    Function OffsetLatLong(ByVal LongFlag As Boolean, ByVal Y0 As Double, ByVal X0 As Double, ByVal y1 As Double, ByVal X1 As Double, ByVal D0 As Double, ByVal D1 As Double, ByVal UseEnd As Boolean) As Double
        '******************************************************
        'Name: OffsetLatLong
        'Purpose:  compute a new lat long offset by a given distance along a path defined by two lat longs
        'Inputs: two lat longs, the path length and the offset distance
        'Outputs: the offset latitude or longitude
        'Dependencies: none
        '******************************************************

        Dim Dy, dx, px, py As Double
        ' Find the change in latitude and longitude
        Dy = Y0 - y1
        dx = X0 - X1
        ' Get the midpoint
        Dim coscoeff = Math.Cos((Y0 - (Dy / 2)) * pi / 180)
        px = dx * coscoeff * 60
        py = Dy * 60
        Dim segCx, segCy As Double
        ' break it down
        segCx = px * D1 / D0
        ' D0 must be nonzero, since Double division by zero yields Infinity or NaN rather than an
        ' exception. Example: Y0=1, y1=0, X0=X1=0, D0=60, D1=6 gives px=0, py=60, segCx=0,
        ' segCy=6.
        segCy = py * D1 / D0
        ' compute the new lat/long
        If LongFlag = False Then
            If UseEnd = False Then
                OffsetLatLong = Y0 + segCx / 60
            Else
                OffsetLatLong = y1 + segCx / 60
            End If
        Else ' it is the longitude coordinate being offset
            If UseEnd = False Then
                ' Continuing the example, the longitude is 0 - 6/(60*cos 0.5°), about -0.1, which
                ' is 6 nautical miles west of the north-south segment, while the latitude stays at
                ' 1.
                OffsetLatLong = X0 - segCy / (60 * coscoeff)
            Else
                OffsetLatLong = X1 - segCy / (60 * coscoeff)
            End If
        End If
    End Function
    ''' <summary>
    ''' Gives ICS207 rows whose name is NULL or a single space the name from the first ICS211 row
    ''' with the same capid; rows without such a match are left unchanged. One lookup and one update
    ''' run for each blank row.
    ''' </summary>
    Sub fix207()
        Dim ds, ds1 As DataSet
        Dim dr, dr1 As DataRow
        ds = SQLquery("SELECT capid, fid FROM ICS207 WHERE name IS NULL OR name=' '")
        If Not dataEOF(ds) Then
            For Each dr In ds.Tables(0).Rows
                ds1 = SQLquery("SELECT name FROM ICS211 WHERE capid='" & fixTic(dr.Item("capid").ToString) & "'")
                If Not dataEOF(ds1) Then
                    dr1 = ds1.Tables(0).Rows(0)
                    SQLexecute("UPDATE ICS207 SET name='" & fixTic(dr1.Item("name")) & "' WHERE fid='" & fixTic(dr.Item("fid").ToString) & "'")
                End If
            Next
        End If
    End Sub

    Function NameWithCAPID(ByVal rawText As String) As String
        '******************************************************
        'Name: NameWithCAPID
        'Purpose:  return a name with CAPID when given a Lastname, Firstname
        'Inputs: rawText
        'Outputs: NameWithCAPID
        'Dependencies:  None
        '******************************************************
        Dim p, p1 As Integer
        Dim ds As DataSet
        Dim dr As DataRow
        Dim rawLast As String = ""
        Dim rawFirst As String = ""
        NameWithCAPID = ""
        ' Text that already holds " (" is taken as already carrying a CAPID and comes back
        ' unchanged.
        p = InStr(rawText, " (")
        If p > 0 Then
            NameWithCAPID = rawText
            Exit Function
        End If
        rawText = Trim(rawText)
        ' Without ", " the text is not in Last, First form, and the function returns an empty
        ' string.
        p = InStr(rawText, ", ")
        If p > 0 Then
            rawLast = Mid(rawText, 1, p - 1)
            ' The first name runs from after the comma-space to the next space, or to the end when
            ' there is none; Mid clips a length that runs past the end.
            p1 = InStr(p + 2, rawText, " ")
            If p1 > 0 Then
                rawFirst = Mid(rawText, p + 2, (p1 - (p + 2)))
            Else
                rawFirst = Mid(rawText, p + 2, Len(rawText) - 1)
            End If
            ' Lookup the knowns to get the CAPID
            ds = SQLquery("SELECT nameLast, nameFirst, nameMiddle, nameSuffix, capid FROM natMember WHERE nameLast='" & fixTic(rawLast) & "' AND (nameFirst like '" & fixTic(rawFirst) & "%' OR nameFirst='" & fixTic(rawFirst) & "')")
            If Not dataEOF(ds) Then
                For Each dr In ds.Tables(0).Rows
                    ' Trim drops the spaces left by an empty middle name and suffix. Example:
                    ' input "Doe, Jane Q" gives rawLast "Doe" and rawFirst "Jane"; a row
                    ' Doe/Jane/Q/empty rebuilds to "Doe, Jane Q", matches, and returns that text
                    ' followed by the capid in parentheses.
                    Dim nwc As String = Trim(dr.Item("nameLast") & ", " & dr.Item("namefirst").ToString & " " & dr.Item("nameMiddle").ToString & " " & dr.Item("namesuffix").ToString)
                    If nwc = rawText Then
                        NameWithCAPID = nwc & " (" & dr("capid") & ")"
                        Exit Function

                    End If
                Next
            End If
        End If
    End Function

    ''' <summary>
    ''' Prints an incident's mission log as ICS 214 pages, newest entries first, optionally limited
    ''' to one section and one facility. Nothing happens when FileName is empty, and any failure in
    ''' the body ends in a message box rather than reaching the caller.
    ''' </summary>
    Sub PrintICS214(ByVal FileName As String, ByVal LogIncident As String, Optional ByVal ICSsections As String = "", Optional ByVal Facilities As String = "", Optional ByVal periodStart As String = "", Optional ByVal periodEnd As String = "", Optional ByVal ShowPrint As Boolean = True)
        Dim i As Integer
        Dim ISCfilter As String
        Dim facilityFilter As String
        Dim dateStart As String
        Dim dateEnd As String
        Dim missionFolder As String
        Dim postEntry As DataGridView
        Dim periodFilter As String
        Dim ds As DataSet
        Dim dr As DataRow
        Dim lastGridRow As Integer
        Dim workTable As Hashtable
        Dim boxEntry As String
        Dim i214Pages, printPage As Integer
        Dim sectionOfPage As Integer
        Dim fNameStr As String
        Dim pNameArray() As String
        Dim f As FillinForm

        If FileName <> "" Then

            Try
                ISCfilter = ""
                ' Each filter ends in a space so the pieces can be joined straight into the WHERE
                ' clause.
                If ICSsections <> "" Then ISCfilter = "AND section='" & fixTic(ICSsections) & "' "
                facilityFilter = ""
                If Facilities <> "" Then facilityFilter = "AND myid='" & fixTic(Facilities) & "' "
                'group slector
                periodFilter = ""
                ' period selector
                dateStart = ""
                dateEnd = ""

                missionFolder = ""

                ' periodFilter is empty here, so the output folder is always the one for the
                ' global Incident_Date.
                periodFilter = ""
                If periodFilter = "" Then
                    missionFolder = Format(Incident_Date, "MM/dd/yyyy")
                Else
                    missionFolder = periodFilter
                End If
                ' An unbound two-column grid holds the entries: column 0 the submitter, time, unit
                ' and facility text, and column 1 the event text.
                postEntry = New DataGridView
                postEntry.ColumnCount = 2
                ds = SQLquery("SELECT * FROM MissionLog WHERE incident='" & stripIncident(fixTic(LogIncident)) & "' " & ISCfilter & facilityFilter & periodFilter & " ORDER BY " & dateStart & " eventTime DESC")
                lastGridRow = 0

                workTable = New Hashtable
                If Not dataEOF(ds) Then

                    For Each dr In ds.Tables(0).Rows
                        ' vbCr separates the lines inside a single date/time box.
                        boxEntry = "Submitted By:" & vbCr & dr("contact").ToString & " on" & vbCr & Format(CDate(dr.Item("eventTime")), "HH:mm:ss MM/dd/yyyy") & vbCr & "Unit: " & dr.Item("mysection") & vbCr & " Facility: " & dr.Item("myid")
                        postEntry.Rows.Add()
                        postEntry.Item(0, lastGridRow).Value = boxEntry
                        postEntry.Item(1, lastGridRow).Value = dr.Item("event")
                        lastGridRow += 1
                    Next

                End If
                'calculate number of form pages
                lastGridRow = lastGridRow - 6
                i214Pages = 1
                Do Until lastGridRow <= 0
                    i214Pages += 1
                    lastGridRow = lastGridRow - 9
                Loop
                printPage = 1
                'Do the header page (if needed)
                For i = 1 To 6
                    ' Rows.Count includes the grid's trailing new-row placeholder
                    ' (AllowUserToAddRows defaults to True), so Rows.Count - 1 is the number of
                    ' log entries; with fewer than 6, the remaining boxes stay blank.
                    If i <= postEntry.Rows.Count - 1 Then
                        workTable.Add("DateTimeRow" & i, postEntry.Item(0, i - 1).Value)
                        workTable.Add("Notable ActivitiesRow" & i, postEntry.Item(1, i - 1).Value)
                    End If
                Next i

                workTable.Add("1 Incident Name", expandIncident(LogIncident))
                workTable.Add("ICS 214 Page 1", printPage)
                workTable.Add("PreparedByName", user_name)
                workTable.Add("DatePrepared", Now.ToUniversalTime.ToLongDateString)
                workTable.Add("3 Name", ICSsections)
                ' Each page goes to its own file, named with printPage + 1, and its path is kept
                ' in pNameArray for merging.
                fNameStr = BuildTargetPDFfolder(missionFolder) & "\DOS ICS214 " & stripIncident(LogIncident) & "Page " & (printPage + 1) & ".pdf"
                f = New FillinForm
                f.Main1(workTable, Application.StartupPath() & "\form214-1.pdf", fNameStr)

                ' ReDim Preserve to printPage keeps one slot past the last filled one, so the
                ' array always ends with an empty slot.
                ReDim Preserve pNameArray(printPage)
                pNameArray(printPage - 1) = fNameStr
                printPage = printPage + 1
                ' Clearing the table lets the next page add the same field names without Add
                ' throwing on duplicates.
                workTable.Clear()
                For i = 2 To i214Pages
                    ' A continuation page starts at row 6 for page 2, row 15 for page 3, and so
                    ' on, nine rows apart.
                    lastGridRow = 6 + ((printPage - 2) * 9)
                    sectionOfPage = 1
                    ' Stops at the end of the log or after nine rows; e.g. with 20 entries, page 3
                    ' takes rows 15 through 19 and leaves four boxes empty.
                    Do Until lastGridRow >= postEntry.Rows.Count - 1 Or lastGridRow >= 6 + ((printPage - 1) * 9)
                        workTable.Add("DateTimeRow" & sectionOfPage, postEntry.Item(0, lastGridRow).Value)
                        workTable.Add("Notable ActivitiesRow" & sectionOfPage, postEntry.Item(1, lastGridRow).Value)
                        sectionOfPage += 1
                        lastGridRow += 1
                    Loop
                    workTable.Add("1 Incident Name", expandIncident(LogIncident))
                    workTable.Add("ICS 214 Page", printPage)
                    workTable.Add("PreparedByName", user_name)
                    workTable.Add("DatePrepared", Now.ToUniversalTime.ToLongDateString)
                    workTable.Add("3 Name", ICSsections)
                    fNameStr = BuildTargetPDFfolder(missionFolder) & "\ICS214 " & stripIncident(LogIncident) & "Page " & (printPage + 1) & ".pdf"

                    ' Continuation pages use the second template and reuse the FillinForm created
                    ' for the first page.
                    f.Main1(workTable, Application.StartupPath() & "\form214-2.pdf", fNameStr)
                    ReDim Preserve pNameArray(printPage)
                    pNameArray(printPage - 1) = fNameStr
                    printPage = printPage + 1
                    workTable.Clear()
                Next i
                ' Any earlier merged ICS214.pdf is removed first, and a failed delete is ignored.
                fNameStr = BuildTargetPDFfolder(missionFolder) & "\ICS214.pdf"
                Try
                    File.Delete(fNameStr)
                Catch ex As Exception
                    'do nothing

                End Try
                BuildMultiPagePDF(pNameArray, fNameStr)
                'Cleanup time.
                'cleanup the intermediary files
                For i = 0 To pNameArray.GetUpperBound(0)
                    Try
                        File.Delete(pNameArray(i))
                    Catch ex As Exception
                        'Do nothing
                    End Try
                Next i
                If ShowPrint = True Then Process.Start(fNameStr)
            Catch ex As Exception
                MsgBox("The ICS214 cannot be printed at this time.")

            End Try
        End If
    End Sub

End Module
