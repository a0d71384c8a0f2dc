' Builds a paged probability-of-detection report from the mission's Grid rows and publishes a KML
' box for each searched section. It also opens the situation objects dialog and records a manually
' entered aircraft position. The POD handler walks rows sorted by chart, grid and section. It
' keeps a running product of miss chances for the current section and fills a Hashtable of form
' fields, which FillinForm.Main1 stamps onto GridSummary.pdf every 24 rows and once more at the
' end. KML files go to DropBoxPath, which Button4_Click sets from the Cloud setting plus the
' mission name. The position handler logs the fix to LocalCommLog, then updates or inserts the
' aircraft's SituationObjects row before calling syncTootlBox.
Imports NewToolbox.SystemCommon1
Imports System.IO
Imports System.IO.File
Imports System.Drawing.Graphics
Imports NewToolbox.GoogleMod

Partial Public Class SituationUnitManager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Produces the POD summary PDFs and, for the last row of each chart/grid/section run, a KML
    ''' box coloured by cumulative POD. The rows must arrive grouped by that key, because the
    ''' cumulative value is only correct for an unbroken run of the same section.
    ''' </summary>
    Private Sub ShowPODGridsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowPODGridsToolStripMenuItem.Click

        Dim Mission As String = myMissionName
        Dim gridRow As DataRow
        Dim g As String = ""
        Dim g2 As String = ""
        Dim s1 As String = ""
        Dim PODup As Double = 0
        ' Number of POD entries held in p for the current section; reset whenever chart, grid or
        ' section changes.
        Dim pCnt As Integer = 0
        Dim x As Integer
        ' Miss probabilities (1 - POD/100) of each row in the current section, indexed by pCnt;
        ' their product gives the combined miss chance.
        Dim p(20) As Double
        Dim RouteStatusVal As String
        Dim Rchart As String = ""
        Dim Rgrid As String = ""
        Dim Rsection As String = ""
        ' Cumulative POD text printed on a row. It stays empty except on the last row of a section
        ' run, so the total appears once per section.
        Dim kgrid As String = ""
        ' Rows already placed on the current PDF page, from 1 to 24; it also forms the field-name
        ' suffix such as "CHARTRow3".
        Dim pageCnt As Integer = 0
        Dim pageReportNumber As Integer = 1
        ' Form field name to value map for the page being built; cleared and re-seeded with
        ' Mission and Page each time a page is flushed.
        Dim h As New Hashtable

        Dim formFiller As New FillinForm

        ' Index of the current row in dsGrid.Tables(0). It is incremented for every row, including
        ' rows skipped for null columns, so it can be used to look ahead at the next row.
        Dim pdfPage As Integer = 0

        Dim newPODheader As Boolean = False

        Dim os As String


        Dim PDFlist(1) As String
        Dim PDFfiles As Integer = 0


        ' Every page carries the expanded mission name and its page number as header fields.
        h.Add("Mission", expandIncident(Mission))
        h.Add("Page", pageReportNumber)
        pageCnt = 0

        ' The ORDER BY is what makes the run logic work: all entries for one chart, grid and
        ' section sit together, oldest first, so change detection against g, g2 and s1 finds each
        ' section's boundaries.
        Dim dsGrid As DataSet = SQLquery("SELECT chart, grid, sectionID AS S1, POD, incidentDate FROM Grid WHERE incident='" & SqlText(Mission) & "' ORDER BY chart, grid, sectionID, incidentDate")

        ' With no Grid rows the handler returns without writing any PDF.
        If dataEOF(dsGrid) Then
            Exit Sub
        End If

        Dim tmp As String
        For Each gridRow In dsGrid.Tables(0).Rows
            REM ### Step through all the grid entries. ###
            '********************************************************************************

            REM ###   Only consider grid that have a POD recorded  ###
            If Not checkNull(gridRow("pod")) And Not checkNull(gridRow("s1")) And Not checkNull(gridRow("grid")) And Not checkNull(gridRow("chart")) Then
                If gridRow("pod") > 0 Or True Then
                    '###   Determine if PODS for same target and section   ###
                    '********************************************************************************
                    If gridRow("chart") <> g Then
                        REM ### First grid processed or first grid in new chart ###
                        PODup = 0
                        pCnt = 0
                        ' g, g2 and s1 hold the key of the run being accumulated, while Rchart,
                        ' Rgrid and Rsection hold what is printed on the current row.
                        g = gridRow("chart")
                        g2 = gridRow("grid")
                        s1 = gridRow("s1")

                        Rchart = gridRow("chart")
                        Rgrid = gridRow("grid")
                        Rsection = gridRow("s1")

                    ElseIf Int(gridRow("grid")) <> Int(g2) Then
                        REM ### New grid row to process ###
                        PODup = 0
                        pCnt = 0
                        g2 = gridRow("grid")
                        s1 = gridRow("s1")

                        Rchart = gridRow("chart")
                        Rgrid = gridRow("grid")
                        Rsection = gridRow("s1")

                    Else
                        REM ###   New pod record for grid  ###
                        Rsection = gridRow("s1")
                        REM ### Same grid.  New POD record for grid ###

                        If gridRow("s1") <> s1 Then
                            REM ### New POD record for another section in grid ###
                            PODup = 0
                            ' Same grid but a different section starts a fresh product, because
                            ' each section's cumulative POD is independent.
                            pCnt = 0
                            s1 = gridRow("s1")
                            Rsection = gridRow("s1")

                            PODup = 0
                        Else
                            ' Same chart, grid and section: the product keeps growing and only the
                            ' printed section is refreshed.
                            Rsection = gridRow("s1")
                        End If
                        REM ### Continue with running totals ################
                    End If

                    ' A page holds 24 rows. When a 25th would be added, the filled page is written
                    ' out first and a new one begins with the next page number.
                    If pageCnt > 23 Then
                        '********************************************************************************
                        '  Build PDF on last page of grids and grind on a new one
                        '********************************************************************************

                        tmp = BuildTargetPDFfolder(Incident_Date)
                        ' The file is named after the page being closed, e.g. "POD_Page 2.pdf"
                        ' when pageReportNumber is 2; the -1 +1 cancels out.
                        tmp = tmp & "\POD_Page " & pageReportNumber - 1 + 1 & ".pdf"
                        formFiller.Main1(h, Application.StartupPath & "\GridSummary.pdf", tmp)
                        PDFlist(PDFfiles) = tmp
                        PDFfiles = PDFfiles + 1
                        ReDim Preserve PDFlist(PDFfiles)

                        ' Clearing drops every row field, so the next page starts empty apart from
                        ' the two header entries re-added below.
                        h.Clear()
                        pageCnt = 0
                        pageReportNumber = pageReportNumber + 1
                        h.Add("Mission", expandIncident(Mission))
                        h.Add("Page", pageReportNumber)
                    End If

                    ' Incremented before the fields are added, so the first row on each page uses
                    ' suffix 1.
                    pageCnt = pageCnt + 1


                    '###   Determine individual POD percentages   ###
                    '********************************************************************************
                    REM ### New POD record for a different, or first section checked for same grid ###
                    REM ###  New PODs found for different sections, so update POD total  ###
                    os = Int(gridRow("pod"))

                    ' Stores the chance this pass missed: a recorded POD of 40 gives 0.6. Int
                    ' drops any fraction of the stored POD.
                    p(pCnt) = 1 - (Int(gridRow("pod")) / 100)

                    pCnt = pCnt + 1

                    ' Combined miss chance starts from the newest entry and is multiplied by all
                    ' earlier ones. With PODs 50 then 40, p is 0.5 and 0.6, the product is 0.3 and
                    ' the cumulative POD is 70.
                    PODup = p(pCnt - 1)

                    For x = 0 To pCnt - 2
                        PODup = p(x) * PODup
                    Next

                    PODup = 1 - PODup
                    ' The percentage is truncated, not rounded: a combined 0.755 gives 75.
                    PODup = Int(PODup * 100)


                    ' Capped at 99, so a section never reports 100 percent however many passes it
                    ' had.
                    If PODup > 99 Then
                        PODup = 99
                    End If
                    newPODheader = False

                    ' The last row of the result set always closes its run, so it always shows the
                    ' cumulative POD.
                    If pdfPage = dsGrid.Tables(0).Rows.Count - 1 Then
                        newPODheader = True
                    Else
                        Dim subGrid As DataRow
                        ' Looks at the next row: if its chart, grid or section differs, the
                        ' current row is the last of its run and gets the cumulative value.
                        subGrid = dsGrid.Tables(0).Rows(pdfPage + 1)
                        If subGrid("chart") <> g Or Int(subGrid("grid")) <> Int(g2) Or subGrid("s1").ToString <> s1 Then
                            REM ###   NEW Page Header if different Target, grid or section  ###
                            newPODheader = True
                        End If

                    End If

                    REM ### Add the POD percentage ###
                    If newPODheader Then kgrid = PODup Else kgrid = ""
                    ' Each row fills six fields whose names end in the page row number: chart,
                    ' grid, section, flight date, this entry's POD and, on closing rows only, the
                    ' cumulative POD.
                    Dim incDate As String = gridRow("incidentDate")
                    h.Add("CHARTRow" & pageCnt, Rchart) : h.Add("GridRow" & pageCnt, Rgrid) : h.Add("SECTIONRow" & pageCnt, Rsection)
                    h.Add("DATE FLOWNRow" & pageCnt, incDate) : h.Add("PODRow" & pageCnt, os) : h.Add("CUM PODRow" & pageCnt, kgrid)

                    REM ### only add row if there is a new POD Percentage to list ###
                    If kgrid <> "" Then

                        ' Latitude/longitude pairs for the four corners of the box drawn for this
                        ' section. Entries stay 0 when Rsection is none of the listed names.
                        Dim boxp(8) As Double
                        ' The lookup key is chart and grid joined with no separator. The returned
                        ' point is the centre the offsets below are applied to.
                        Dim gridLatLon As Lat_Long = GetGridLatLong(Rchart & Rgrid)

                        ' The whole square spans 0.125 on each side of that point. Single letters
                        ' take one quarter and "X and Y" names take a half. For example, "A" takes
                        ' latitude from the point to +0.125 and longitude from the point to
                        ' +0.125; with a point of 39.0, -104.0 its corners run 39.0 to 39.125 and
                        ' -104.0 to -103.875.
                        Select Case Rsection
                            Case "All"
                                boxp(0) = gridLatLon.latitude + 0.125
                                boxp(1) = gridLatLon.longitude + 0.125
                                boxp(2) = gridLatLon.latitude - 0.125
                                boxp(3) = gridLatLon.longitude + 0.125
                                boxp(4) = gridLatLon.latitude + 0.125
                                boxp(5) = gridLatLon.longitude - 0.125
                                boxp(6) = gridLatLon.latitude - 0.125
                                boxp(7) = gridLatLon.longitude - 0.125
                            Case "A"
                                boxp(0) = gridLatLon.latitude + 0.125
                                boxp(1) = gridLatLon.longitude + 0.125
                                boxp(2) = gridLatLon.latitude
                                boxp(3) = gridLatLon.longitude + 0.125
                                boxp(4) = gridLatLon.latitude + 0.125
                                boxp(5) = gridLatLon.longitude
                                boxp(6) = gridLatLon.latitude
                                boxp(7) = gridLatLon.longitude
                            Case "B"
                                boxp(0) = gridLatLon.latitude + 0.125
                                boxp(1) = gridLatLon.longitude
                                boxp(2) = gridLatLon.latitude
                                boxp(3) = gridLatLon.longitude
                                boxp(4) = gridLatLon.latitude + 0.125
                                boxp(5) = gridLatLon.longitude - 0.125
                                boxp(6) = gridLatLon.latitude
                                boxp(7) = gridLatLon.longitude - 0.125
                            Case "C"
                                boxp(0) = gridLatLon.latitude
                                boxp(1) = gridLatLon.longitude + 0.125
                                boxp(2) = gridLatLon.latitude - 0.125
                                boxp(3) = gridLatLon.longitude + 0.125
                                boxp(4) = gridLatLon.latitude
                                boxp(5) = gridLatLon.longitude
                                boxp(6) = gridLatLon.latitude - 0.125
                                boxp(7) = gridLatLon.longitude
                            Case "D"
                                boxp(0) = gridLatLon.latitude
                                boxp(1) = gridLatLon.longitude
                                boxp(2) = gridLatLon.latitude - 0.125
                                boxp(3) = gridLatLon.longitude
                                boxp(4) = gridLatLon.latitude
                                boxp(5) = gridLatLon.longitude - 0.125
                                boxp(6) = gridLatLon.latitude - 0.125
                                boxp(7) = gridLatLon.longitude - 0.125
                            Case "A and B"
                                boxp(0) = gridLatLon.latitude + 0.125
                                boxp(1) = gridLatLon.longitude + 0.125
                                boxp(2) = gridLatLon.latitude
                                boxp(3) = gridLatLon.longitude + 0.125
                                boxp(4) = gridLatLon.latitude + 0.125
                                boxp(5) = gridLatLon.longitude - 0.125
                                boxp(6) = gridLatLon.latitude
                                boxp(7) = gridLatLon.longitude - 0.125
                            Case "C and D"
                                boxp(0) = gridLatLon.latitude
                                boxp(1) = gridLatLon.longitude + 0.125
                                boxp(2) = gridLatLon.latitude - 0.125
                                boxp(3) = gridLatLon.longitude + 0.125
                                boxp(4) = gridLatLon.latitude
                                boxp(5) = gridLatLon.longitude - 0.125
                                boxp(6) = gridLatLon.latitude - 0.125
                                boxp(7) = gridLatLon.longitude - 0.125
                            Case "A and C"
                                boxp(0) = gridLatLon.latitude + 0.125
                                boxp(1) = gridLatLon.longitude + 0.125
                                boxp(2) = gridLatLon.latitude - 0.125
                                boxp(3) = gridLatLon.longitude + 0.125
                                boxp(4) = gridLatLon.latitude + 0.125
                                boxp(5) = gridLatLon.longitude
                                boxp(6) = gridLatLon.latitude - 0.125
                                boxp(7) = gridLatLon.longitude
                            Case "B and D"
                                boxp(0) = gridLatLon.latitude + 0.125
                                boxp(1) = gridLatLon.longitude
                                boxp(2) = gridLatLon.latitude - 0.125
                                boxp(3) = gridLatLon.longitude
                                boxp(4) = gridLatLon.latitude + 0.125
                                boxp(5) = gridLatLon.longitude - 0.125
                                boxp(6) = gridLatLon.latitude - 0.125
                                boxp(7) = gridLatLon.longitude - 0.125
                        End Select


                        ' The colour band is chosen only when the first incident number belongs to
                        ' a mission whose type starts with SAR or Search, and only when the
                        ' cumulative value is numeric.
                        If dataEOF(SQLquery("SELECT mission_type FROM Mission_Info WHERE (mission_type like 'SAR%' OR mission_type like 'Search%') AND mission='" & SqlText(stripIncident(incident_Numbers(0))) & "'")) Then
                            REM ###   No need to publish as only SAR & Search Missions require POD reports   ###
                        ElseIf Not IsNumeric(kgrid) Then
                        Else
                            REM ### Prepare KML for posting POD findings ###
                            Dim y = Int(kgrid)

                            ' The six bands together cover 0 to 99, which matches the cap applied
                            ' above. Each band substitutes its own fixed value for the RouteStatus
                            ' placeholder.
                            If y >= 0 AndAlso y <= 19 Then
                                RouteStatusVal = "507878b4"
                            ElseIf y >= 20 AndAlso y <= 29 Then
                                RouteStatusVal = "504678f0"
                            ElseIf y >= 30 AndAlso y <= 49 Then
                                RouteStatusVal = "5014f0ff" 'yellow
                            ElseIf y >= 50 AndAlso y <= 59 Then
                                RouteStatusVal = "5014f000"
                            ElseIf y >= 60 AndAlso y <= 79 Then
                                RouteStatusVal = "503cff14"
                            ElseIf y >= 80 AndAlso y <= 99 Then
                                RouteStatusVal = "5a006414"
                            End If

                        End If

                        Try
                            ' The KML template is reloaded for each section, so every placeholder
                            ' below is still present when it is replaced. If the template cannot
                            ' be read the whole handler exits, and the page in progress is never
                            ' written.
                            Using SourceReader As StreamReader = New StreamReader(Application.StartupPath & "\Box-Template.kml")
                                KMLworkspace = SourceReader.ReadToEnd()
                            End Using
                        Catch ex As Exception
                            Exit Sub
                        End Try

                        REM ### generate route code ###


                        KMLworkspace = KMLworkspace.Replace("RouteName", Rchart & "-" & Rgrid & " (" & Rsection & ")")
                        ' Placeholders are plain text replacements, so every occurrence of each
                        ' token in the template is swapped.
                        KMLworkspace = KMLworkspace.Replace("RouteDescription", "POD = " & kgrid)
                        KMLworkspace = KMLworkspace.Replace("RouteStatus", RouteStatusVal)
                        ' KML coordinates are written longitude first. The four points visit the
                        ' corners in order (upper-latitude/+longitude side, lower/+, lower/-,
                        ' upper/-), tracing the box outline rather than crossing it.
                        KMLworkspace = KMLworkspace.Replace("Point1", boxp(1) & "," & boxp(0))
                        KMLworkspace = KMLworkspace.Replace("Point2", boxp(3) & "," & boxp(2))
                        KMLworkspace = KMLworkspace.Replace("Point3", boxp(7) & "," & boxp(6))
                        KMLworkspace = KMLworkspace.Replace("Point4", boxp(5) & "," & boxp(4))

                        ' These five values come from the form's current Grid text boxes, not from
                        ' the row being reported.
                        KMLworkspace = KMLworkspace.Replace("RouteVal01", GridChart.Text)
                        KMLworkspace = KMLworkspace.Replace("RouteVal02", GridNumber.Text)
                        KMLworkspace = KMLworkspace.Replace("RouteVal03", GridStatus.Text)
                        KMLworkspace = KMLworkspace.Replace("RouteVal04", GridPOD.Text)
                        KMLworkspace = KMLworkspace.Replace("RouteVal05", GridSubs.Text)
                        ' One file per chart, grid and section. Running the report again
                        ' overwrites the earlier file for the same section.
                        File.WriteAllText(DropBoxPath & "\POD - " & Rchart & "-" & Rgrid & " (" & Rsection & ").kml", KMLworkspace)

                        GridObject.Visible = False
                        Dim kmlwaitTime As DateTime
                        ' Pauses GoogleDelayTime seconds after each KML file while still pumping
                        ' window messages, so the form stays responsive. A report with many
                        ' sections takes at least that long per section.
                        kmlwaitTime = DateAdd(DateInterval.Second, GoogleDelayTime, Now)
                        Do While Now < kmlwaitTime
                            Application.DoEvents()
                        Loop

                    End If
                    REM #####################################################


                End If

            End If
            REM ### Gather and set up information for building information and KML file ###
            REM ### Setup for each grid processed ###
            '********************************************************************************

            '******************************************************
            REM ### If same grid but different section POD, you must readjust PODTotal ###
            '******************************************************
10000:
            '******************************************************
            '      Process KML files to post on Google Earth
            '******************************************************

            pdfPage = pdfPage + 1

        Next
        ' Writes the last, possibly partial, page. It uses the current pageReportNumber, because
        ' that page was never flushed inside the loop.
        formFiller.Main1(h, Application.StartupPath & "\GridSummary.pdf", BuildTargetPDFfolder(Incident_Date) & "\POD_Page " & pageReportNumber & ".pdf")
    End Sub

    ''' <summary>
    ''' Prepares the situation objects dialog, points DropBoxPath at the mission folder under the
    ''' Cloud setting, rebuilds the situation files and refreshes the map before showing the dialog.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button4.Click
        Dim TaskingObjects As New TaskingObjects

        TaskingObjects.tasking.Text = "SITUATION OBJECTS"
        ' The dialog is shown with every object type selector visible and GroupBox10 enabled.
        TaskingObjects.Label11.Visible = False
        TaskingObjects.ObjectCircleSelect.Visible = True
        TaskingObjects.ObjectELTselect.Visible = True
        TaskingObjects.ObjectFlagSelect.Visible = True
        TaskingObjects.ObjectGridSelect.Visible = True
        TaskingObjects.ObjectLeadSelect.Visible = True
        TaskingObjects.ObjectPhotoSelect.Visible = True
        TaskingObjects.ObjectRouteSelect.Visible = True
        TaskingObjects.GroupBox10.Enabled = True

        ' DropBoxPath becomes the Cloud setting followed by the mission name. The POD handler's
        ' KML files are written into whatever folder this last set.
        DropBoxPath = r.GetSetting("SituationUnit", "Values", "Cloud", "") & "\" & myMissionName

        ' The mission folder is created on first use, so the later file writes do not fail on a
        ' missing directory.
        If Not System.IO.Directory.Exists(DropBoxPath) Then
            System.IO.Directory.CreateDirectory(DropBoxPath)
        End If

        If System.IO.File.Exists(DropBoxPath & "\viewpoint.kml") Then
        End If

        ' Situation files are rebuilt and the map refreshed before the dialog opens. Passing False
        ' keeps the map URL as it is rather than forcing a reload.
        buildSituationFiles("")

        REM ### updateGoogleMap(refreshURL, TodaysFilename)   ###
        REM ### where refreshURL 'True' clear URL so it reloads ###
        updateGoogleMap(False, "")


        ' After a Cancel, and only when a Cloud setting exists, Alt+PrintScreen is sent, which on
        ' Windows copies the active window to the clipboard.
        If TaskingObjects.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
            If r.GetSetting("SituationUnit", "Values", "Cloud", "") <> "" Then
                SendKeys.SendWait("%{PRTSC}")
                Exit Sub
            End If
        End If

    End Sub


    Private Sub InitializeAircraftToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InitializeAircraftToolStripMenuItem.Click
        showAssetLocation(True)
    End Sub

    ''' <summary>
    ''' Records a manually reported aircraft position: validates the time and coordinates from the
    ''' dialog, logs them to LocalCommLog, then updates or creates the aircraft's SituationObjects
    ''' entry.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim AssetLocationTool As New AssetLocationTool
        Dim ds As DataSet

        ' Nothing is recorded unless the dialog returns OK.
        If AssetLocationTool.ShowDialog() = DialogResult.OK Then
            Application.DoEvents()

            Dim logTime As String = AssetLocationTool.eventDate.Text & " " & AssetLocationTool.EventTime.Text


            If IsDate(logTime) Then
                ' The entered local date and time are converted to UTC and stored as "yyyy-MM-dd
                ' HH:mm". Any text IsDate rejects aborts the whole entry.
                logTime = Format(CDate(logTime).ToUniversalTime, "yyyy-MM-dd HH:mm")

            Else
                MsgBox("You did not enter a valid timestamp!")
                Exit Sub
            End If

            Dim sortieNumber As String = AssetLocationTool.WMIRSsortie.Text

            Dim entryType As String = "Manual"

            Dim messageType As String = "Ops Check"
            ' The ATA box switches the logged message type. Otherwise every manual fix is logged
            ' as an ops check.
            If AssetLocationTool.ATA.Checked Then messageType = "ATA - Actual Time of Arrival"

            Dim callSign As String = AssetLocationTool.AssetID.Text

            Dim channelReference As String = "Manual"
            ' Initialised from the number 0, so it holds "0" until a valid entry replaces it.
            Dim latitudeString As String = 0

            ' Degrees alone are accepted when minutes are blank or not numeric. With minutes,
            ' whole degrees are kept and the minutes added as a fraction away from zero, so 39 and
            ' 30.6 give 39.51, and -39 and 30.6 give -39.51.
            If IsNumeric(AssetLocationTool.LatDegrees.Text) And Not IsNumeric(AssetLocationTool.LatMinutes.Text) Then
                latitudeString = AssetLocationTool.LatDegrees.Text
            ElseIf IsNumeric(AssetLocationTool.LatDegrees.Text) And IsNumeric(AssetLocationTool.LatMinutes.Text) Then
                latitudeString = (CDbl(Int(AssetLocationTool.LatDegrees.Text)) + If(CDbl(AssetLocationTool.LatDegrees.Text) < 0, -1, 1) * CDbl(AssetLocationTool.LatMinutes.Text) / 60).ToString
            Else
                MsgBox("You did not enter a valid Latitude!")
                Exit Sub
            End If

            Dim longitudeString As String = 0
            If IsNumeric(AssetLocationTool.LongDegrees.Text) And Not IsNumeric(AssetLocationTool.LongMinutes.Text) Then
                longitudeString = AssetLocationTool.LongDegrees.Text
            ElseIf IsNumeric(AssetLocationTool.LongDegrees.Text) And IsNumeric(AssetLocationTool.LongMinutes.Text) Then
                longitudeString = (CDbl(Int(AssetLocationTool.LongDegrees.Text)) + If(CDbl(AssetLocationTool.LongDegrees.Text) < 0, -1, 1) * CDbl(AssetLocationTool.LongMinutes.Text) / 60).ToString
            Else
                MsgBox("You did not enter a valid Longitude!")
                Exit Sub
            End If

            Dim CommLogITEM As String
            Dim CommLogVALUE As String

            ' Column and value lists are built in parallel and must stay in the same order,
            ' because the INSERT pairs them by position.
            CommLogITEM = "logTimeString"
            ' All log values, coordinates included, are inserted as quoted text.
            CommLogVALUE = "'" & logTime & "'"

            CommLogITEM = CommLogITEM & ",sortieNumber"
            CommLogVALUE = CommLogVALUE & ",'" & SqlText(sortieNumber) & "'"

            CommLogITEM = CommLogITEM & ",entryType"
            CommLogVALUE = CommLogVALUE & ",'" & entryType & "'"

            CommLogITEM = CommLogITEM & ",messageType"
            CommLogVALUE = CommLogVALUE & ",'" & messageType & "'"

            CommLogITEM = CommLogITEM & ",callSign"
            CommLogVALUE = CommLogVALUE & ",'" & SqlText(callSign) & "'"

            CommLogITEM = CommLogITEM & ",channelReference"
            CommLogVALUE = CommLogVALUE & ",'" & channelReference & "'"


            CommLogITEM = CommLogITEM & ",latitudeString"
            CommLogVALUE = CommLogVALUE & ",'" & latitudeString & "'"

            CommLogITEM = CommLogITEM & ",longitudeString"
            CommLogVALUE = CommLogVALUE & ",'" & longitudeString & "'"

            CommLogITEM = CommLogITEM & ",incidentNumber"
            CommLogVALUE = CommLogVALUE & ",'" & incident_Numbers(0) & "'"

            CommLogITEM = CommLogITEM & ",wing"
            CommLogVALUE = CommLogVALUE & ",'" & WingID & "'"


            Dim SQLq As String = "INSERT INTO LocalCommLog (" & CommLogITEM & ") VALUES (" & CommLogVALUE & ")"
            ' The log row is written even if the call sign is not found in Assets below.
            SQLexecute(SQLq)

            '**************************************************************************
            '  If Aircraft Exists in SituationUnit, then update.  If not create it.
            '**************************************************************************
            Dim v11 As String

            ' AcLat converts the latitude text back to a number. Longitude drops its sign through
            ' Math.Abs, so -104.5 is stored as 104.5.
            Dim AcLat As Double = latitudeString
            Dim AcLong As Double = Math.Abs(CDbl(longitudeString))
            Dim incidentNumber As String = ""

            ' The asset is matched by organization and call sign. Only the first matching row is
            ' used, and with no match the SituationObjects table is left unchanged.
            ds = SQLquery("SELECT assetID, model FROM Assets WHERE organization='" & myOrganization & "' AND assetCallSign='" & SqlText(callSign) & "'")
            If Not dataEOF(ds) Then
                ' Despite its name, incidentNumber holds the asset's assetID, which is the V00 key
                ' of its SituationObjects row.
                incidentNumber = ds.Tables(0).Rows(0).Item(0)

                ds = SQLquery("Select id FROM SituationObjects WHERE `group`='situation' AND v00='" & ds.Tables(0).Rows(0).Item(0) & "'")


                ' An existing situation entry for the asset is updated in place. It is marked
                ' Active, its v11 is cleared to NULL, its tasking is set to the sortie, and its
                ' position fields are refreshed.
                If Not dataEOF(ds) Then
                    v11 = "NULL"

                    ' degree2degMin is called with False and then True for each axis, filling
                    ' V05/V06 from latitude and V07/V08 from longitude.
                    SQLexecute("UPDATE SituationObjects SET incident='" & fixTic(myMissionName) _
                               & "', v02='" & "Active" _
                               & "', v11=" & v11 _
                              & ", tasking='" & "Sortie: " & SqlText(sortieNumber) _
                              & "',  modified='" & Now().ToFileTimeUtc.ToString _
                              & "', V05=" & degree2degMin(AcLat, False) & ",  V06=" & degree2degMin(AcLat, True) _
                              & ",  V07=" & degree2degMin(AcLong, False) & ",  V08=" & degree2degMin(AcLong, True) _
                              & " WHERE `group`='Situation' AND V00='" & incidentNumber & "'")

                Else
                    ' The column and value lists are reused and reset here for the
                    ' SituationObjects insert.
                    CommLogITEM = ""
                    CommLogVALUE = ""

                    CommLogITEM = "incidentName"
                    CommLogVALUE = "'" & fixTic(myMissionName) & "'"

                    CommLogITEM = CommLogITEM & ", tasking"
                    ' The new entry's tasking records the sortie and the UTC log time with a
                    ' trailing Z.
                    CommLogVALUE = CommLogVALUE & ", 'ADS-B not available. Sortie is " & SqlText(sortieNumber) & " Updated: " & logTime & "Z" & "'"

                    CommLogITEM = CommLogITEM & ", objType"
                    CommLogVALUE = CommLogVALUE & ", 'Aircraft'"

                    CommLogITEM = CommLogITEM & ", V00"
                    CommLogVALUE = CommLogVALUE & ", '" & incidentNumber & "'"

                    CommLogITEM = CommLogITEM & ", V02"
                    CommLogVALUE = CommLogVALUE & ", 'Active'"

                    CommLogITEM = CommLogITEM & ", V05"
                    CommLogVALUE = CommLogVALUE & ", " & degree2degMin(AcLat, False)

                    CommLogITEM = CommLogITEM & ", V06"
                    CommLogVALUE = CommLogVALUE & ", " & degree2degMin(AcLat, True)

                    CommLogITEM = CommLogITEM & ", V07"
                    CommLogVALUE = CommLogVALUE & ", " & degree2degMin(AcLong, False)

                    CommLogITEM = CommLogITEM & ", V08"
                    CommLogVALUE = CommLogVALUE & ", " & degree2degMin(AcLong, True)

                    CommLogITEM = CommLogITEM & ", V09"
                    CommLogVALUE = CommLogVALUE & ", 'Unknown'"


                    CommLogITEM = CommLogITEM & ", V10"
                    CommLogVALUE = CommLogVALUE & ", 'ref'"

                    CommLogITEM = CommLogITEM & ", V11"
                    ' V11 holds the first incident number on insert, whereas the update path sets
                    ' v11 to NULL.
                    CommLogVALUE = CommLogVALUE & ", '" & incident_Numbers(0) & "'"

                    CommLogITEM = CommLogITEM & ", fid"
                    CommLogVALUE = CommLogVALUE & ", '" & Now.ToFileTimeUtc.ToString & "'"

                    CommLogITEM = CommLogITEM & ", modified"
                    CommLogVALUE = CommLogVALUE & ", '" & (Now.ToFileTime).ToString & "'"

                    CommLogITEM = CommLogITEM & ", `group`"
                    CommLogVALUE = CommLogVALUE & ", 'Situation'"

                    CommLogITEM = CommLogITEM & ", agency"
                    CommLogVALUE = CommLogVALUE & ", '" & myOrganization & "'"

                    ' Creates the aircraft as an Active object in the Situation group for this
                    ' organization, with fid taken from the current UTC file time.
                    SQLexecute("INSERT INTO SituationObjects(" & CommLogITEM & ") VALUES (" & CommLogVALUE & ")")
                End If
            End If
            REM **************************************************************************
        End If


        ' Runs after any dialog result, but not when an invalid time, latitude or longitude ended
        ' the handler early.
        syncTootlBox()

    End Sub


End Class
