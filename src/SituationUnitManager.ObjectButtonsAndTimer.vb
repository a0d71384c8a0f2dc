' Handles the situation-unit form's object panels and its polling timer. The aircraft and vehicle
' handlers fill a KML template into the shared KMLworkspace string. The route and grid handlers
' upsert rows in SituationObjects (and Grid), then call buildSituationFiles. The route handler
' uses GetDistance and OffsetLatLong to compute route-edge points in nautical miles. Timer1_Tick
' elects one machine per incident as situation master through a heartbeat row in IMUparameters,
' and only the master runs the import and map refresh chain. The viewpoint item reads
' viewpoint.kml and splits its coordinates with toDegrees.
Partial Public Class SituationUnitManager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Splits decimal degrees into whole degrees and a minutes string with the given decimals. For
    ''' 45.5 with 3 decimals the result is degrees 45 and minutes "30.000". Int floors, so -77.5
    ''' gives -78 and minutes 30, which is why callers negate western longitudes first. Any
    ''' exception returns degrees 0 and minutes 0.
    ''' </summary>
    Function toDegrees(ByVal rawValue As Double, ByVal decimals As Integer) As latLong
        Try
            Dim degrees As Integer = Int(rawValue)
            Dim minutes As Double = (rawValue - degrees) * 60
            Dim iMin As String = FormatNumber(minutes, decimals)
            ' Minutes under ten get a leading zero, so 5.25 with 3 decimals becomes "05.250".
            If minutes < 10 Then
                iMin = "0" & iMin
            End If
            ' The carry matches only the exact text "60", which only zero decimals can produce
            ' (59.7 rounds to "60" and becomes the next degree with "00").
            If iMin = "60" Then
                degrees += 1
                iMin = "00"
            End If
            Dim degs As latLong
            degs.degrees = degrees
            degs.minutes = iMin
            Return (degs)
        Catch excep As Exception
            Dim degs As latLong
            degs.degrees = 0
            degs.minutes = 0
            Return (degs)
        End Try
    End Function

    Private Sub ACtype_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ACtype.LostFocus
        ' Spaces are turned into underscores when the type box loses focus, so 'C 182' is stored
        ' as 'C_182'.
        ACtype.Text = ACtype.Text.Replace(" ", "_")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The KML label reads as tail number with the call sign in parentheses, e.g. "N123 (CAP
        ' 4)".
        Dim TailCallSign As String = TailNumber.Text & " (" & ACCallsign.Text & ")"
        Dim myAperture As String = ""
        If ACassignment.Text = "" Then
            ACassignment.Text = "Not Tasked"
        End If
        Dim myDesc As String = ACtype.Text & " " & ACstatus.Text & " [" & ACassignment.Text & "]"
        ' Degrees and minutes are joined as deg + min/60, so 38 degrees 30 minutes gives
        ' "38.5000"; non-numeric text in either box makes CDbl throw.
        Dim myLat As String = FormatNumber(CDbl(ACLatMIn.Text) / 60 + CDbl(AClatDeg.Text), 4, TriState.True)
        Dim myLong As String = FormatNumber(CDbl(ACLongMin.Text) / 60 + CDbl(ACLongDeg.Text), 4, TriState.True)
        ' KML colours are written as alpha, blue, green, red, so "ff0000ff" is opaque red; a
        ' status outside these four leaves the colour empty.
        Select Case ACstatus.Text
            Case "Available"
                myAperture = "ff00ff00" 'Green
            Case "Active"
                myAperture = "ff0000ff" 'Red
            Case "At Base"
                myAperture = "ffff00ff" 'Magenta
            Case "Not Mission Capable"
                myAperture = "ff00ffff" 'Yellow
        End Select
        Try
            ' If the template can't be read the handler returns silently, leaving KMLworkspace and
            ' the panel as they were.
            Using srO As System.IO.StreamReader = New System.IO.StreamReader(Application.StartupPath & "\Aircraft -Template.kml")
                KMLworkspace = srO.ReadToEnd()
            End Using
        Catch ex As Exception
            Exit Sub
        End Try
        ' ** NOW, we proceed to change all of our values for this aircraft after reading the template from the hard drive
        KMLworkspace = KMLworkspace.Replace("TailInfo", TailCallSign)
        KMLworkspace = KMLworkspace.Replace("ACstatus", myAperture)
        KMLworkspace = KMLworkspace.Replace("ACdescription", myDesc)
        KMLworkspace = KMLworkspace.Replace("Longitude", myLong)
        KMLworkspace = KMLworkspace.Replace("Latitude", myLat)
        AircraftObject.Visible = False
        ' Busy-waits GoogleDelayTime seconds while still pumping messages, so the form stays
        ' responsive but this handler does not return until the delay ends.
        Dim GEtimeout = DateAdd(DateInterval.Second, GoogleDelayTime, Now)
        Do While Now < GEtimeout
            'Do nothing but wait
            Application.DoEvents()
        Loop
    End Sub

    ''' <summary>
    ''' Mirrors the aircraft handler for vehicles: it uses the vehicle template and fields but keeps
    ''' the same placeholder names, including "ACstatus" and "ACdescription".
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim TailCallSign As String = vehLIcense.Text & " (" & VehCallSign.Text & ")"
        Dim myAperture As String = ""
        If VehAssignment.Text = "" Then
            VehAssignment.Text = "Not Tasked"
        End If
        Dim myDesc As String = vehType.Text & " " & VehStatus.Text & " [" & VehAssignment.Text & "]"
        ' Same degree join as the aircraft path: 121 degrees 15 minutes gives "121.2500".
        Dim myLat As String = FormatNumber(CDbl(VehLatMin.Text) / 60 + CDbl(VehLatDeg.Text), 4, TriState.True)
        Dim myLong As String = FormatNumber(CDbl(VehLongMin.Text) / 60 + CDbl(VehLongDeg.Text), 4, TriState.True)
        ' The same status-to-colour table as for aircraft, in KML's alpha-blue-green-red byte
        ' order.
        Select Case VehStatus.Text
            Case "Available"
                myAperture = "ff00ff00" 'Green
            Case "Active"
                myAperture = "ff0000ff" 'Red
            Case "At Base"
                myAperture = "ffff00ff" 'Magenta
            Case "Not Mission Capable"
                myAperture = "ff00ffff" 'Yellow
        End Select
        Try
            ' A missing or unreadable vehicle template ends the handler without any message.
            Using srO As System.IO.StreamReader = New System.IO.StreamReader(Application.StartupPath & "\Vehicle-Template.kml")
                KMLworkspace = srO.ReadToEnd()
            End Using
        Catch ex As Exception
            Exit Sub
        End Try
        KMLworkspace = KMLworkspace.Replace("TailInfo", TailCallSign)
        KMLworkspace = KMLworkspace.Replace("ACstatus", myAperture)
        KMLworkspace = KMLworkspace.Replace("ACdescription", myDesc)
        KMLworkspace = KMLworkspace.Replace("Longitude", myLong)
        KMLworkspace = KMLworkspace.Replace("Latitude", myLat)
        ' Only the panel is hidden here; the filled KML stays in the shared KMLworkspace field.
        VehicleObject.Visible = False
        Dim GEtimeout = DateAdd(DateInterval.Second, GoogleDelayTime, Now)
        Do While Now < GEtimeout
            'Do nothing but wait
            Application.DoEvents()
        Loop
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim rs As DataSet = Nothing
        Dim sql As String
        Dim sqlUpdate As String
        Dim sqlValues As String
        Dim ptArray(8) As Double
        ' Each route end is converted to decimal degrees with deg + min/60 before any geometry is
        ' done.
        Dim StartLat As Double = CDbl(RouteStartLatMin.Text) / 60 + CDbl(RouteStartLatDeg.Text)
        Dim StartLong As Double = CDbl(RouteStartLongMin.Text) / 60 + CDbl(RouteStartLongDeg.Text)
        Dim EndLat As Double = CDbl(RouteEndLatMin.Text) / 60 + CDbl(RouteEndLatDeg.Text)
        Dim EndLong As Double = CDbl(RouteEndLongMin.Text) / 60 + CDbl(RouteEndLongDeg.Text)
        ' Route width defaults to 0.6 when the box isn't numeric; half of it is offset to each
        ' side of the centre line.
        Dim hw As Double = 0.6
        If IsNumeric(RouteWidth.Text) Then
            hw = CDbl(RouteWidth.Text)
        End If

        ' The distance in nautical miles is the D0 that OffsetLatLong divides by, so identical
        ' start and end points give a zero divisor.
        Dim distance = GetDistance(StartLat, StartLong, EndLat, EndLong)
        ' Indexes 0 to 3 hold the latitude and longitude at the start and then at the end, shifted
        ' +hw/2 (right of travel); indexes 4 to 7 repeat this for -hw/2 (left).
        ptArray(0) = OffsetLatLong(False, StartLat, StartLong, EndLat, EndLong, distance, hw / 2, False)
        ptArray(1) = OffsetLatLong(True, StartLat, StartLong, EndLat, EndLong, distance, hw / 2, False)
        ptArray(2) = OffsetLatLong(False, StartLat, StartLong, EndLat, EndLong, distance, hw / 2, True)
        ptArray(3) = OffsetLatLong(True, StartLat, StartLong, EndLat, EndLong, distance, hw / 2, True)

        ptArray(4) = OffsetLatLong(False, StartLat, StartLong, EndLat, EndLong, distance, -hw / 2, False)
        ptArray(5) = OffsetLatLong(True, StartLat, StartLong, EndLat, EndLong, distance, -hw / 2, False)
        ptArray(6) = OffsetLatLong(False, StartLat, StartLong, EndLat, EndLong, distance, -hw / 2, True)
        ptArray(7) = OffsetLatLong(True, StartLat, StartLong, EndLat, EndLong, distance, -hw / 2, True)
        Select Case RouteStatus.Text
            Case "Queued"
            Case "Scheduled"
            Case "Active"
            Case "Completed"
        End Select
        ' A route is identified by mission name plus route name, so saving an existing name
        ' updates that row instead of adding a second one.
        rs = SQLquery("SELECT id FROM SituationObjects WHERE incidentName='" & fixTic(myMissionName) & "' AND v00='" & fixTic(RouteName.Text) & "' AND objType='Route'")
        If Not dataEOF(rs) Then ' IF WE ALREADY HAVE IT IN DA SHOP, WE WANT TO UPDATE IT!
            ' Column layout: V00 name, V01 width, V02 status, V03 to V06 start lat/long degrees
            ' and minutes, V07 to V10 end lat/long degrees and minutes.
            sqlUpdate = "V04='" & fixTic(RouteStartLatMin.Text) & "'"
            sqlUpdate = sqlUpdate & ", V03='" & fixTic(RouteStartLatDeg.Text) & "'"
            sqlUpdate = sqlUpdate & ", V02='" & fixTic(RouteStatus.Text) & "'"
            sqlUpdate = sqlUpdate & ", V05='" & fixTic(RouteStartLongDeg.Text) & "'"
            sqlUpdate = sqlUpdate & ", V06='" & fixTic(RouteStartLongMin.Text) & "'"
            sqlUpdate = sqlUpdate & ", V07='" & fixTic(RouteEndLatDeg.Text) & "'"
            sqlUpdate = sqlUpdate & ", V08='" & fixTic(RouteEndLatMin.Text) & "'"
            sqlUpdate = sqlUpdate & ", V09='" & fixTic(RouteEndLongDeg.Text) & "'"
            sqlUpdate = sqlUpdate & ", V10='" & fixTic(RouteEndLongMin.Text) & "'"
            sqlUpdate = sqlUpdate & ", V01='" & fixTic(RouteWidth.Text) & "'"
            ' Timestamps are Windows FILETIME ticks in UTC, written as a decimal string.
            sqlUpdate = sqlUpdate & ", modified='" & Now.ToFileTimeUtc.ToString & "'"
            SQLexecute("UPDATE SituationObjects SET " & sqlUpdate & " WHERE id=" & rs.Tables(0).Rows(0).Item(0))
        Else
            ' A new row gets the same field layout plus objType 'Route', group 'Situation', a NULL
            ' tasking, and fid and modified set to the current FILETIME.
            sql = "IncidentName"
            sqlValues = "'" & fixTic(myMissionName) & "'"
            sql = sql & ", tasking"
            sqlValues = sqlValues & ", NULL"
            sql = sql & ", V00"
            sqlValues = sqlValues & ", '" & fixTic(RouteName.Text) & "'"
            sql = sql & ", V01"
            sqlValues = sqlValues & ", '" & fixTic(RouteWidth.Text) & "'"
            sql = sql & ", V02"
            sqlValues = sqlValues & ", '" & fixTic(RouteStatus.Text) & "'"
            sql = sql & ", V03"
            sqlValues = sqlValues & ", '" & fixTic(RouteStartLatDeg.Text) & "'"
            sql = sql & ", V04"
            sqlValues = sqlValues & ", '" & fixTic(RouteStartLatMin.Text) & "'"
            sql = sql & ", V05"
            sqlValues = sqlValues & ", '" & fixTic(RouteStartLongDeg.Text) & "'"
            sql = sql & ", V06"
            sqlValues = sqlValues & ", '" & fixTic(RouteStartLongMin.Text) & "'"
            sql = sql & ", V07"
            sqlValues = sqlValues & ", '" & fixTic(RouteEndLatDeg.Text) & "'"
            sql = sql & ", V08"
            sqlValues = sqlValues & ", '" & fixTic(RouteEndLatMin.Text) & "'"
            sql = sql & ", V09"
            sqlValues = sqlValues & ", '" & fixTic(RouteEndLongDeg.Text) & "'"
            sql = sql & ", V10"
            sqlValues = sqlValues & ", '" & fixTic(RouteEndLongMin.Text) & "'"
            sql = sql & ", objType"
            sqlValues = sqlValues & ", 'Route'"
            sql = sql & ", fid"
            sqlValues = sqlValues & ", '" & Now.ToFileTimeUtc.ToString & "'"
            sql = sql & ", modified"
            sqlValues = sqlValues & ", '" & Now.ToFileTimeUtc.ToString & "'"
            ' The backticks quote group as an identifier, because GROUP is a reserved SQL word.
            sql = sql & ", `group`"
            sqlValues = sqlValues & ", 'Situation'"
            SQLexecute("INSERT INTO SituationObjects (" & sql & ") VALUES(" & sqlValues & ")")
        End If
        ' The situation files are rebuilt after every save, so the new or changed route appears at
        ' once.
        buildSituationFiles("")
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim sql As String
        Dim sqlUpdate As String
        Dim rs As DataSet
        Dim gridRange(4) As String
        Dim ceilingValue As Integer = 0 ' Default to a single grid for each grid definition
        ' The list index chooses which quarter sections to write; SelectedIndex is -1 with nothing
        ' selected, which falls to Case Else and exits.
        Dim intSwitch As Integer = GridSubs.SelectedIndex

        ' ceilingValue is the last filled index of gridRange; for example, index 5 fills A and B
        ' with ceiling 1, so the loop runs twice.
        Select Case intSwitch
            Case 0 ' ENTIRE GRID
                gridRange(0) = "A"
                gridRange(1) = "B"
                gridRange(2) = "C"
                gridRange(3) = "D"
                ceilingValue = 3
            Case 1
                gridRange(0) = "A"
                ceilingValue = 0
            Case 2
                gridRange(0) = "B"
                ceilingValue = 0
            Case 3
                gridRange(0) = "C"
                ceilingValue = 0
            Case 4
                gridRange(0) = "D"
                ceilingValue = 0
            Case 5
                gridRange(0) = "A"
                gridRange(1) = "B"
                ceilingValue = 1
            Case 6
                gridRange(0) = "C"
                gridRange(1) = "D"
                ceilingValue = 1
            Case 7
                gridRange(0) = "A"
                gridRange(1) = "C"
                ceilingValue = 1
            Case 8
                gridRange(0) = "B"
                gridRange(1) = "D"
                ceilingValue = 1
            Case Else
                Exit Sub
        End Select
        For myCount As Integer = 0 To ceilingValue
            ' chart 1, grid A, grid B, grid C, and grid D are all separate numbers to be changed at the same time.
            Dim sqlFields As String
            Dim sqlValues As String
            ' Each pass builds the INSERT field list, its values and the UPDATE SET clause in
            ' step, so all three stay aligned: v00 chart, v01 grid number, v11 section letter, v02
            ' status, v04 POD.
            sqlFields = "v00"
            sqlValues = "'" & fixTic(GridChart.Text) & "'"
            sqlUpdate = "SET v00='" & fixTic(GridChart.Text) & "'"
            sqlFields = sqlFields & ", v01"
            sqlValues = sqlValues & ", '" & fixTic(GridNumber.Text) & "'"
            sqlUpdate = sqlUpdate & ", v01='" & fixTic(GridNumber.Text) & "'"
            sqlFields = sqlFields & ", v11"
            sqlValues = sqlValues & ", '" & gridRange(myCount) & "'"
            sqlUpdate = sqlUpdate & ", v11='" & gridRange(myCount) & "'"
            sqlFields = sqlFields & ", v02"
            sqlValues = sqlValues & ", '" & fixTic(GridStatus.Text) & "'"
            sqlUpdate = sqlUpdate & ", v02='" & fixTic(GridStatus.Text) & "'"
            sqlFields = sqlFields & ", v04"
            sqlValues = sqlValues & ", '" & fixTic(GridPOD.Text) & "'"
            sqlUpdate = sqlUpdate & ", v04='" & fixTic(GridPOD.Text) & "'"
            sqlFields = sqlFields & ", incidentName"
            sqlValues = sqlValues & ", '" & fixTic(myMissionName) & "'"
            sqlFields = sqlFields & ", fid"
            sqlValues = sqlValues & ", '" & Now.ToFileTimeUtc.ToString & "'"
            sqlFields = sqlFields & ", modified"
            sqlValues = sqlValues & ", '" & Now.ToFileTimeUtc.ToString & "'"
            sqlFields = sqlFields & ", objType"
            sqlValues = sqlValues & ", 'Grid'"
            sqlFields = sqlFields & ", `group`"
            sqlValues = sqlValues & ", 'Situation'"

            ' A grid section is keyed by chart, grid number, section letter and mission, so each
            ' section gets at most one row from this path.
            sql = "SELECT id FROM SituationObjects WHERE v00='" & fixTic(GridChart.Text) & "' AND v01='" & fixTic(GridNumber.Text) & "' AND v11='" & gridRange(myCount) & "' AND  incidentName='" & fixTic(myMissionName) & "'"
            rs = SQLquery(sql)
            If Not dataEOF(rs) Then
                sql = "UPDATE SituationObjects " & sqlUpdate & " WHERE id=" & rs.Tables(0).Rows(0).Item(0)
            Else
                sql = "INSERT INTO SituationObjects (" & sqlFields & ") VALUES (" & sqlValues & ")"
            End If
            SQLexecute(sql)
            ' The Grid table is touched only when POD is a number above zero.
            If IsNumeric(GridPOD.Text) AndAlso Int(GridPOD.Text) > 0 Then
                ' If the dump site has previously been dumped (pod>0) then we should note that in the GRID table.
                sqlFields = "incident"
                sqlValues = "'" & fixTic(myMissionName) & "'"
                sqlFields = sqlFields & ", incidentDate"
                sqlValues = sqlValues & ", '" & MYSQLdate(Incident_Date) & "'"
                sqlFields = sqlFields & ", sortie"
                sqlValues = sqlValues & ", 'Initial'"
                sqlFields = sqlFields & ", chart"
                sqlValues = sqlValues & ", '" & fixTic(GridChart.Text) & "'"
                sqlFields = sqlFields & ", grid"
                sqlValues = sqlValues & ", '" & fixTic(GridNumber.Text) & "'"
                sqlFields = sqlFields & ", sectionID"
                sqlValues = sqlValues & ", '" & gridRange(myCount) & "'"
                sqlFields = sqlFields & ", pod"
                sqlValues = sqlValues & ", " & Int(GridPOD.Text)
                sqlFields = sqlFields & ", fid"
                sqlValues = sqlValues & ", '" & Now.ToFileTimeUtc.ToString & "'"
                ' Delete-then-insert keeps a single Grid row per mission, chart, grid and section;
                ' each section in the loop is handled on its own.
                sql = "DELETE FROM Grid WHERE incident='" & fixTic(myMissionName) & "' AND chart='" & fixTic(GridChart.Text) & "' AND grid='" & fixTic(GridNumber.Text) & "' AND sectionID = '" & gridRange(myCount) & "'"
                SQLexecute(sql)
                sql = "INSERT INTO grid (" & sqlFields & ") VALUES (" & sqlValues & ")"
                SQLexecute(sql)
            End If
        Next
        ' The grid panel is hidden only after every selected section has been written.
        GridObject.Visible = False
        buildSituationFiles("")
    End Sub

    ''' <summary>
    ''' Builds an offset vector from the start-minus-end vector in nautical miles, with the
    ''' longitude part scaled by the cosine of the mean latitude. It scales that vector by D1/D0,
    ''' turns it a quarter turn and adds it to the start or end point. Start (0,0), end (1,0), D0 60
    ''' and D1 0.3 gives perp_dy -0.3, so the longitude becomes 0.005 degrees, 0.3 nm east of a
    ''' northbound line. Only one coordinate is returned per call, so a full point needs two calls.
    ''' </summary>
    Public Function OffsetLatLong(LongFlag As Boolean, Y0 As Double, X0 As Double, y1 As Double, X1 As Double, D0 As Double, D1 As Double, UseEnd As Boolean) As Double
        'Return Latitude if LongFlag= False or Longitude if LongFlag =TRUE
        'Y0 = Source Latitude, X0 = Source Longitude
        'Y1 = Destination Latitude, X1 = Destination Longitude
        'D0 - Distance from Y0,X0 to Y1,X1 expressed in nm
        'D1 - Distance to offset Y0,X0 expressed in nm + =right,-=left
        Dim dx_nm As Double
        Dim dy_nm As Double
        Dim avg_dx As Double
        Dim par_dy As Double
        Dim perp_dx As Double
        Dim perp_dy As Double
        Dim MeanLatitude As Double
        Dim PerpLat As Double
        Dim PerpLong As Double

        ' Differences point from end to start, and a degree of latitude counts as 60 nm.
        dy_nm = Y0 - y1
        dx_nm = X0 - X1
        MeanLatitude = Y0 - ((Y0 - y1) / 2)
        avg_dx = Math.Cos(MeanLatitude * pi / 180) * dx_nm * 60
        par_dy = dy_nm * 60
        perp_dx = avg_dx * D1 / D0
        perp_dy = par_dy * D1 / D0
        ' Latitude takes the scaled east-west part, which is the northward part of the
        ' quarter-turned vector.
        If LongFlag = False Then
            If UseEnd = False Then
                PerpLat = Y0 + (perp_dx / 60)
            Else
                PerpLat = y1 + (perp_dx / 60)
            End If
            Return PerpLat
        End If
        If UseEnd = False Then
            ' Longitude takes the negated scaled north-south part, turned back into degrees by
            ' dividing by 60 times the cosine of the mean latitude.
            PerpLong = X0 - (perp_dy / (60 * Math.Cos(MeanLatitude * pi / 180)))
        Else
            PerpLong = X1 - (perp_dy / (60 * Math.Cos(MeanLatitude * pi / 180)))
        End If
        Return PerpLong
    End Function

    Public Function GetDistance(Lat0 As Double, Long0 As Double, Lat1 As Double, Long1 As Double) As Double
        '****************************************************
        'Excel(TM) function
        'Input Lat0=Latitude of POINT 1   in decimal degress
        'as a double -xx.xxx 0=equator & - are south
        'Input Long0=Longitude of POINT 1 in decimal degress
        'as a double +xx.xxx increasing eastwards from 0 Greenwich
        'Input Lat1 & Long1 of POINT 2
        'converts to distance in minutes of arc (NM) between points
        '****************************************************
        Dim dLat As Double
        ' A is the cosine of the central angle from the spherical law of cosines; dLat holds point
        ' 2's latitude in radians, not a difference.
        Dim A As Double
        Dim slat0 As Double
        Dim slong0 As Double
        Dim slong1 As Double
        dLat = Lat1 * pi / 180
        slat0 = Lat0 * pi / 180
        slong0 = Long0 * pi / 180
        slong1 = Long1 * pi / 180
        A = Math.Sin(slat0) * Math.Sin(dLat) + Math.Cos(slat0) * Math.Cos(dLat) * Math.Cos(slong0 - slong1)
        ' Atan(-A/Sqrt(1-A*A)) + 2*Atan(1) equals the arc-cosine of A, and degrees times 60 gives
        ' arc minutes, which are nautical miles. Two points one degree apart on a meridian give
        ' 60.0. The result is rounded to one decimal through a formatted string.
        Return CDbl(FormatNumber(CSng((Math.Atan(-A / Math.Sqrt(-A * A + 1)) + 2 * Math.Atan(1)) * 180 / pi * 60), 1))
    End Function

    Private Sub UpdateCloudLocationToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdateCloudLocationToolStripMenuItem.Click
        Dim fldDlg As New FolderBrowserDialog
        fldDlg.Description = "Select the path to the common cloud folder that is used to display the mission situation boards. Do not include the mission number folder."
        ' The dialog opens at the stored cloud path, or at the dialog's default when none is
        ' stored.
        fldDlg.SelectedPath = r.GetSetting("SituationUnit", "Values", "Cloud", "")
        Dim rs As DialogResult
        rs = fldDlg.ShowDialog
        If rs = Windows.Forms.DialogResult.OK Then
            ' The chosen folder is saved only on OK; cancelling leaves the stored setting
            ' unchanged.
            r.SaveSetting("SituationUnit", "Values", "Cloud", fldDlg.SelectedPath)
        Else
            Exit Sub
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' While holdTimer is set, ticks are ignored entirely and the timer stays enabled.
        If holdTimer = True Then Exit Sub
        ' The timer is disabled for the length of the work so that the DoEvents calls can't start
        ' a second overlapping tick.
        Timer1.Enabled = False
        busy.BackColor = Color.Red
        Application.DoEvents()
        Dim rs As DataSet
        ' First checks whether this machine already holds the sitMaster row for the incident; if
        ' so, its misc heartbeat is refreshed to the current FILETIME.
        rs = SQLquery("SELECT pvalue, misc, id FROM IMUparameters WHERE incident='" & fixTic(myMissionName) & "' AND pname='sitMaster' AND  pvalue='" & Environment.MachineName & "'")
        If Not dataEOF(rs) Then
            situationMaster = True
            SQLexecute("UPDATE IMUparameters SET misc=" & Now.ToFileTimeUtc.ToString & " WHERE id=" & rs.Tables(0).Rows(0).Item(2))
        Else 'Nope, I need to see if someone else is master.
            ' Five minutes before now, as FILETIME ticks (3,000,000,000 ticks); a master whose
            ' heartbeat is older than this counts as gone.
            Dim earliest As String = DateAdd(DateInterval.Minute, -5, Now).ToFileTimeUtc.ToString ' need a way to compare the incoming query in the SQL command
            ' This lookup also filters on wing, while the ownership check above does not.
            rs = SQLquery("SELECT pvalue,id FROM IMUparameters WHERE misc>" & earliest & " AND wing='" & fixTic(WingID) & "' AND incident='" & fixTic(myMissionName) & "' AND pname='sitMaster' AND  pvalue IS NOT NULL")
            If dataEOF(rs) Then
                'If we are here, we know that there has been no entry for a sitMaster or the sitMaster that was there did not meet the criteria for "earlier." This will ensure that the program selects a new sitMaster.
                SQLexecute("DELETE FROM IMUparameters WHERE incident='" & fixTic(myMissionName) & "' AND pname='sitMaster'")
                situationMaster = True
                SQLexecute("INSERT INTO IMUparameters (incident, pname, pvalue, misc, wing) VALUES ('" & fixTic(myMissionName) & "', 'sitMaster', '" & fixTic(Environment.MachineName) & "', " & Now.ToFileTimeUtc.ToString & ", '" & fixTic(WingID) & "')")
            Else
                situationMaster = False
            End If
        End If
        ' Only the master runs the imports, asset and vehicle locations, ADS-B fetch and map
        ' update; other machines just refill the grid and rebuild the situation files.
        If situationMaster Then
            Button9.Enabled = False
            Button9.Text = "MASTER"
            Button9.BackColor = Color.Lime
            GroupBox1.Enabled = False
            Call importICS218()
            Call importComLog()
            Call GetResources()
            Call createSortieList()
            Call fillGrid()
            Call showAssetLocation(True)
            Call showVehicleLocation()
            getADSb()
            Call buildSituationFiles("")
            updateGoogleMap(False, "")
            ' 2/3/2013  Put in a true flag letting us know this is a master or he's just taken over. 
            If newMaster = True Then ' Who cares? His aliases are wrong if he's just taken control, so reset them!
                ' Cleared first so that the alias reload runs once per takeover rather than on
                ' every tick.
                newMaster = False ' We only want to do this once when the turnover happens.
                demoAlias.Clear() ' Clearing the aliases without on purpose so that we can fix it!
                ' Aliases are rebuilt from linkADSB for this mission, keyed by the row's key
                ' column, with each entry's latitude and longitude deltas.
                rs = SQLquery("SELECT * FROM linkADSB WHERE incident='" & fixTic(myMissionName) & "'")
                If Not dataEOF(rs) Then
                    For Each dbrow As DataRow In rs.Tables(0).Rows
                        Dim alias1 As aircraftAlias
                        alias1.aliasTail = dbrow.Item("aliasTail")
                        alias1.callsign = dbrow.Item("callSign")
                        alias1.deltaLat = CDbl(dbrow.Item("deltaLat"))
                        alias1.deltaLong = CDbl(dbrow.Item("deltaLong"))
                        demoAlias.Add(dbrow.Item("key"), alias1)
                    Next
                End If
            End If
        Else
            ' A non-master gets an enabled "Make Me a Master" button and an enabled GroupBox1, the
            ' reverse of the master layout.
            Button9.Enabled = True
            Button9.Text = "Make Me a Master"
            Button9.BackColor = Color.LightYellow
            GroupBox1.Enabled = True
            Call fillGrid()
            Call buildSituationFiles("")
        End If
        busy.BackColor = Color.Green
        Me.TopMost = False
        ' Re-enabling last makes the next tick start a full interval after this one finished.
        Timer1.Enabled = True
    End Sub

    Private Sub ViewpointToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewpointToolStripMenuItem.Click
        Dim viewpointText As String
        ' An unreadable viewpoint.kml throws here, since there is no Try block around the read.
        Using sr As System.IO.StreamReader = New System.IO.StreamReader(DropBoxPath & "\viewpoint.kml")
            viewpointText = sr.ReadToEnd()
        End Using
        Dim lookfor As String = "<longitude>"
        ' Each value is the text between the opening tag and the next "</"; if the tag is absent,
        ' InStr returns 0 and the second InStr call throws because its start position must be at
        ' least 1.
        Dim myIn As Integer = InStr(viewpointText, lookfor)
        Dim myOut As Integer = InStr(myIn, viewpointText, "</")
        ' The western longitude is negated before it is split, so degrees and minutes both count west.
        Dim laLo As latLong = toDegrees(-CDbl(Mid$(viewpointText, myIn + Len(lookfor), myOut - myIn - Len(lookfor))), 3)
        viewLongDeg.Text = laLo.degrees
        viewLongMin.Text = laLo.minutes

        lookfor = "<latitude>"
        myIn = InStr(viewpointText, lookfor)
        myOut = InStr(myIn, viewpointText, "</")
        ' Latitude is split as read, so a southern value would be floored, e.g. -33.5 gives -34
        ' degrees and 30 minutes.
        laLo = toDegrees(Mid$(viewpointText, myIn + Len(lookfor), myOut - myIn - Len(lookfor)), 3)
        viewLatDeg.Text = laLo.degrees
        viewLatMin.Text = laLo.minutes

        lookfor = "<altitude>"
        myIn = InStr(viewpointText, lookfor)
        myOut = InStr(myIn, viewpointText, "</")
        ' Altitude is taken as metres and shown in whole statute miles, so 16093.4 becomes "10".
        viewMiles.Text = FormatNumber(CDbl(Mid$(viewpointText, myIn + Len(lookfor), myOut - myIn - Len(lookfor))) / 1609.34, 0, TriState.True)
        Dim ch As String = viewMiles.Text
        ch = ch.Replace("relativeToSeaFloor", "RelativetoGround")
        viewMiles.Text = ch
        ' Puts the viewpoint panel at a fixed spot, hides the other object panels and brings it to
        ' the front with focus on the latitude degrees box.
        ViewPoint.Top = 258
        ViewPoint.Left = 206
        VehicleObject.Visible = False
        RouteObject.Visible = False
        FlagObject.Visible = False
        ViewPoint.Visible = True
        AircraftObject.Visible = False
        ViewPoint.BringToFront()
        viewLatDeg.Focus()
    End Sub

End Class
