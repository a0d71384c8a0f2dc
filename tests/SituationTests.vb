Imports System.IO

''' <summary>
''' Each test opens its own window for mission 99M0001 and checks the result in the database, in KML
''' files under DropBoxPath or in the form's controls.
''' </summary>
Public Class SituationTests
    ''' <summary>Opens the situation console for a new mission (cloud folder under /tmp).</summary>
    Friend Shared Function OpenConsole() As SituationUnitManager
        ' SituationData seeds the SLC chart and points the cloud folder at the temp directory
        ' before NewMission sets the mission globals. The console is shown so that its Load
        ' handler runs, and that handler claims the master role checked below.
        SituationData()
        NewMission("99M0001")
        Dim console As New SituationUnitManager
        console.Show()
        Return console
    End Function

    <Fact>
    Public Sub ConsoleOpensAsMasterWithTheChartsAndReleasesMasterOnClose()
        Dim console = OpenConsole()
        ' The chart list is filled from the CHARTS table when the console loads.
        Assert.Contains("SEA", console.GridChart.Items.Cast(Of String))
        ' While the console is open, the mission's sitMaster parameter holds this machine's name.
        ' Closing the console sets it to NULL, which frees the role for another station.
        Dim master = "SELECT pvalue FROM IMUparameters WHERE pname='sitMaster' AND incident='" & myMissionName & "'"
        Assert.Equal(Environment.MachineName, SQLquery(master).Tables(0).Rows(0)(0))
        console.Close()
        Assert.True(IsDBNull(SQLquery(master).Tables(0).Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub RouteIsSavedListedAndDrawnWhenSituationObjectsAreShown()
        Dim console = OpenConsole()
        console.RouteName.Text = "Valley"
        console.RouteStartLatDeg.Text = "39" : console.RouteStartLatMin.Text = "30" : console.RouteStartLongDeg.Text = "119" : console.RouteStartLongMin.Text = "45"
        console.RouteEndLatDeg.Text = "39" : console.RouteEndLatMin.Text = "45" : console.RouteEndLongDeg.Text = "119" : console.RouteEndLongMin.Text = "15"
        ' The first save creates the route. The second save, under the same name, rewrites that
        ' row, so the status and start latitude read back from V02 and V03 as Active and 38.
        CallPrivate(console, "Button6_Click")
        console.RouteStatus.Text = "Active" : console.RouteStartLatDeg.Text = "38"
        CallPrivate(console, "Button6_Click")
        Assert.Equal("Active 38", Scalar("SELECT CONCAT(V02, ' ', V03) FROM SituationObjects WHERE objType='Route' AND V00='Valley' AND incidentName='" & myMissionName & "'"))
        ' Checking the situation layer writes the route KML. The end point 39°45′N, 119°15′W
        ' becomes 39.75 and -119.25, with the west longitude negated on output.
        console.showSituation.Checked = True
        CallPrivate(console, "fillGrid")
        Assert.Contains("Valley", console.grid.Rows.Cast(Of DataGridViewRow).Select(Function(g) CStr(g.Cells(1).Value)))
        Assert.Contains("-119.250000,39.750000", File.ReadAllText(DropBoxPath & "/Route - Valley.kml"))
        console.Close()
    End Sub

    <Fact>
    Public Sub SituationFilesFollowTheLayersAndDrawGridSections()
        Dim console = OpenConsole()
        SQLexecute("INSERT INTO SituationObjects (incidentName, objType, `group`, V00, V01, v11, V02, fid) VALUES ('" & myMissionName & "', 'Grid', 'Situation', 'SLC', '10', 'D', 'Active', '1')")
        SQLexecute("INSERT INTO SituationObjects (incidentName, objType, `group`, V00, V05, V06, V07, V08, fid) VALUES ('" & myMissionName & "', 'aircraft', 'Resource', 'N123CP', '40', '30', '-111', '15', '2')")
        console.showSituation.Checked = True
        ' SLC spans 40 to 44.5 north and 109 to 117 west in 15-minute grids, 32 to a row. Grid 10
        ' is therefore the tenth square of the top row, 114.75 to 114.5 west and 44.5 to 44.25
        ' north. Section D is its southeast quarter, 44.375 to 44.25 and 114.625 to 114.5, as the
        ' expected polygon shows.
        Assert.Contains("-114.625,44.375,0 -114.625,44.25,0 -114.5,44.25,0 -114.5,44.375", File.ReadAllText(DropBoxPath & "/Grid - SLC-10 (D).kml"))
        ' The aircraft is in the Resource group, so the situation layer alone writes no file for
        ' it. Only the resource toggle writes the file, and unchecking that toggle deletes it
        ' again.
        Assert.False(File.Exists(DropBoxPath & "/aircraft - N123CP.kml"))
        console.showResource.Checked = True
        ' Degrees -111 with 15 minutes give -111.25, because the minutes are added to the
        ' magnitude. 40°30′ gives 40.5.
        Assert.Contains("-111.250000,40.500000", File.ReadAllText(DropBoxPath & "/aircraft - N123CP.kml"))
        console.showResource.Checked = False
        Assert.False(File.Exists(DropBoxPath & "/aircraft - N123CP.kml"))
        console.Close()
    End Sub

    <Fact>
    Public Sub GridPodAndSortiePodAreStoredUnderTheMission()
        Dim console = OpenConsole()
        ' SelectedIndex 1 reads back as section A once the row is clicked. The save stores POD 40
        ' for that section in the Grid table.
        console.GridChart.Text = "SLC" : console.GridNumber.Text = "10" : console.GridSubs.SelectedIndex = 1 : console.GridStatus.Text = "Completed" : console.GridPOD.Text = "40"
        CallPrivate(console, "Button7_Click")
        CallPrivate(console, "fillGrid")
        ' Clicking the saved grid's row loads its fields back into the form, which the next two
        ' asserts read.
        CallPrivate(console, "grid_CellClick", console.grid, New DataGridViewCellEventArgs(0, RowOf(console.grid, "Grid")))
        Assert.Equal("A", console.GridSubs.Text)
        Assert.Equal("Completed", console.GridStatus.Text)
        ' The sortie row must exist for the POD window's sortie selector to accept S1. The watcher
        ' swallows the window's confirmation message.
        SQLexecute("INSERT INTO SortieList (wing, incident, sortieNumber, sortieDate) VALUES ('" & WingID & "', '99M0001', 'S1', '2026-12-14')")
        Dim pod As New inputSortiePOD
        pod.Show()
        pod.POD.Text = "60" : pod.chartSelector.Text = "SLC" : pod.gridSelector.Text = "010" : pod.sectionSelector.Text = "B" : pod.sortieSelecttor.Text = "S1"
        Using w As New DialogWatcher()
            CallPrivate(pod, "Button1_Click")
        End Using
        ' The sections come back sorted: A from the console with 40, and B from the sortie window
        ' with 60.
        Dim rows = SQLquery("SELECT sectionID, pod FROM Grid WHERE incident='" & myMissionName & "' ORDER BY sectionID").Tables(0).Rows
        Assert.Equal({"A40", "B60"}, rows.Cast(Of DataRow).Select(Function(g) g(0) & g(1)))
        ' A grid not yet searched, with no POD, is stored for each of its sections.
        console.GridNumber.Text = "11" : console.GridSubs.SelectedIndex = 0 : console.GridStatus.Text = "Queued" : console.GridPOD.Text = ""
        ' With SelectedIndex 0 and no POD, grid 11 yields four SituationObjects rows under chart
        ' SLC.
        CallPrivate(console, "Button7_Click")
        Assert.Equal(4L, Scalar("SELECT COUNT(*) FROM SituationObjects WHERE V00='SLC' AND V01='11' AND incidentName='" & myMissionName & "'"))
        pod.Close()
        console.Close()
    End Sub

    <Fact>
    Public Sub PinIsSavedListedAndOpensAgain()
        Dim console = OpenConsole()
        CallPrivate(console, "grid_CellClick", console.grid, New DataGridViewCellEventArgs(0, console.grid.RowCount - 1))
        console.FlagName.Text = "Base camp" : console.FlagLatitudeDeg.Text = "40" : console.FlagLongitudeDeg.Text = "111"
        CallPrivate(console, "Button2_Click_1")
        ' The circle row is written directly, with no group, so it is listed but opens no form of
        ' its own.
        SQLexecute("INSERT INTO SituationObjects (incidentName, objType, V00, fid) VALUES ('" & myMissionName & "', 'Circle', 'Search ring', '77')")
        CallPrivate(console, "fillGrid")
        ' RowOf picks the first Pin row, and clicking it loads the saved name back.
        CallPrivate(console, "grid_CellClick", console.grid, New DataGridViewCellEventArgs(0, RowOf(console.grid, "Pin")))
        Assert.Equal("Base camp", console.FlagName.Text)
        ' The pin's form stays open when a circle, which has no form, is chosen; saving stores a
        ' new pin and leaves the circle as it is.
        CallPrivate(console, "grid_CellClick", console.grid, New DataGridViewCellEventArgs(0, RowOf(console.grid, "Circle")))
        Assert.True(console.FlagObject.Visible)
        console.FlagName.Text = "Water point"
        CallPrivate(console, "Button2_Click_1")
        ' Both pin names are now stored, and the circle with fid 77 keeps its name.
        Assert.Equal(2L, Scalar("SELECT COUNT(*) FROM SituationObjects WHERE objType='Pin' AND V00 IN ('Base camp', 'Water point') AND incidentName='" & myMissionName & "'"))
        Assert.Equal("Search ring", Scalar("SELECT V00 FROM SituationObjects WHERE fid='77'"))
        console.Close()
    End Sub

    <Fact>
    Public Sub PositionReportIsCheckedThenStoredWithItsCommLogAndTheSortieIsListed()
        ' The asset ties call sign CAP 4521 to tail N9876C. The report and the sortie list use
        ' this link to find each other.
        SQLexecute("INSERT INTO Assets (organization, assetCallSign, assetID, assetType, wing) VALUES ('" & myOrganization & "', 'CAP 4521', 'N9876C', 'Aircraft', '" & WingID & "')")
        Dim console = OpenConsole()
        ' The aircraft has its active sortie, so the report doesn't open the sortie board.
        SQLexecute("INSERT INTO sortieList (tailNo, sortieNumber, incident, status, estDeparture) VALUES ('N9876C', 'S1', '" & incident_Numbers(0) & "', 'Active', '" & MYSQLdate(Now) & "')")
        ' The report lambda opens the location tool through Button5_Click and fills in the call
        ' sign, sortie, date, time and position. The west longitude is typed as negative degrees.
        Dim report = Sub(lat As String, day As String) AnswerDialog(Of AssetLocationTool)(Sub(t)
                                                                                 t.AssetID.Text = "CAP 4521" : t.WMIRSsortie.Text = "S1" : t.eventDate.Text = day : t.EventTime.Text = "10:30"
                                                                                 t.LatDegrees.Text = lat : t.LatMinutes.Text = "30" : t.LongDegrees.Text = "-111" : t.LongMinutes.Text = "15"
                                                                             End Sub, Sub() CallPrivate(console, "Button5_Click"))
        Try
            Using w As New DialogWatcher()
                ' Month 14 is rejected with the timestamp message, and a word in the latitude box
                ' is rejected with the latitude message. Neither report stores anything.
                report("40", "14/14/2026")
                Assert.Contains("You did not enter a valid timestamp!", w.Messages.Last)
                report("north", "12/14/2026")
                Assert.Contains("You did not enter a valid Latitude!", w.Messages.Last)
                ' The first valid report places the aircraft. The second, one degree further
                ' north, moves the same object.
                report("40", "12/14/2026")
                report("41", "12/14/2026") ' the aircraft's object is moved
            End Using
            ' The console lists the sortie's aircraft, and no blank row for the aircraft it placed.
            CallPrivate(console, "fillGrid")
            Assert.Contains(console.grid.Rows.Cast(Of DataGridViewRow), Function(g) CStr(g.Cells(0).Value) = "Aircraft" AndAlso CStr(g.Cells(1).Value) = "N9876C")
            Assert.DoesNotContain(console.grid.Rows.Cast(Of DataGridViewRow), Function(g) CStr(g.Cells(0).Value) = "aircraft")
        Finally
            ' The sortie row is removed even when an assert fails, so it can't leak into later
            ' tests that list sorties.
            SQLexecute("DELETE FROM sortieList WHERE tailNo='N9876C' AND sortieNumber='S1'")
        End Try
        ' West longitudes are stored as positive degrees and minutes, when placed and when moved.
        Dim row = SQLquery("SELECT V00, V05, V06, V07, V08 FROM SituationObjects WHERE '" & myMissionName & "' IN (incident, incidentName) AND `group`='Situation'").Tables(0).Rows(0)
        Assert.Equal("N9876C 41 30 111 15", String.Join(" ", row.ItemArray))
        ' Each accepted report is also logged in LocalCommLog under its call sign and sortie.
        Assert.False(dataEOF(SQLquery("SELECT id FROM LocalCommLog WHERE callSign='CAP 4521' AND sortieNumber='S1'")))
        console.Close()
    End Sub

    <Fact>
    Public Sub UnknownCallSignIsRegisteredAsAnAsset()
        SituationData()
        NewMission("99M0001")
        Dim tool As New AssetLocationTool
        ' A random call sign can't match an existing asset, so losing focus opens the asset detail
        ' window. AnswerDialog fills that window and saves it.
        Dim callSign = "HAWK " & Guid.NewGuid.ToString("N").Substring(0, 6).ToUpper
        tool.AssetID.Text = callSign
        Using w As New DialogWatcher()
            AnswerDialog(Of AssetDetailEntry)(Sub(d)
                                                  d.assetID.Text = "N55" : d.wing.Text = "NV" : d.assetType.Text = "Aircraft" : d.model.Text = "C182" : d.homeBase.Text = "RNO"
                                              End Sub, Sub() CallPrivate(tool, "AssetID_LostFocus"))
        End Using
        ' The new asset row carries the call sign, the tail typed in the detail window and its
        ' home base.
        Assert.False(dataEOF(SQLquery("SELECT id FROM Assets WHERE assetCallSign='" & callSign & "' AND assetID='N55' AND assetHomeBase='RNO'")))
        tool.Dispose()
    End Sub

    <Fact>
    Public Sub AirOperationsListsTheSortiesAndEditsTheChosenOne()
        SituationData()
        NewMission("99M0001")
        SQLexecute("INSERT INTO SortieList (incident, sortieNumber, tailNo, trackingNo, estDeparture, estArrival, status) VALUES ('99M0001', 'S7', 'N1', 'T1', '2026-12-14 10:00', '2026-12-14 12:00', 'Active')")
        Dim ops As New demoSortieListManager
        ops.Show()
        ' The S7 row's index is found by the sortie number in column 1.
        Dim row = ops.Grid.Rows.Cast(Of DataGridViewRow).First(Function(g) Convert.ToString(g.Cells(1).Value) = "S7").Index
        ' A header click, at row -1, must be ignored without error before the real row is chosen.
        CallPrivate(ops, "Grid_CellClick", ops.Grid, New DataGridViewCellEventArgs(0, -1)) ' the column header
        CallPrivate(ops, "Grid_CellClick", ops.Grid, New DataGridViewCellEventArgs(0, row))
        ' Editing the tail and ETD updates the chosen row's cells at once, and the assert reads
        ' them straight from the grid.
        ops.Tail.Text = "N2"
        ops.ETD.Text = "11:00 12/14/2026"
        Assert.Equal({"S7", "N2", "T1", "11:00 12/14/2026"}, {ops.Grid(1, row).Value, ops.Grid(2, row).Value, ops.Grid(3, row).Value, ops.Grid(4, row).Value})
        ' After Button5_Click, no row shows N2 any longer.
        CallPrivate(ops, "Button5_Click")
        Assert.DoesNotContain(ops.Grid.Rows.Cast(Of DataGridViewRow), Function(g) Convert.ToString(g.Cells(2).Value) = "N2")
        ops.Close()
    End Sub
    <Fact>
    Public Sub MakeMeAMasterTakesOverFromAnotherStation()
        Dim console = OpenConsole()
        ' The shared data folder under ICS Toolbox/cap is made to exist before the takeover runs.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "/ICS Toolbox/cap")
        Dim master = "IMUparameters WHERE pname='sitMaster' AND incident='" & myMissionName & "'"
        ' The master string doubles as the tail of both the UPDATE and the SELECT. Inserting SET
        ' before WHERE gives UPDATE IMUparameters SET pvalue='OTHER' WHERE ..., so another station
        ' holds the role.
        SQLexecute("UPDATE " & master.Replace("WHERE", "SET pvalue='OTHER' WHERE"))
        ' The single confirmation names the current holder and is answered Yes. After it, this
        ' machine's name is written back.
        Using w As New DialogWatcher(DialogResult.Yes)
            CallPrivate(console, "Button9_Click")
            Assert.Contains("OTHER", w.Messages.Single)
        End Using
        Assert.Equal(Environment.MachineName, SQLquery("SELECT pvalue FROM " & master).Tables(0).Rows(0)(0).ToString)
        console.Close()
    End Sub

    <Fact>
    Public Sub AdsbPullMovesTheSortieAircraft()
        Dim console = OpenConsole()
        ' This sortie gives tail N9876C the tracking number T9. With it, the pull raises no
        ' message and places the aircraft in the Master group.
        SQLexecute("INSERT INTO SortieList (wing, incident, sortieNumber, tailNo, trackingNo, status, estDeparture) VALUES ('" & WingID & "', '99M0001', 'S9', 'N9876C', 'T9', 'Active', '" & MYSQLdate(Now) & "')")
        Using w As New DialogWatcher()
            CallPrivate(console, "ADSBToolStripMenuItem_Click")
            Assert.Empty(w.Messages)
        End Using
        Dim row = SQLquery("SELECT V05, V07 FROM SituationObjects WHERE `group`='Master' AND V00='N9876C'").Tables(0).Rows(0)
        ' Only degrees are stored in V05 and V07, so 38.8512 north and 77.0402 west give 38 and
        ' 77. The KML keeps the full decimal position, with west negated.
        Assert.Equal("38 77", row(0) & " " & row(1))
        Assert.Contains("-77.040200,38.851200", File.ReadAllText(DropBoxPath & "/Aircraft - N9876C.kml"))
        ' Position reports of two sorties in one pull each move their own aircraft.
        For Each s In {"7|40.25|-111.5", "8|41.5|-112.5"}
            Dim v = s.Split("|"c)
            SQLexecute("INSERT INTO SortieList (wing, incident, sortieNumber, tailNo, status, estDeparture) VALUES ('" & WingID & "', '99M0001', 'S1" & v(0) & "', 'N" & v(0) & "000A', 'Active', '" & MYSQLdate(Now) & "')")
            SQLexecute("INSERT INTO CAPF110 (mission, sortie, mType, latitude, longitude, ztime) VALUES ('99M0001', 'S1" & v(0) & "', 'Position', " & v(1) & ", " & v(2) & ", '" & MYSQLdate(Now) & "')")
        Next
        ' The list is refreshed before the pull. Latitudes 40.25 and 41.5 then store degrees 40
        ' and 41 for the two tails.
        CallPrivate(console, "fillGrid")
        CallPrivate(console, "ADSBToolStripMenuItem_Click")
        Assert.Equal({"N7000A 40", "N8000A 41"}, SQLquery("SELECT V00, V05 FROM SituationObjects WHERE `group`='Master' AND V00 IN ('N7000A', 'N8000A') ORDER BY V00").Tables(0).Rows.Cast(Of DataRow).Select(Function(g) g(0) & " " & g(1)))
        console.Close()
    End Sub
    <Fact>
    Public Sub VehicleIsSavedAsAnAssetAndListed()
        Dim console = OpenConsole()
        console.vehLIcense.Text = "NV 123" : console.vehType.Text = "Ground Team" : console.VehCallSign.Text = "GT 1" : console.VehStatus.Text = "Available"
        console.VehLatDeg.Text = "39" : console.VehLatMin.Text = "30" : console.VehLongDeg.Text = "119" : console.VehLongMin.Text = "45"
        CallPrivate(console, "Button3_Click")
        CallPrivate(console, "fillGrid")
        ' An untasked vehicle is listed as its licence followed by Not Tasked. Its asset row
        ' stores latitude 39.5, that is 39 + 30/60.
        Assert.Contains(console.grid.Rows.Cast(Of DataGridViewRow), Function(g) CStr(g.Cells(0).Value) = "Vehicle" AndAlso CStr(g.Cells(1).Value) = "NV 123 -  Not Tasked")
        Assert.False(dataEOF(SQLquery("SELECT id FROM Assets WHERE assetID='NV 123' AND assetCallSign='GT 1' AND latitude=39.5")))
        console.vehLIcense.Text = "NV 124" : console.VehCallSign.Text = "GT 2"
        ' The second vehicle has no position at all and is still stored as an asset.
        console.VehLatDeg.Text = "" : console.VehLatMin.Text = "" : console.VehLongDeg.Text = "" : console.VehLongMin.Text = ""
        CallPrivate(console, "Button3_Click")
        Assert.False(dataEOF(SQLquery("SELECT id FROM Assets WHERE assetID='NV 124' AND assetCallSign='GT 2'")))
        console.Close()
    End Sub

    <Fact>
    Public Sub VehiclesAreDrawnFromTheirTrackerWhenTheirStagingAreaIsUnknown()
        Dim console = OpenConsole()
        GoogleDelayTime = 0
        For Each asset In {"GT-1", "GT-2", "GT-3", "TRK-1"}
            ' Three ground teams have staging area NOWHERE and the truck has FLG. The If returns
            ' the type and staging area together, with the quotes closed and reopened between
            ' them.
            SQLexecute("INSERT INTO ICS218 (wing, incident, incidentDate, aircraft, asset, number, vehType, stagingArea) VALUES ('" & WingID & "', '" & incident_Number & "', '" & MYSQLdate(Incident_Date) & "', 0, '" & asset & "', '1', '" & If(asset = "TRK-1", "Truck', 'FLG", "Ground Team', 'NOWHERE") & "')")
        Next
        ' Two tracker reports, longitudes west negative, the older one stored first.
        SQLexecute("INSERT INTO APRS (id, latitude, longitude, eventTimeStamp) VALUES ('GT-3', 38.25, -118.5, '" & MYSQLdate(DateAdd(DateInterval.Hour, -2, Now)) & "'), ('GT-3', 39.5, -119.75, '" & MYSQLdate(Now) & "')")
        ' showVehicleLocation takes GT-3's newer report, 39.5 and -119.75. It stores degrees 39
        ' and 119, with the longitude unsigned.
        showVehicleLocation()
        Dim row = SQLquery("SELECT V05, V07 FROM SituationObjects WHERE V00='GT-3' AND incidentName='" & myMissionName & "'").Tables(0).Rows(0)
        Assert.Equal("39 119", row(0) & " " & row(1))
        ' Ground teams are drawn with the hiker icon and trucks with the truck icon.
        Assert.Contains("hiker.png", File.ReadAllText(DropBoxPath & "/Vehicle - GT-3.kml"))
        Assert.Contains("truck.png", File.ReadAllText(DropBoxPath & "/Vehicle - TRK-1.kml"))
        console.Close()
    End Sub

    <Fact>
    Public Sub ViewpointIsReadEditedAndWrittenAndCrashSitesAreWritten()
        Dim console = OpenConsole()
        ' The menu reads viewpoint.kml into the form: latitude 39 degrees, and longitude 98
        ' degrees 30.000 minutes.
        CallPrivate(console, "ViewpointToolStripMenuItem_Click")
        Assert.Equal("39", console.viewLatDeg.Text)
        Assert.Equal("98 30.000", console.viewLongDeg.Text & " " & console.viewLongMin.Text)
        console.viewMiles.Text = "100"
        ' Saving writes the 100-mile range as 160934 metres (100 × 1609.34) and the longitude as
        ' -98.5.
        CallPrivate(console, "Button8_Click")
        Assert.Contains("<altitude>160934<", File.ReadAllText(DropBoxPath & "/viewpoint.kml"))
        Assert.Contains("<longitude>-98.5<", File.ReadAllText(DropBoxPath & "/viewpoint.kml"))
        Dim remarks = Guid.NewGuid.ToString("N")
        ' A random remark marks this crash site, so its file can be found among other files with
        ' the Crash prefix.
        SQLexecute("INSERT INTO CrashLocator (wing, latitude, longitude, remarks) VALUES ('" & WingID & "', 39.5, -119.75, '" & remarks & "')")
        GoogleDelayTime = 0
        CallPrivate(console, "ShowCrashLocatorToolStripMenuItem_Click")
        Assert.Contains(Directory.GetFiles(DropBoxPath, "Crash - *.kml"), Function(f) File.ReadAllText(f).Contains(remarks))
        console.Close()
    End Sub
End Class

Friend Module SituationSupport
    ''' <summary>
    ''' Adds the Salt Lake City chart to CHARTS; sets the cloud folder.
    ''' </summary>
    Sub SituationData()
        ' The INSERT … SELECT … WHERE NOT EXISTS adds the SLC chart only once, however often tests
        ' call this.
        SQLexecute("INSERT INTO CHARTS (chart, ident, maxLat, maxLong, minLat, minLong) SELECT 'Salt Lake City', 'SLC', 44.5, 117, 40, 109 FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM CHARTS WHERE ident='SLC')")
        ' The Cloud setting is written here, so a test that changes it can restore it by calling
        ' this again.
        r.SaveSetting("SituationUnit", "Values", "Cloud", Path.Combine(Path.GetTempPath(), "cloud-sit"))
    End Sub

    ''' <summary>The index of the first row of the given object type in a situation list.</summary>
    Function RowOf(grid As DataGridView, objType As String) As Integer
        ' First throws when no row of that type is listed, so the test fails at the lookup.
        Return grid.Rows.Cast(Of DataGridViewRow).First(Function(g) CStr(g.Cells(0).Value) = objType).Index
    End Function
End Module
