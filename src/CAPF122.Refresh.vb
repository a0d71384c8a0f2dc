Partial Public Class CAPF122
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the per-wing summary and the search-area, route and lead text for the current
    ''' incident, then stores them. The wing names are gathered into column 0 of extra. For each
    ''' wing, columns 1 to 8 are filled and copied into XMLstring. When the selector shows the
    ''' form's own wing, the grid and route boxes and G1 are rebuilt and cmdText collects SET
    ''' pieces. Last, the CAPF122 row is inserted if needed and updated.
    ''' </summary>
    Sub refresh122()
        Dim ds, ds1 As DataSet
        Dim dr, dr1 As DataRow
        Dim dt, dt1, dte As Date
        Dim cmdText As String = ""
        Dim report As String
        Dim i As Integer
        Dim x, wingTicks As Integer
        Dim area As String
        Dim podCalc As Single
        Dim oldCol As String
        Dim wpt As Integer
        Dim test As Boolean = False
        ' XMLstring is rebuilt from nothing on each call, so values from an earlier refresh do not
        ' carry over into multiWing.
        XMLstring = ""
        ' A numeric ID means the form already has a saved row. Only the grid and route boxes are
        ' blanked here. This matters because B9rte is built by appending below, and would
        ' otherwise keep text from the previous run. A non-numeric ID hands the whole form to
        ' clear122.
        If IsNumeric(ID.Text) Then
            B1.Text = ""
            B2.Text = ""
            B3.Text = ""
            B4.Text = ""
            B5.Text = ""
            B6.Text = ""
            B7.Text = ""
            B8.Text = ""
            B9rte.Text = ""
            B901.Text = ""
            B901A.Text = ""
            B901B.Text = ""
            B902.Text = ""
            B902A.Text = ""
            B902B.Text = ""
            B903.Text = ""
            B903A.Text = ""
            B903B.Text = ""
            B904.Text = ""
            B904A.Text = ""
            B904B.Text = ""
            B905.Text = ""
            B905A.Text = ""
            B905B.Text = ""
            B906.Text = ""
            B906A.Text = ""
            B906B.Text = ""
            B907.Text = ""
            B907A.Text = ""
            B907B.Text = ""
            B908.Text = ""
            B908A.Text = ""
            B908B.Text = ""
            B909.Text = ""
            B909A.Text = ""
            B909B.Text = ""
            B910.Text = ""
            B910A.Text = ""
            B910B.Text = ""
            B911.Text = ""
            B911A.Text = ""
            B911B.Text = ""
            B912.Text = ""
            B912A.Text = ""
            B912B.Text = ""
            B913.Text = ""
            B913A.Text = ""
            B913B.Text = ""
            B914.Text = ""
            B914A.Text = ""
            B914B.Text = ""
            B915.Text = ""
            B915A.Text = ""
            B915B.Text = ""
        Else
            clear122()
        End If
        ''''''''''''''''''''''''''''''''''''
        '' Setup the list of wings
        ''''''''''''''''''''''''''''''''''''
        For i = 0 To 59
            ' Each row of extra is one wing. Column 0 holds the wing name and column 1 the launch
            ' time. Column 2 holds the ELT time, 3 the aircraft count and 4 the sortie count.
            ' Columns 5, 6 and 7 hold the area, enroute and total hobbs, and column 8 the
            ' personnel count, matching the keys written at the XMLsetValue calls further down.
            For x = 0 To 8
                extra(i, x) = ""
            Next
        Next i
        ' i is the number of wing rows filled so far, which is also the next free slot. The own
        ' wing is put in slot 0 unconditionally, so it heads the list and wingCnt is at least 0.
        i = 0
        If i = 0 Then
            extra(i, 0) = Trim(WingID)
            i = i + 1
        End If
        ' GROUP BY returns each wing name from this table once, but a name may still match one
        ' already held in extra. The inner loop therefore checks slots 0 through i before
        ' appending.
        ds = SQLquery("SELECT WMIRSwing FROM ICS211 WHERE incident='" & fixTic(incident) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' GROUP BY WMIRSwing ORDER BY WMIRSwing")
        If Not dataEOF(ds) Then
            For Each dr In ds.Tables(0).Rows
                If Not checkNull(dr("wmirsWing")) Then
                    test = False
                    ' This is a linear duplicate check over the rows filled so far. A match sets
                    ' test and leaves i unchanged, so each name occupies one slot.
                    For x = 0 To i
                        If dr("wmirswing") = extra(x, 0) Then
                            test = True
                            Exit For
                        End If
                    Next x
                    If Not test Then
                        extra(i, 0) = dr("WMIRSwing")
                        i = i + 1
                    End If
                End If
            Next
        End If
        ' The same merge is repeated for the second table. A wing listed in both tables, or equal
        ' to the own wing, ends up in extra once.
        ds = SQLquery("SELECT WMIRSwing FROM ICS218 WHERE incident='" & fixTic(incident) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' GROUP BY WMIRSwing ORDER BY WMIRSwing")
        If Not dataEOF(ds) Then
            For Each dr In ds.Tables(0).Rows
                If Not checkNull(dr("wmirsWing")) Then
                    test = False
                    For x = 0 To i
                        If dr("wmirswing") = extra(x, 0) Then
                            test = True
                            Exit For
                        End If
                    Next x
                    If Not test Then
                        extra(i, 0) = dr("WMIRSwing")
                        i = i + 1
                    End If
                End If
            Next
        End If
        ''''''''''''''''''''
        '' Build the wing display
        ''''''''''''''''''''
        WingSelector.Items.Clear()
        ' The selector is filled from the collected names, then the own wing is selected. It is
        ' cleared and rebuilt again later from XMLstring.
        For x = 0 To i - 1
            WingSelector.Items.Add(extra(x, 0))
        Next
        For x = 0 To WingSelector.Items.Count - 1
            If WingSelector.Items(x) = Trim(WingID) Then
                test = True
                WingSelector.SelectedIndex = x
                Exit For
            End If
        Next
        ' wingCnt is the index of the last filled row. All per-wing loops below run from 0 to
        ' wingCnt inclusive.
        wingCnt = i - 1
        For i = 0 To wingCnt
            '' Get the first entry in the sortie log for the wing
            dt = DateAdd(DateInterval.Month, 1, Incident_Date)
            dte = dt
            ' The query is ordered by departure, so Rows(0) is the earliest departure for this
            ' wing. It replaces dt only if it falls before the one-month marker.
            ds = SQLquery("SELECT departure FROM CAPF109 WHERE wing='" & fixTic(extra(i, 0)) & "' AND departure IS NOT NULL AND incident='" & fixTic(incident) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' ORDER BY departure")
            If Not dataEOF(ds) Then
                dr = ds.Tables(0).Rows(0)
                If dr("departure") < dt Then
                    dt = dr("departure")
                End If
            End If
            ' The aircraft count is the number of ICS218 rows for this wing with a nonzero
            ' aircraft flag, whose wmirsWing is empty or equals the wing. Zero rows leave it at 0,
            ' which is blanked further down.
            extra(i, 3) = 0
            ds = SQLquery("SELECT asset FROM ICS218 WHERE ((wmirsWing IS NULL) OR (wmirswing='" & fixTic(extra(i, 0)) & "')) AND aircraft<>0 AND incident='" & fixTic(incident) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' AND wing='" & fixTic(extra(i, 0)) & "'")
            If Not dataEOF(ds) Then
                extra(i, 3) = ds.Tables(0).Rows.Count
            End If
            ' The join can return the same CAPF104 sortie more than once when several ICS218 rows
            ' match its tail. Ordering by fid keeps those repeats adjacent, so the oldFID check
            ' counts each sortie once. The ICS218 side is limited to rows whose wing is the own
            ' WingID.
            ds = SQLquery("SELECT CAPF104.sortie,CAPF104.sortieNumber, CAPF104.atd, CAPF104.fid, CAPF104.hobbsTotal, " & _
                          "CAPF104.hobbsEnroute, CAPF104.hobbsInArea, ICS218.wing AS hostWing, ICS218.WMIRSwing " & _
                          "FROM CAPF104 INNER JOIN ICS218 ON CAPF104.tail = ICS218.asset " & _
                          "WHERE ((ICS218.wing='" & fixTic(Trim(WingID)) & "' AND ICS218.wmirsWing IS NULL) OR (ICS218.wing='" & fixTic(Trim(WingID)) & "' AND ICS218.wmirsWing='" & fixTic(extra(i, 0)) & "')) AND " & _
                          "(ICS218.incidentDate='" & MYSQLdate(Incident_Date) & "') AND CAPF104.incident='" & fixTic(stripIncident(incidentNumber.Text)) & "' " & _
                          "AND CAPF104.incidentDate='" & MYSQLdate(Incident_Date) & "' AND CAPF104.wing='" & fixTic(extra(i, 0)) & "' ORDER BY CAPF104.fid")
            Dim oldFID As String = 0
            ' These four columns are reset before summing, because the ELT column (2) and the
            ' launch column (1) are the only ones that depend on the blank reset at the top.
            extra(i, 7) = 0
            extra(i, 6) = 0
            extra(i, 5) = 0
            extra(i, 4) = 0
            If Not dataEOF(ds) Then
                For Each dr In ds.Tables(0).Rows
                    ' Only the first row of each fid run is processed. The sortie count, hobbs
                    ' sums and ELT lookup therefore see each sortie once, however many joined rows
                    ' it produced.
                    If dr("fid") <> oldFID Then
                        oldFID = dr("fid")
                        If Not checkNull(dr("atd")) Then
                            ' An actual departure time earlier than the earliest CAPF109 departure
                            ' becomes the wing's launch time.
                            If dr("atd") < dt Then dt = dr("atd")
                        End If
                        If Not (checkNull(dr("hobbstotal"))) Then
                            ' FormatNumber returns text rounded to one decimal, and the next
                            ' addition converts it back to a number. The running total is
                            ' therefore rounded after each sortie. For example, 0 + 1.26 gives
                            ' 1.3, then 1.3 + 2.04 gives 3.3.
                            extra(i, 7) = FormatNumber(CDbl(extra(i, 7) + dr("hobbstotal")), 1)
                        End If
                        If Not (checkNull(dr("hobbsenroute"))) Then
                            extra(i, 6) = FormatNumber(CDbl(extra(i, 6) + dr("hobbsenroute")), 1)
                        End If
                        If Not (checkNull(dr("hobbsInArea"))) Then
                            extra(i, 5) = FormatNumber(CDbl(extra(i, 5) + dr("hobbsInArea")), 1)
                        End If
                        ' This counts one sortie for each distinct fid, whether or not its hobbs
                        ' values are filled.
                        extra(i, 4) = extra(i, 4) + 1
                        ''''''''''''''''''''' look for elt hits, select only for incident time frame
                        ds1 = SQLquery("SELECT eventtime FROM sortieContacts WHERE sortieNumber='" & fixTic(dr("sortieNumber").ToString()) & "' AND eventType='elt heard' AND wing='" & fixTic(extra(i, 0)) & "' AND incident='" & fixTic(incident) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' ORDER BY eventTime")
                        If Not dataEOF(ds1) Then
                            For Each dr1 In ds1.Tables(0).Rows
                                If Not checkNull(dr1("eventTime")) Then
                                    dt1 = dr1("eventTime")
                                    If dt1 < dte Then
                                        dt1 = dt1.ToUniversalTime
                                        ' The time is converted to UTC and written as
                                        ' day/hour:minute. For example, the 5th at 14:30 UTC
                                        ' becomes 05/14:30.
                                        extra(i, 2) = Format(dt1, "dd/HH:mm")
                                    End If
                                End If
                            Next
                        End If
                    End If
                Next
            End If
            ' If no departure or atd beat the one-month marker, column 1 stays blank rather than
            ' showing the marker date.
            If dt < DateAdd(DateInterval.Month, 1, Incident_Date) Then
                dt1 = dt.ToUniversalTime
                extra(i, 1) = Format(dt1, "dd/HH:mm")
            End If
            extra(i, 8) = 0
            ' The personnel count uses ICS211 rows whose wing is the own WingID and whose
            ' wmirsWing is empty or equals this wing.
            ds = SQLquery("SELECT capid FROM ICS211 WHERE ((wmirsWing IS NULL) OR (wmirswing='" & fixTic(extra(i, 0)) & "')) AND wing='" & fixTic(Trim(WingID)) & "' AND incident='" & fixTic(incident) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "'")
            If Not dataEOF(ds) Then
                extra(i, 8) = ds.Tables(0).Rows.Count
            End If
            '' blank the random numeric values (allows the text builder final "if" statements to work)
            If extra(i, 3) = 0 Then extra(i, 3) = ""
            ' After this step a zero count or sum becomes an empty value. The XML entries for a
            ' wing with no activity are then blank instead of 0.
            If extra(i, 4) = 0 Then extra(i, 4) = ""
            If extra(i, 5) = 0 Then extra(i, 5) = ""
            If extra(i, 6) = 0 Then extra(i, 6) = ""
            If extra(i, 7) = 0 Then extra(i, 7) = ""
            If extra(i, 8) = 0 Then extra(i, 8) = ""
        Next i
        '' All wings "if" fields
        For i = 0 To wingCnt
            ' Each wing gets eight keyed values in XMLstring, one per extra column. The finished
            ' string is what gets stored in multiWing and scanned for wing names just below.
            XMLstring = XMLsetValue(XMLstring, extra(i, 0), "Launch", extra(i, 1))
            XMLstring = XMLsetValue(XMLstring, extra(i, 0), "ELT", extra(i, 2))
            XMLstring = XMLsetValue(XMLstring, extra(i, 0), "AC", extra(i, 3))
            XMLstring = XMLsetValue(XMLstring, extra(i, 0), "Sortie", extra(i, 4))
            XMLstring = XMLsetValue(XMLstring, extra(i, 0), "Area", extra(i, 5))
            XMLstring = XMLsetValue(XMLstring, extra(i, 0), "EnRoute", extra(i, 6))
            XMLstring = XMLsetValue(XMLstring, extra(i, 0), "Total", extra(i, 7))
            XMLstring = XMLsetValue(XMLstring, extra(i, 0), "Pers", extra(i, 8))
        Next
        ' The selector is rebuilt from the wing entries actually present in XMLstring. It does
        ' this by scanning for each "<wing>" tag and its matching "</wing>".
        WingSelector.Items.Clear()
        Dim startPos, endPos As Integer
        startPos = InStr(XMLstring, "<wing>")
        Do While startPos > 0
            endPos = InStr(startPos + 1, XMLstring, "</wing>")
            ' The 6 skips the length of "<wing>". For example, in "<wing>AB</wing>" startPos is 1
            ' and endPos is 9, so Mid takes 9 - 1 - 6 = 2 characters from position 7, giving "AB".
            area = Mid(XMLstring, startPos + 6, endPos - startPos - 6)
            WingSelector.Items.Add(area)
            startPos = InStr(startPos + 1, XMLstring, "<wing>")
        Loop
        ' The own wing is looked up by text, and its item is selected after the selection is first
        ' moved to item 0.
        For x = 0 To WingSelector.Items.Count - 1
            If WingSelector.Items(x) = Trim(WingID) Then
                WingSelector.SelectedIndex = 0
                WingSelector.SelectedIndex = x
                Exit For
            End If
        Next
        ''''''''''''''''''''''''''''''''''''
        '' START rteLeads report routine
        ''''''''''''''''''''''''''''''''''''
        '' initial setup
        dt = "1/1/1950"
        ' cmdText holds the comma-separated SET list for the UPDATE at the end. Every later piece
        ' is appended with a leading comma, so this first pair must stay first.
        cmdText = "report='" & fixTic(reportedBy.Text) & "'"
        cmdText = cmdText & ", `dateTimeZ`='" & fixTic(dateTimeZ.Text) & "'"
        ' The grid, route and lead text is rebuilt only while the selector shows the form's own
        ' wing. Otherwise cmdText carries just report, dateTimeZ and multiWing.
        If (WingSelector.Text = Trim(WingID)) Then
            report = "SELECT Grid.* FROM (CAPF104 INNER JOIN Taskings ON CAPF104.task = Taskings.shortDesc) INNER JOIN Grid ON Taskings.taskGrids = Grid.sortie " & _
                "WHERE (((CAPF104.incidentDate)='" & MYSQLdate(Incident_Date) & "')) ORDER BY chart, Grid, [section]"
            ' Grid rows come sorted by chart, Grid and sectionID, so all rows for one cell are
            ' consecutive. The loop detects a new cell by a change in the concatenated key held in
            ' oldCol.
            ds = SQLquery("SELECT * FROM Grid WHERE incident='" & fixTic(incident) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' ORDER BY chart, Grid, sectionID, incidentDate")
            If Not dataEOF(ds) Then
                oldCol = ""
                wingTicks = 0
                podCalc = 0
                For Each dr In ds.Tables(0).Rows
                    wpt = dr("fid")
                    ' When the key changes, the previous cell's combined value is written out
                    ' before oldCol switches to the new key. The oldCol <> "" test keeps the first
                    ' row from writing an empty cell.
                    If oldCol <> dr("chart") & dr("Grid") & dr("sectionID") Then
                        ''''''''''''''''''''''''''''''''''''''
                        '' new area found write old area
                        ''''''''''''''''''''''''''''''''''''''
                        If oldCol <> "" Then
                            ' Only cells with a combined pod above 0 take a slot. wingTicks counts
                            ' the slots used: 0 through 14 fill B901 to B915. Any further cells
                            ' are appended to B9rte as "key=value; ".
                            If podCalc > 0 Then
                                Select Case wingTicks
                                    Case 0
                                        ' The first six characters of the key go through cap2cell
                                        ' into the main box, and the seventh character goes into
                                        ' the A box. This split depends on the length of the chart
                                        ' and Grid parts.
                                        B901.Text = cap2cell(Mid(oldCol, 1, 6))
                                        B901A.Text = Mid(oldCol, 7, 1)
                                        ' Int truncates the combined value, so 75.9 is shown and
                                        ' saved as 75.
                                        B901B.Text = Int(podCalc)
                                        ' The saved column holds the full key, a comma and the
                                        ' truncated value, for example "key,75". Each slot index
                                        ' maps to its own column, b901 to b915.
                                        cmdText = cmdText & ", b901='" & fixTic(oldCol) & "," & B901B.Text & "'"
                                    Case 1
                                        B902.Text = cap2cell(Mid(oldCol, 1, 6))
                                        B902A.Text = Mid(oldCol, 7, 1)
                                        B902B.Text = Int(podCalc)
                                        cmdText = cmdText & ", b902='" & fixTic(oldCol) & "," & B902B.Text & "'"
                                    Case 2
                                        B903.Text = cap2cell(Mid(oldCol, 1, 6))
                                        B903A.Text = Mid(oldCol, 7, 1)
                                        B903B.Text = Int(podCalc)
                                        cmdText = cmdText & ", b903='" & fixTic(oldCol) & "," & B903B.Text & "'"
                                    Case 3
                                        B904.Text = cap2cell(Mid(oldCol, 1, 6))
                                        B904A.Text = Mid(oldCol, 7, 1)
                                        B904B.Text = Int(podCalc)
                                        cmdText = cmdText & ", b904='" & fixTic(oldCol) & "," & B904B.Text & "'"
                                    Case 4
                                        B905.Text = cap2cell(Mid(oldCol, 1, 6))
                                        B905A.Text = Mid(oldCol, 7, 1)
                                        B905B.Text = Int(podCalc)
                                        cmdText = cmdText & ", b905='" & fixTic(oldCol) & "," & B905B.Text & "'"
                                    Case 5
                                        B906.Text = cap2cell(Mid(oldCol, 1, 6))
                                        B906A.Text = Mid(oldCol, 7, 1)
                                        B906B.Text = Int(podCalc)
                                        cmdText = cmdText & ", b906='" & fixTic(oldCol) & "," & B906B.Text & "'"
                                    Case 6
                                        B907.Text = cap2cell(Mid(oldCol, 1, 6))
                                        B907A.Text = Mid(oldCol, 7, 1)
                                        B907B.Text = Int(podCalc)
                                        cmdText = cmdText & ", b907='" & fixTic(oldCol) & "," & B907B.Text & "'"
                                    Case 7
                                        B908.Text = cap2cell(Mid(oldCol, 1, 6))
                                        B908A.Text = Mid(oldCol, 7, 1)
                                        B908B.Text = Int(podCalc)
                                        cmdText = cmdText & ", b908='" & fixTic(oldCol) & "," & B908B.Text & "'"
                                    Case 8
                                        B909.Text = cap2cell(Mid(oldCol, 1, 6))
                                        B909A.Text = Mid(oldCol, 7, 1)
                                        B909B.Text = Int(podCalc)
                                        cmdText = cmdText & ", b909='" & fixTic(oldCol) & "," & B909B.Text & "'"
                                    Case 9
                                        B910.Text = cap2cell(Mid(oldCol, 1, 6))
                                        B910A.Text = Mid(oldCol, 7, 1)
                                        B910B.Text = Int(podCalc)
                                        cmdText = cmdText & ", b910='" & fixTic(oldCol) & "," & B910B.Text & "'"
                                    Case 10
                                        B911.Text = cap2cell(Mid(oldCol, 1, 6))
                                        B911A.Text = Mid(oldCol, 7, 1)
                                        B911B.Text = Int(podCalc)
                                        cmdText = cmdText & ", b911='" & fixTic(oldCol) & "," & B911B.Text & "'"
                                    Case 11
                                        B912.Text = cap2cell(Mid(oldCol, 1, 6))
                                        B912A.Text = Mid(oldCol, 7, 1)
                                        B912B.Text = Int(podCalc)
                                        cmdText = cmdText & ", b912='" & fixTic(oldCol) & "," & B912B.Text & "'"
                                    Case 12
                                        B913.Text = cap2cell(Mid(oldCol, 1, 6))
                                        B913A.Text = Mid(oldCol, 7, 1)
                                        B913B.Text = Int(podCalc)
                                        cmdText = cmdText & ", b913='" & fixTic(oldCol) & "," & B913B.Text & "'"
                                    Case 13
                                        B914.Text = cap2cell(Mid(oldCol, 1, 6))
                                        B914A.Text = Mid(oldCol, 7, 1)
                                        B914B.Text = Int(podCalc)
                                        cmdText = cmdText & ", b914='" & fixTic(oldCol) & "," & B914B.Text & "'"
                                    Case 14
                                        B915.Text = cap2cell(Mid(oldCol, 1, 6))
                                        B915A.Text = Mid(oldCol, 7, 1)
                                        B915B.Text = Int(podCalc)
                                        cmdText = cmdText & ", b915='" & fixTic(oldCol) & "," & B915B.Text & "'"
                                    Case Else
                                        B9rte.Text = B9rte.Text & oldCol & "=" & podCalc & "; "
                                End Select
                                wingTicks = wingTicks + 1
                            End If
                            ' podCalc is reset for the next cell whether or not the previous one
                            ' earned a slot.
                            podCalc = 0
                        End If
                        ''''''''''''''''''''''''''''''''''''''
                        '' foundnew area update variables with new area
                        ''''''''''''''''''''''''''''''''''''''
                        oldCol = dr("chart") & dr("Grid") & dr("sectionID")
                    End If
                    If Not checkNull(dr("pod")) Then
                        ' Each non-null pod is combined as an independent search: 100 - (100 -
                        ' total)(100 - pod)/100. For example, 50 then 40 gives 100 - 50 × 60/100 =
                        ' 70. A further 30 gives 100 - 30 × 70/100 = 79.
                        podCalc = 100 - (100 - podCalc) * (100 - dr("pod")) / 100
                    End If
                Next
                ''''''''''''''''''''''''''''
                '' Still need to write the hangover information
                ''''''''''''''''''''''''''''
                If podCalc > 0 Then
                    Select Case wingTicks
                        Case 0
                            B901.Text = cap2cell(Mid(oldCol, 1, 6))
                            B901A.Text = Mid(oldCol, 7, 1)
                            B901B.Text = Int(podCalc)
                            cmdText = cmdText & ", b901='" & fixTic(oldCol) & "," & B901B.Text & "'"
                        Case 1
                            B902.Text = cap2cell(Mid(oldCol, 1, 6))
                            B902A.Text = Mid(oldCol, 7, 1)
                            B902B.Text = Int(podCalc)
                            cmdText = cmdText & ", b902='" & fixTic(oldCol) & "," & B902B.Text & "'"
                        Case 2
                            B903.Text = cap2cell(Mid(oldCol, 1, 6))
                            B903A.Text = Mid(oldCol, 7, 1)
                            B903B.Text = Int(podCalc)
                            cmdText = cmdText & ", b903='" & fixTic(oldCol) & "," & B903B.Text & "'"
                        Case 3
                            B904.Text = cap2cell(Mid(oldCol, 1, 6))
                            B904A.Text = Mid(oldCol, 7, 1)
                            B904B.Text = Int(podCalc)
                            cmdText = cmdText & ", b904='" & fixTic(oldCol) & "," & B904B.Text & "'"
                        Case 4
                            B905.Text = cap2cell(Mid(oldCol, 1, 6))
                            B905A.Text = Mid(oldCol, 7, 1)
                            B905B.Text = Int(podCalc)
                            cmdText = cmdText & ", b905='" & fixTic(oldCol) & "," & B905B.Text & "'"
                        Case 5
                            B906.Text = cap2cell(Mid(oldCol, 1, 6))
                            B906A.Text = Mid(oldCol, 7, 1)
                            B906B.Text = Int(podCalc)
                            cmdText = cmdText & ", b906='" & fixTic(oldCol) & "," & B906B.Text & "'"
                        Case 6
                            B907.Text = cap2cell(Mid(oldCol, 1, 6))
                            B907A.Text = Mid(oldCol, 7, 1)
                            B907B.Text = Int(podCalc)
                            cmdText = cmdText & ", b907='" & fixTic(oldCol) & "," & B907B.Text & "'"
                        Case 7
                            B908.Text = cap2cell(Mid(oldCol, 1, 6))
                            B908A.Text = Mid(oldCol, 7, 1)
                            B908B.Text = Int(podCalc)
                            cmdText = cmdText & ", b908='" & fixTic(oldCol) & "," & B908B.Text & "'"
                        Case 8
                            B909.Text = cap2cell(Mid(oldCol, 1, 6))
                            B909A.Text = Mid(oldCol, 7, 1)
                            B909B.Text = Int(podCalc)
                            cmdText = cmdText & ", b909='" & fixTic(oldCol) & "," & B909B.Text & "'"
                        Case 9
                            B910.Text = cap2cell(Mid(oldCol, 1, 6))
                            B910A.Text = Mid(oldCol, 7, 1)
                            B910B.Text = Int(podCalc)
                            cmdText = cmdText & ", b910='" & fixTic(oldCol) & "," & B910B.Text & "'"
                        Case 10
                            B911.Text = cap2cell(Mid(oldCol, 1, 6))
                            B911A.Text = Mid(oldCol, 7, 1)
                            B911B.Text = Int(podCalc)
                            cmdText = cmdText & ", b911='" & fixTic(oldCol) & "," & B911B.Text & "'"
                        Case 11
                            B912.Text = cap2cell(Mid(oldCol, 1, 6))
                            B912A.Text = Mid(oldCol, 7, 1)
                            B912B.Text = Int(podCalc)
                            cmdText = cmdText & ", b912='" & fixTic(oldCol) & "," & B912B.Text & "'"
                        Case 12
                            B913.Text = cap2cell(Mid(oldCol, 1, 6))
                            B913A.Text = Mid(oldCol, 7, 1)
                            B913B.Text = Int(podCalc)
                            cmdText = cmdText & ", b913='" & fixTic(oldCol) & "," & B913B.Text & "'"
                        Case 13
                            B914.Text = cap2cell(Mid(oldCol, 1, 6))
                            B914A.Text = Mid(oldCol, 7, 1)
                            B914B.Text = Int(podCalc)
                            cmdText = cmdText & ", b914='" & fixTic(oldCol) & "," & B914B.Text & "'"
                        Case 14
                            B915.Text = cap2cell(Mid(oldCol, 1, 6))
                            B915A.Text = Mid(oldCol, 7, 1)
                            B915B.Text = Int(podCalc)
                            cmdText = cmdText & ", b915='" & fixTic(oldCol) & "," & B915B.Text & "'"
                        Case Else
                            B9rte.Text = B9rte.Text & oldCol & "=" & podCalc & "; "
                    End Select
                End If
            End If
            ' Each sortie of these four types contributes text to B9rte. If RouteAssets has a row
            ' for its task, the first row is turned into a corridor description. Otherwise the
            ' task name itself is appended.
            ds = SQLquery("SELECT task FROM CAPF104 WHERE (sortieType='Electronic' OR sortieType='route search' OR sortieType='Photographic' OR sortieType='damage assessment' )AND incident='" & fixTic(incident) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "'")
            If Not dataEOF(ds) Then
                For Each dr In ds.Tables(0).Rows
                    report = dr("task")
                    ds1 = SQLquery("SELECT width, seglat0, segLong0, segLat1, segLong1 FROM RouteAssets WHERE tasking='" & fixTic(report) & "' AND incident='" & fixTic(incident) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "'")
                    If Not dataEOF(ds1) Then
                        dr1 = ds1.Tables(0).Rows(0)
                        ' The half-width is width/2 to one decimal, so a width of 3 reads "1.5 nm
                        ' either side". The N and W letters are fixed text added after each
                        ' toDegrees result.
                        report = "Route " & FormatNumber(dr1("width") / 2, 1) &
                                   " nm either side from " & toDegrees(dr1("segLat0"), 1) & "N " &
                                   toDegrees(dr1("segLong0"), 1) & "W to " &
                                   toDegrees(dr1("segLat1"), 1) & "N " &
                                   toDegrees(dr1("segLong1"), 1) & "W; "
                        B9rte.Text = B9rte.Text & report
                    Else
                        B9rte.Text = B9rte.Text & report & "; "
                    End If
                Next
            End If
            ' b9rte is added to the SET list only when some grid overflow or route text was
            ' produced.
            If B9rte.Text <> "" Then
                cmdText = cmdText & ", b9rte='" & fixTic(B9rte.Text) & "'"
            End If

            '''''''''''''''''''''''''''''
            '' end of the rte/leads
            '''''''''''''''''''''''''''''
            '''''''''''''''''''''''''''''
            '' START of the G1 routine
            '''''''''''''''''''''''''''''
            Dim line As String
            ' Only closed leads that have a type are listed, in fid order, and each lead adds a
            ' block of lines ending in a blank line.
            ds = SQLquery("SELECT * FROM leads WHERE type IS NOT NULL AND incident='" & fixTic(incident) & " ' AND closed<>0 AND incidentDate='" & MYSQLdate(Incident_Date) & "' ORDER BY fid")
            If Not dataEOF(ds) Then
                line = ""
                For Each dr In ds.Tables(0).Rows
                    ' LCase lets "ELT", "Elt" and "elt" all take the ELT branch. Any type other
                    ' than elt or overdue gets the short form with just its resolution.
                    Select Case LCase(dr("type"))
                        Case Is = "elt"
                            line = line & "Lead " & dr("fid") & " - ELT" & Environment.NewLine
                            If Not checkNull(dr("intDate")) Then
                                ' The silenced time is shown in UTC as hours and minutes with a Z
                                ' suffix.
                                line = line & vbTab & "Silenced at " & Format(CDate(dr("intDate")).ToUniversalTime, "HH:mm") & " Z" & Environment.NewLine
                            End If
                            If Not checkNull(dr("resolution")) Then
                                line = line & vbTab & dr("resolution")
                            End If
                            If Not checkNull(dr("sightEvent")) Then
                                line = line & vbTab & "Reason: " & dr("sightEvent") & Environment.NewLine
                            End If
                            If Not checkNull(dr("sightLoc")) Then
                                line = line & vbTab & dr("sightLoc") & Environment.NewLine
                            End If
                            If Not checkNull(dr("reportedBy")) Then
                                line = line & vbTab & "Owner: " & dr("reportedBy") & Environment.NewLine
                            End If
                            If Not checkNull(dr("contactAddr")) Then
                                line = line & vbTab & "Address: " & dr("contactAddr") & Environment.NewLine
                            End If
                            If Not checkNull(dr("contactPhone")) Then
                                line = line & vbTab & "Phone: " & dr("contactPhone") & Environment.NewLine
                            End If
                            line = line & Environment.NewLine
                            ' The D boxes are set from each ELT lead in turn. With several ELT
                            ' leads, the values from the last one in fid order remain.
                            If Not checkNull(dr("intDate")) Then
                                D3D.Text = Format(CDate(dr("intDate")).ToUniversalTime, "HH:mm MM/dd/yy")
                            End If
                            If Not checkNull(dr("leadtime")) Then
                                D3.Text = Format(CDate(dr("leadtime")).ToUniversalTime, "HH:mm MM/dd/yy")
                            End If
                            If Not checkNull(dr("intName")) Then
                                D3B.Text = dr("intName")
                            End If
                            If Not checkNull(dr("sightLoc")) Then
                                D2.Text = dr("sightLoc")
                            End If
                            If Not checkNull(dr("latitude")) Then
                                ' Latitude and longitude get fixed N and W prefixes in front of
                                ' the toDegrees text.
                                D2N.Text = "N" & toDegrees(dr("latitude"), 1)
                            End If
                            If Not checkNull(dr("longitude")) Then
                                D2W.Text = "W" & toDegrees(dr("longitude"), 1)
                            End If
                        Case Is = "overdue"
                            line = line & "Lead " & dr("fid") & " - Overdue AC" & Environment.NewLine
                            If Not checkNull(dr("intDate")) Then
                                line = line & vbTab & "Located at " & Format(CDate(dr("intDate")).ToUniversalTime, "HH:mm") & " Z" & Environment.NewLine
                            End If
                            If Not checkNull(dr("resolution")) Then
                                line = line & vbTab & dr("resolution")
                            End If
                            If Not checkNull(dr("sightLoc")) Then
                                line = line & vbTab & dr("sightLoc") & Environment.NewLine
                            End If
                            line = line & Environment.NewLine
                        Case Else
                            line = line & "Lead " & dr("fid") & " - " & dr("type") & Environment.NewLine
                            If Not checkNull(dr("resolution")) Then
                                line = line & vbTab & dr("resolution") & Environment.NewLine
                            End If
                            line = line & Environment.NewLine
                    End Select
                Next
                ' Leads already listed, as an earlier refresh left them, are not added again.
                If InStr(G1.Text, line) = 0 Then G1.Text = G1.Text & line
            End If
            ' G1 is saved whenever it holds text, including text kept from an earlier refresh when
            ' the new block was already present.
            If G1.Text <> "" Then
                cmdText = cmdText & ", g1='" & fixTic(G1.Text) & "'"
            End If
        End If
        ' The database is written only when the form's title is exactly this text.
        If Me.Text = "CAPF 122 Mission Report" Then
            If Not IsNumeric(ID.Text) Then
                ' With no saved row yet, the current local file time is stored in report as a
                ' marker. The UTC file time, as text, is used as fid. The row is then read back by
                ' that marker so ID.Text holds the new fid before the UPDATE below.
                report = Now.ToFileTime
                SQLexecute("INSERT INTO CAPF122 (fid, mission, `missiondate`, report, wing) VALUES ('" & Now.ToFileTimeUtc.ToString & "', '" & fixTic(incident) & "', '" & Incident_Date & "', '" & report & "', '" & fixTic(Trim(WingID)) & "')")
                ds = SQLquery("SELECT fid FROM CAPF122 WHERE report='" & report & "'")
                dr = ds.Tables(0).Rows(0)
                ID.Text = dr("fid")
            End If
            ' The whole multi-wing XMLstring is stored after passing through fixTic and then
            ' fixXML.
            cmdText = cmdText & ", multiWing='" & fixXML(fixTic(XMLstring)) & "'"
            ' A single UPDATE writes every piece gathered in cmdText to the row whose fid matches
            ' ID.Text.
            SQLexecute("UPDATE CAPF122 SET " & cmdText & " WHERE fid='" & fixTic(ID.Text) & "'")
        End If
    End Sub
End Class
