Imports System.IO

Partial Public Class SituationUnitManager
    Inherits System.Windows.Forms.Form

    '========================================================================================================================

    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click
        ' Rewrites the longitude, latitude and altitude values in viewpoint.kml under DropBoxPath
        ' from the ViewPoint panel's degree, minute and mile boxes, then hides the panel. The
        ' whole file is read into memory and written back in full.
        Dim fullKML As String
        Using objReader As New StreamReader(DropBoxPath & "\viewpoint.kml")
            fullKML = objReader.ReadToEnd()
        End Using
        '       <longitude>-77.121891691249</longitude>

        Dim currentValue As String
        Dim newValue As String
        Dim lo As String = "<longitude>"
        Dim la As String = "<latitude>"
        Dim alt As String = "<altitude>"

        Dim leftLocation As Integer
        Dim rightLocation As Integer

        ' InStr is 1-based. The first InStr finds the opening tag, and the second searches from
        ' there for the next "</", which starts its closing tag. Each tag must be in the file: a
        ' missing one gives 0, and InStr does not accept 0 as a start position.
        leftLocation = InStr(fullKML, lo)
        rightLocation = InStr(leftLocation, fullKML, "</")
        ' The length rightLocation - leftLocation + 1 takes the opening tag, the value and the "<"
        ' of the closing tag, as in "<longitude>-77.12<". newValue also ends in "<", so the
        ' "/longitude>" left in the file completes it. Replace swaps every identical copy of that
        ' text, not only the first.
        currentValue = Mid(fullKML, leftLocation, rightLocation - leftLocation + 1)
        ' Longitude always gets a leading minus. The value is degrees plus minutes/60, so 77 and
        ' 7.5 give -77.125. The sum becomes text through concatenation, using the current
        ' culture's number format.
        newValue = lo & "-" & CDbl(viewLongDeg.Text) + CDbl(viewLongMin.Text) / 60 & "<"
        fullKML = fullKML.Replace(currentValue, newValue)

        leftLocation = InStr(fullKML, la)
        rightLocation = InStr(leftLocation, fullKML, "</")
        currentValue = Mid(fullKML, leftLocation, rightLocation - leftLocation + 1)
        ' Latitude gets no forced sign, so 38 and 30 give 38.5.
        newValue = la & CDbl(viewLatDeg.Text) + CDbl(viewLatMin.Text) / 60 & "<"
        fullKML = fullKML.Replace(currentValue, newValue)

        leftLocation = InStr(fullKML, alt)
        rightLocation = InStr(leftLocation, fullKML, "</")
        currentValue = Mid(fullKML, leftLocation, rightLocation - leftLocation + 1)
        ' Miles are converted to metres and rounded by CLng, so 2 miles gives 3218.68 and is
        ' stored as 3219. Non-numeric text in any of these boxes makes CDbl throw before the file
        ' is written.
        newValue = alt & CLng(CDbl(viewMiles.Text) * 1609.34) & "<"
        fullKML = fullKML.Replace(currentValue, newValue)
        File.WriteAllText(DropBoxPath & "\viewpoint.kml", fullKML)

        ViewPoint.Visible = False
    End Sub

    Private Sub RefreshToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BtnRefresh.Click
        ' Calls the timer's handler directly, so a manual refresh does the same work as a
        ' scheduled tick; the handler gets Nothing for both arguments.
        Call Timer1_Tick(Nothing, Nothing)
    End Sub

    Private Sub RestoreViewpointToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BtnRestorViewpoint.Click

    End Sub

    Private Sub GooglePause_Click(sender As System.Object, e As System.EventArgs) Handles GooglePause.Click
        Dim strResult As String = InputBox("Enter the required delay time in seconds between loading objects into google earth. " &
                                           "The current value is " & GoogleDelayTime & "seconds", "Google Earth Delay Time")
        ' Cancelling or leaving the box empty returns an empty string, which IsNumeric rejects, so
        ' the current delay stays.
        If Not (IsNumeric(strResult)) Then
            Return
        End If
        ' Int rounds down and the result is stored back as text: "2.7" becomes "2" and "-1.5"
        ' becomes "-2".
        strResult = Int(strResult)
        r.SaveSetting("SituationUnit", "Values", "GoogleDelay", strResult)
        ' GoogleDelayTime and the menu caption take the same truncated value that was passed to
        ' SaveSetting.
        GoogleDelayTime = CInt(strResult)
        GooglePause.Text = "Delay Time (" & GoogleDelayTime & " sec)"
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        ' Application.Exit closes every open form of the application, unlike the Me.Close used by
        ' the Exit menu handler.
        Application.Exit()
    End Sub

    Private Sub BtnNewAircraft_Click(sender As System.Object, e As System.EventArgs) Handles BtnNewAircraft.Click
        ' Each New handler puts its panel at the same spot, 206 by 258, shows it and hides the
        ' others, so only one of these panels is visible at a time. Unlike the vehicle panel, the
        ' aircraft fields are not cleared here.
        AircraftObject.Top = 258
        AircraftObject.Left = 206
        AircraftObject.Visible = True
        VehicleObject.Visible = False
        RouteObject.Visible = False
        FlagObject.Visible = False
        GridObject.Visible = False

        ViewPoint.Visible = False
        GridObject.Visible = False
    End Sub

    Private Sub BtnNewVehicle_Click(sender As System.Object, e As System.EventArgs) Handles BtnNewVehicle.Click
        Dim Info As DataSet
        Dim Row As DataRow

        VehicleObject.Top = 258
        VehicleObject.Left = 206
        VehicleObject.Visible = True
        RouteObject.Visible = False
        FlagObject.Visible = False
        ViewPoint.Visible = False
        AircraftObject.Visible = False
        GridObject.Visible = False

        ' Fills the licence list with this organization's vehicle asset IDs, sorted. fixTic is
        ' applied to the organization name embedded in the quoted SQL literal. Items are added
        ' only when dataEOF reports rows.
        Info = SQLquery("SELECT assetID FROM Assets WHERE organization='" & fixTic(myOrganization) & "' AND assetType='Vehicle' ORDER BY assetID")
        vehLIcense.Items.Clear()
        If Not dataEOF(Info) Then
            For Each Row In Info.Tables(0).Rows
                vehLIcense.Items.Add(Row.Item("assetID"))
            Next
        End If

        ' Text is blanked after the list is loaded, so no item shows as chosen. grid_CellClick
        ' calls this handler first and fills these boxes afterwards, so the clearing must stay
        ' ahead of any caller that sets values.
        vehLIcense.Text = ""
        vehType.Text = ""
        VehCallSign.Text = ""
        VehStatus.Text = ""
        VehAssignment.Text = ""
        callAlias.Text = ""
        VehLatDeg.Text = ""
        VehLatMin.Text = ""
        VehLongDeg.Text = ""
        VehLongMin.Text = ""
        ' Brought in front of sibling controls at the same spot; the other New handlers do not do
        ' this.
        VehicleObject.BringToFront()
    End Sub

    Private Sub BtnNewRoute_Click(sender As System.Object, e As System.EventArgs) Handles BtnNewRoute.Click
        RouteObject.Top = 258
        RouteObject.Left = 206
        VehicleObject.Visible = False
        RouteObject.Visible = True
        FlagObject.Visible = False
        ViewPoint.Visible = False
        AircraftObject.Visible = False
        GridObject.Visible = False
    End Sub

    Private Sub BtnFlag_Click(sender As System.Object, e As System.EventArgs) Handles BtnFlag.Click
        FlagObject.Top = 258
        FlagObject.Left = 206
        VehicleObject.Visible = False
        RouteObject.Visible = False
        FlagObject.Visible = True
        ViewPoint.Visible = False
        AircraftObject.Visible = False
        GridObject.Visible = False
    End Sub

    '====================================

    Public Sub fillGrid()
        ' Rebuilds the grid from two queries: open air sorties first, then the mission's
        ' non-aircraft situation objects. The columns hold 0 type, 1 name, 2 location or detail, 3
        ' fid, 4 sortie number, 5 tracking number and 6 status. Every editing panel except
        ' GridObject is hidden first.
        VehicleObject.Visible = False
        RouteObject.Visible = False
        FlagObject.Visible = False
        ViewPoint.Visible = False
        AircraftObject.Visible = False

        Dim curAC As DataSet
        Dim Row As DataRow
        ' newTails is rebuilt on every call and shared by both loops. A key already present makes
        ' Add throw, which skips that record, so repeated tails or labels appear once.
        Dim newTails As New Hashtable

        grid.Rows.Clear()

        ' The window starts opPeriodHours before localWorkstationWindowStart, so a start of 08:00
        ' with 12 hours gives 20:00 the day before. Completed and cancelled sorties are left out.
        curAC = SQLquery("select * from SortieList where estDeparture>='" & MYSQLdate(Format(DateAdd(DateInterval.Hour, -opPeriodHours, localWorkstationWindowStart), "MM/dd/yyyy HH:mm")) & "' AND " &
                         fixIncidentNumbers("Incident") & " and (status<>'complete' AND status<>'cancel') order by sortieDate, tailno,fuel,estDeparture")
        If Not dataEOF(curAC) Then
            For Each Row In curAC.Tables(0).Rows
                Try
                    ' curTail is not cleared here, so it keeps every tail number seen over all
                    ' calls; the exception raised on a repeat is swallowed.
                    curTail.Add(Row.Item("tailNo"), 1)
                Catch ex As Exception
                End Try

                ' An exception anywhere in this block skips the rest of the row. If it occurs
                ' after grid.Rows.Add, a partly filled row stays in the grid. Aircraft rows get no
                ' fid in column 3.
                Try
                    newTails.Add(Row.Item("tail"), 1)
                    grid.Rows.Add()
                    grid.Item(0, grid.RowCount - 1).Value = "Aircraft"
                    grid.Item(1, grid.RowCount - 1).Value = Row.Item("tailNo")
                    grid.Item(2, grid.RowCount - 1).Value = Row.Item("departureLocation")
                    grid.Item(4, grid.RowCount - 1).Value = Row.Item("sortieNumber")
                    grid.Item(5, grid.RowCount - 1).Value = Row.Item("trackingNo")
                    grid.Item(6, grid.RowCount - 1).Value = Row.Item("status")
                Catch ex As Exception
                End Try
            Next
        End If

        curAC = SQLquery("SELECT * FROM SituationObjects WHERE incidentName='" & Trim(fixTic(myMissionName)) & "' ORDER BY objType, objLabel")
        If Not dataEOF(curAC) Then
            For Each Row In curAC.Tables(0).Rows
                ' Aircraft objects are skipped; aircraft rows come only from the sortie query
                ' above.
                If Row.Item("objType") <> "Aircraft" Then
                    Try
                        newTails.Add(Row.Item("V00"), 2)
                        grid.Rows.Add()
                        grid.Item(0, grid.RowCount - 1).Value = Row.Item("objType").ToString
                        grid.Item(3, grid.RowCount - 1).Value = Row.Item("fid")
                        ' LCase makes the type match case-insensitive, while column 0 keeps the
                        ' stored spelling that grid_CellClick compares against. Types not listed
                        ' leave columns 1 and 2 empty. Chr(176) is the degree sign, so a route
                        ' reads like "From 38° 52.5'N 77° 3.1'E to ...".
                        Select Case LCase(Row.Item("objType"))
                            Case "route"
                                grid.Item(1, grid.RowCount - 1).Value = Row.Item("V00").ToString
                                grid.Item(2, grid.RowCount - 1).Value = "From " & Row.Item("V03").ToString & Chr(176) & " " & Row.Item("V04").ToString &
                                                                        "'N " & Row.Item("V05").ToString & Chr(176) & " " & Row.Item("V06").ToString &
                                                                        "'E  to " & Row.Item("V07").ToString & Chr(176) & " " & Row.Item("V08").ToString &
                                                                        "N " & Row.Item("V09").ToString & Chr(176) & " " & Row.Item("V10").ToString & "'E "
                            Case "grid"
                                grid.Item(1, grid.RowCount - 1).Value = Row.Item("V00").ToString & Row.Item("V01")
                                ' The column is named here as "v11". DataRow lookup falls back to
                                ' a case-insensitive match, so it reads the same column as "V11".
                                grid.Item(2, grid.RowCount - 1).Value = "Sections: " & Row.Item("v11").ToString
                            Case "photo"
                                grid.Item(1, grid.RowCount - 1).Value = Row.Item("V00")
                                grid.Item(2, grid.RowCount - 1).Value = "Coordinates: " & Row.Item("V03").ToString & Chr(176) & " " & Row.Item("V04").ToString &
                                                                        "'N " & Row.Item("V05").ToString & Chr(176) & " " & Row.Item("V06").ToString & "'E"
                            Case "lead"
                                grid.Item(1, grid.RowCount - 1).Value = Row.Item("V00") & " - " & Row.Item("V01") & " STATUS: " & Row.Item("V03")
                                grid.Item(2, grid.RowCount - 1).Value = "Coordinates: " & Row.Item("V04").ToString & Chr(176) & " " & Row.Item("V05").ToString &
                                                                        "'N " & Row.Item("V06").ToString & Chr(176) & " " & Row.Item("V07").ToString & "'E"
                            Case "elt"
                                grid.Item(1, grid.RowCount - 1).Value = Row.Item("V00") & " -  Reported at " & Row.Item("V01") & "'"
                                grid.Item(2, grid.RowCount - 1).Value = "Coordinates: " & Row.Item("V03").ToString & Chr(176) & " " & Row.Item("V04").ToString &
                                                                        "'N " & Row.Item("V05").ToString & Chr(176) & " " & Row.Item("V06").ToString & "'E"
                            Case "circle"
                                grid.Item(1, grid.RowCount - 1).Value = Row.Item("V00") & " -  " & Row.Item("V07") & "[Radius = " & Row.Item("V01") & "]"
                                grid.Item(2, grid.RowCount - 1).Value = "Center Coordinates: " & Row.Item("V03").ToString & Chr(176) & " " & Row.Item("V04").ToString &
                                                                        "'N " & Row.Item("V05").ToString & Chr(176) & " " & Row.Item("V06").ToString & "'E"
                            Case "pin"
                                grid.Item(1, grid.RowCount - 1).Value = Row.Item("V00") & " -  " & Row.Item("V07") & "'"
                                grid.Item(2, grid.RowCount - 1).Value = "Coordinates: " & Row.Item("V03").ToString & Chr(176) & " " & Row.Item("V04").ToString &
                                                                        "'N " & Row.Item("V05").ToString & Chr(176) & " " & Row.Item("V06").ToString & "'E"
                            Case "vehicle"
                                grid.Item(1, grid.RowCount - 1).Value = Row.Item("V00") & " -  " & Row.Item("V01").ToString
                                ' The "Not Assigned" default is written only into the in-memory
                                ' DataRow, not to the database.
                                If Row.Item("V04").ToString = "" Then Row.Item("V04") = "Not Assigned"
                                grid.Item(2, grid.RowCount - 1).Value = "Assignment: " & Row.Item("V04").ToString & Chr(176) & " " & Row.Item("V03").ToString
                        End Select
                    Catch ex As Exception
                    End Try
                End If
            Next
            'now loop through and unhighlight everything
            For X As Integer = 0 To grid.RowCount - 1
                ' Runs only when the object query returned rows, and it clears highlighting on
                ' every row added so far.
                grid.Rows(X).Selected = False
            Next
        End If

        ' A blank trailing row is always appended and selected. Its column 3 is not numeric, so a
        ' save made with it selected takes the insert branch of Button2_Click_1.
        grid.Rows.Add()
        grid.Rows(grid.Rows.Count - 1).Selected = True
    End Sub

    Private Sub grid_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grid.CellClick
        ' RowIndex is -1 for a header click, which has no data row.
        If e.RowIndex < 0 Then Return
        ' rowSelect keeps the clicked row for Button2_Click_1, which saves against it.
        rowSelect = e.RowIndex
        Dim curAC As DataSet
        Dim Row As DataRow
        ' The object is found by the fid in column 3. Convert.ToString turns an empty cell into an
        ' empty string, so sortie rows look up fid=''.
        curAC = SQLquery("SELECT * FROM SituationObjects WHERE fid='" & fixTic(Convert.ToString(grid.Item(3, e.RowIndex).Value)) & "'")
        If Not dataEOF(curAC) Then
            Row = curAC.Tables(0).Rows.Item(0)
            ' "Route", "Pin", "Aircraft", "Vehicle" and "Grid" open a panel; other types open
            ' nothing. Each case first calls the panel's New handler, which shows the panel (and
            ' for vehicles also clears and reloads it). DoEvents lets that finish before the
            ' fields are filled.
            Select Case grid.Item(0, e.RowIndex).Value
                Case "Route"
                    BtnNewRoute_Click(Nothing, Nothing)
                    Application.DoEvents()
                    RouteName.Text = Row.Item("V00").ToString
                    RouteWidth.Text = Row.Item("V01").ToString
                    RouteStatus.Text = Row.Item("V02").ToString
                    RouteStartLatDeg.Text = Row.Item("V03").ToString
                    RouteStartLatMin.Text = Row.Item("V04").ToString
                    RouteStartLongDeg.Text = Row.Item("V05").ToString
                    RouteStartLongMin.Text = Row.Item("V06").ToString
                    RouteEndLatDeg.Text = Row.Item("V07").ToString
                    RouteEndLatMin.Text = Row.Item("V08").ToString
                    RouteEndLongDeg.Text = Row.Item("V09").ToString
                    RouteEndLongMin.Text = Row.Item("V10").ToString
                    RoutePOD.Text = Row.Item("V11").ToString
                Case "Pin"
                    BtnFlag_Click(Nothing, Nothing)
                    Application.DoEvents()
                    FlagName.Text = Row.Item("V00").ToString
                    ' For pins, V01 holds the radius and V02 the colour, the same columns that
                    ' Button2_Click_1 writes.
                    FlagRadius.Text = Row.Item("V01").ToString
                    FlagColor.Text = Row.Item("V02").ToString
                    FlagLatitudeDeg.Text = Row.Item("V03").ToString
                    FlagLatitudeMin.Text = Row.Item("V04").ToString
                    FlagLongitudeDeg.Text = Row.Item("V05").ToString
                    FlagLognitudeMin.Text = Row.Item("V06").ToString
                    FlagDescription.Text = Row.Item("V07").ToString

                Case "Aircraft"
                    BtnNewAircraft_Click(Nothing, Nothing)
                    Application.DoEvents()
                    TailNumber.Text = Row.Item("V00").ToString
                    ACtype.Text = Row.Item("V01").ToString
                    ACCallsign.Text = Row.Item("V02").ToString
                    ACstatus.Text = Row.Item("V03").ToString
                    ACassignment.Text = Row.Item("V04").ToString
                    ' Aircraft and vehicle objects keep the assignment in V04 and the position in
                    ' V05 to V08, while routes and pins start their position at V03.
                    AClatDeg.Text = Row.Item("V05").ToString
                    ACLatMIn.Text = Row.Item("V06").ToString
                    ACLongDeg.Text = Row.Item("V07").ToString
                    ACLongMin.Text = Row.Item("V08").ToString
                Case "Vehicle"
                    BtnNewVehicle_Click(Nothing, Nothing)
                    Application.DoEvents()
                    vehLIcense.Text = Row.Item("V00").ToString
                    vehType.Text = Row.Item("V01").ToString
                    VehCallSign.Text = Row.Item("V02").ToString
                    VehStatus.Text = Row.Item("V03").ToString
                    VehAssignment.Text = Row.Item("V04").ToString
                    VehLatDeg.Text = Row.Item("V05").ToString
                    VehLatMin.Text = Row.Item("V06").ToString
                    VehLongDeg.Text = Row.Item("V07").ToString
                    VehLongMin.Text = Row.Item("V08").ToString
                Case "Grid"
                    buttonNewGrid_Click(Nothing, Nothing)
                    Application.DoEvents()
                    GridChart.Text = Row.Item("V00").ToString
                    GridNumber.Text = Row.Item("V01").ToString
                    ' Grid sections come from v11, the same column that fillGrid shows after
                    ' "Sections:".
                    GridSubs.Text = Row.Item("v11").ToString
                    GridStatus.Text = Row.Item("V02").ToString
                    GridPOD.Text = Row.Item("V04").ToString
            End Select
        End If
    End Sub

    Private Sub Button2_Click_1(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim SQLcommand1 As String = ""
        Dim SQLcommand2 As String = ""
        Dim SQLcmd As String = ""

        ' The else branch stores Now.ToFileTimeUtc, a number, as the fid. IsNumeric therefore
        ' tells an object saved that way apart from the blank row, whose cell is empty.
        If IsNumeric(grid.Item(3, rowSelect).Value) AndAlso grid.Item(0, rowSelect).Value = "Pin" Then
            ' update the existing flag; any other selected object is left as it is
            SQLcmd = "V00=" & fixBlank(FlagName.Text)
            SQLcmd &= ", V01=" & fixBlank(FlagRadius.Text)
            SQLcmd &= ", V02=" & fixBlank(FlagColor.Text)
            SQLcmd &= ", V03=" & fixBlank(FlagLatitudeDeg.Text)
            SQLcmd &= ", V04=" & fixBlank(FlagLatitudeMin.Text)
            SQLcmd &= ", V05=" & fixBlank(FlagLongitudeDeg.Text)
            SQLcmd &= ", V06=" & fixBlank(FlagLognitudeMin.Text)
            SQLcmd &= ", V07=" & fixBlank(FlagDescription.Text)
            ' Only the row whose fid matches is changed; its type and incident name stay as
            ' stored.
            Call SQLexecute("UPDATE SituationObjects SET " & SQLcmd & " WHERE fid='" & fixTic(Convert.ToString(grid.Item(3, rowSelect).Value)) & "'")
        Else
            ' A new fid, the current UTC time as a FILETIME count, is written into column 3 of the
            ' selected row. fillGrid below rebuilds the grid, so the cell holds it only long
            ' enough to feed the INSERT.
            grid.Item(3, rowSelect).Value = Now.ToFileTimeUtc.ToString
            SQLcommand1 = "V00"
            ' fixBlank output goes into the SQL unquoted, so it must supply the complete literal;
            ' incidentName, objType, modified and fid are quoted here instead.
            SQLcommand2 = fixBlank(FlagName.Text)
            SQLcommand1 &= ", V01"
            SQLcommand2 &= ", " & fixBlank(FlagRadius.Text)
            SQLcommand1 &= ", V02"
            SQLcommand2 &= ", " & fixBlank(FlagColor.Text)
            SQLcommand1 &= ", V03"
            SQLcommand2 &= ", " & fixBlank(FlagLatitudeDeg.Text)
            SQLcommand1 &= ", V04"
            SQLcommand2 &= ", " & fixBlank(FlagLatitudeMin.Text)
            SQLcommand1 &= ", V05"
            SQLcommand2 &= ", " & fixBlank(FlagLongitudeDeg.Text)
            SQLcommand1 &= ", V06"
            SQLcommand2 &= ", " & fixBlank(FlagLognitudeMin.Text)
            SQLcommand1 &= ", V07"
            SQLcommand2 &= ", " & fixBlank(FlagDescription.Text)
            SQLcommand1 &= ", incidentName"
            SQLcommand2 &= ", '" & fixTic(myMissionName) & "'"
            SQLcommand1 &= ", objType"
            SQLcommand2 &= ", 'Pin'"
            SQLcommand1 &= ", modified"
            ' modified calls Now again, so it can differ slightly from the fid.
            SQLcommand2 &= ", '" & Now.ToFileTimeUtc & "'"
            SQLcommand1 &= ", fid"
            SQLcommand2 &= ", '" & grid.Item(3, rowSelect).Value & "'"
            ' Before inserting, every object of this mission whose V00 equals the flag name is
            ' deleted, whatever its type, so saving under a name replaces the earlier entry.
            Call SQLexecute("DELETE FROM SituationObjects WHERE incidentName='" & fixTic(myMissionName) & "' AND v00='" & fixTic(FlagName.Text) & "'")
            Call SQLexecute("INSERT INTO SituationObjects (" & SQLcommand1 & ") VALUES (" & SQLcommand2 & ")")
        End If
        ' After either branch, the panel is cleared and the grid is rebuilt from the database.
        FlagName.Text = ""
        FlagColor.SelectedIndex = -1
        FlagRadius.SelectedIndex = -1
        FlagLatitudeDeg.Text = ""
        FlagLatitudeMin.Text = ""
        FlagLongitudeDeg.Text = ""
        FlagLognitudeMin.Text = ""
        FlagDescription.Text = ""
        Call fillGrid()
    End Sub

End Class
