''' <summary>
''' Lets a user enter up to three waypoints, by airport ident or by degrees and minutes, and records
''' which search-grid cells a straight route between waypoints 1 and 2 passes through. On load the
''' form is cleared, read_Grids is called before any grid lookup, and the route names for
''' incident_Numbers(0) are listed. Leaving the w1 and w2 groups turns their degree/minute boxes
''' into decimal text in Lat1/Long1 and Lat2/Long2. Button1_Click reads only those four boxes, so
''' both groups must be filled first. It samples points along the line, names each one's cell with
''' grid_ident, and writes one situationObjects row per distinct cell for myMissionName.
''' </summary>
Public Class RouteSeachGrids

    Private Sub RouteSeachGrids_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ClearForm()
        'load grid info
        read_Grids()
        'populate existing grid routes
        Call loadGridObjects()
    End Sub
    ''' <summary>
    ''' Rebuilds the RouteName list from gridObjects for the first incident number. It is public so
    ''' the list can be refreshed again after load.
    ''' </summary>
    Public Sub loadGridObjects()

        Dim gOb As DataSet
        Dim r As DataRow

        gOb = SQLquery("SELECT routeName FROM gridObjects where incident='" & incident_Numbers(0) & "' ORDER BY routeName")

        RouteName.Items.Clear()
        ' "New..." always sits at index 0, which RouteName_SelectedIndexChanged treats as "no
        ' saved route".
        RouteName.Items.Add("New...")

        If Not dataEOF(gOb) Then
            For Each r In gOb.Tables(0).Rows
                RouteName.Items.Add(r.Item("routeName"))
            Next
        End If

    End Sub

    ''' <summary>
    ''' Fills waypoint 1's degree and minute boxes from the airport table, but only when an ident is
    ''' typed and all four coordinate boxes are empty, so typed coordinates are never overwritten.
    ''' Only the first matching row is used.
    ''' </summary>
    Private Sub w1Apt_LostFocus(sender As Object, e As EventArgs) Handles w1Apt.LostFocus
        'fetch lat/long if user only provides APT ID

        If w1Apt.Text <> "" And w1LatDeg.Text = "" And w1LongDeg.Text = "" And w1LatMin.Text = "" And w1LongMin.Text = "" Then
            Dim aptLat As DataSet = SQLquery("SELECT latitude, longitude FROM pubarpts WHERE ident='" & fixTic(w1Apt.Text) & "'")
            If Not dataEOF(aptLat) Then
                Dim r As DataRow = aptLat.Tables(0).Rows(0)
                ' Int floors rather than truncates, so -104.6731 gives -105 degrees and 0.3269*60
                ' = 19.61 minutes, which w1_Leave recombines to -104.6731.
                w1LatDeg.Text = Int(r("latitude"))
                w1LatMin.Text = FormatNumber((r("latitude") - Int(r("latitude"))) * 60, 2)
                ' Pads single-digit minutes to two digits, e.g. 6.00 becomes 06.00, so the box
                ' always shows mm.mm.
                If Len(w1LatMin.Text) < 5 Then w1LatMin.Text = "0" & w1LatMin.Text

                w1LongDeg.Text = Int(r("longitude"))
                w1LongMin.Text = FormatNumber((r("longitude") - Int(r("longitude"))) * 60, 2)
                If Len(w1LongMin.Text) < 5 Then w1LongMin.Text = "0" & w1LongMin.Text

            End If
        End If
    End Sub
    ''' <summary>
    ''' Same airport lookup as for waypoint 1, writing waypoint 2's boxes.
    ''' </summary>
    Private Sub w2Apt_LostFocus(sender As Object, e As EventArgs) Handles w2Apt.LostFocus
        'fetch lat/long if user only provides APT ID

        If w2Apt.Text <> "" And w2LatDeg.Text = "" And w2LongDeg.Text = "" And w2LatMin.Text = "" And w2LongMin.Text = "" Then
            Dim aptLat As DataSet = SQLquery("SELECT latitude, longitude FROM pubarpts WHERE ident='" & fixTic(w2Apt.Text) & "'")
            If Not dataEOF(aptLat) Then
                Dim r As DataRow = aptLat.Tables(0).Rows(0)
                w2LatDeg.Text = Int(r("latitude"))
                w2LatMin.Text = FormatNumber((r("latitude") - Int(r("latitude"))) * 60, 2)
                If Len(w2LatMin.Text) < 5 Then w2LatMin.Text = "0" & w2LatMin.Text

                w2LongDeg.Text = Int(r("longitude"))
                w2LongMin.Text = FormatNumber((r("longitude") - Int(r("longitude"))) * 60, 2)
                If Len(w2LongMin.Text) < 5 Then w2LongMin.Text = "0" & w2LongMin.Text

            End If
        End If
    End Sub
    ''' <summary>
    ''' Same airport lookup as for waypoint 1, writing waypoint 3's boxes.
    ''' </summary>
    Private Sub w3Apt_LostFocus(sender As Object, e As EventArgs) Handles w3Apt.LostFocus
        'fetch lat/long if user only provides APT ID

        If w3Apt.Text <> "" And w3LatDeg.Text = "" And w3LongDeg.Text = "" And w3LatMin.Text = "" And W3LongMin.Text = "" Then
            Dim aptLat As DataSet = SQLquery("SELECT latitude, longitude FROM pubarpts WHERE ident='" & fixTic(w3Apt.Text) & "'")
            If Not dataEOF(aptLat) Then
                Dim r As DataRow = aptLat.Tables(0).Rows(0)
                w3LatDeg.Text = Int(r("latitude"))
                w3LatMin.Text = FormatNumber((r("latitude") - Int(r("latitude"))) * 60, 2)
                If Len(w3LatMin.Text) < 5 Then w3LatMin.Text = "0" & w3LatMin.Text

                w3LongDeg.Text = Int(r("longitude"))
                W3LongMin.Text = FormatNumber((r("longitude") - Int(r("longitude"))) * 60, 2)
                If Len(W3LongMin.Text) < 5 Then W3LongMin.Text = "0" & W3LongMin.Text

            End If
        End If
    End Sub

    Public Sub ClearForm()
        'empties the entire screen

        w1Apt.Text = ""
        w1LatDeg.Text = ""
        w1LatMin.Text = ""
        w1LongDeg.Text = ""
        w1LongMin.Text = ""
        w1Terrain.SelectedIndex = -1
        w1Terrain.Visible = False
        W1visibility.SelectedIndex = -1
        w1Terrain.Visible = False

        w2Apt.Text = ""
        w2LatDeg.Text = ""
        w2LatMin.Text = ""
        w2LongDeg.Text = ""
        w2LongMin.Text = ""
        w2Terrain.SelectedIndex = -1
        w2Visibility.Visible = False
        w2Visibility.SelectedIndex = -1
        w2Terrain.Visible = False


        w3Apt.Text = ""
        w3LatDeg.Text = ""
        w3LatMin.Text = ""
        w3LongDeg.Text = ""
        W3LongMin.Text = ""
        w3Terrain.SelectedIndex = -1
        w3Visibility.Visible = False
        w3Visibility.SelectedIndex = -1
        w3Terrain.Visible = False


        ' Setting index 0 runs the cOffset handlers whenever the index actually changes, and they
        ' hide the terrain and visibility lists again.
        cOffset1.SelectedIndex = 0
        cOffset2.SelectedIndex = 0
        cOffset3.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Maps a point, x as longitude and y as latitude, to "ident ccc Q". ident is the grid's own
    ''' identifier, ccc is a quarter-unit cell numbered row by row from the north-west corner
    ''' starting at 1, and Q is the quarter of that cell. Points outside every sGrid entry 0 to 36
    ''' return "N/A 000  ".
    ''' </summary>
    Function grid_ident(cur_x As Single, cur_y As Single) As String
        Dim grid_num As Integer
        Dim ident As String
        Dim grid_interval As Integer


        ident = "N/A 000  "
        'find out where our point is located
        For grid_num = 0 To 36
            ' The west limit is the larger x value, so a point is inside when w_limit >= x >=
            ' e_limit and n_limit >= y >= s_limit. The first matching grid wins.
            If sGrid(grid_num).w_limit >= cur_x And cur_x >= sGrid(grid_num).e_limit Then
                If sGrid(grid_num).n_limit >= cur_y And cur_y >= sGrid(grid_num).s_limit Then
                    ' longitude (x)
                    grid_interval = (sGrid(grid_num).w_limit - sGrid(grid_num).e_limit) * 4
                    Dim x As Integer = CInt(Fix((sGrid(grid_num).w_limit - cur_x) * 4))
                    'latitude (y)
                    Dim y As Integer = CInt(Fix((sGrid(grid_num).n_limit - cur_y) * 4)) * grid_interval
                    ' Example with w_limit 100, n_limit 40 and the point 99.3, 39.6: x = Fix(2.8)
                    ' = 2, y = Fix(1.6) = 1, times 8 = 8, so the cell is 11.
                    Dim grid_cell As Integer = y + x + 1
                    ' Sixteenth-unit position inside the quarter cell, 0 to 3 each way. For the
                    ' example, mx = Fix(11.2) Mod 4 = 3 and my = Fix(6.4) Mod 4 = 2, so g1 = 11.
                    Dim mx As Integer = Fix((sGrid(grid_num).w_limit - cur_x) * (4 * 4)) Mod 4
                    Dim my As Integer = Fix((sGrid(grid_num).n_limit - cur_y) * (4 * 4)) Mod 4
                    Dim g1 As Integer = (mx + (my * 4))

                    ident = Format(mx, "#0") & " " & Format(my, "#0")
                    Dim g2 As String
                    ' Groups the 4x4 sub-positions into 2x2 quarters. A is nearest the west and
                    ' north edges, B lies east of A, C south of A, and D is south-east. The
                    ' example's 11 gives D.
                    Select Case g1
                        Case 0 : g2 = "A"
                        Case 1 : g2 = "A"
                        Case 2 : g2 = "B"
                        Case 3 : g2 = "B"
                        Case 4 : g2 = "A"
                        Case 5 : g2 = "A"
                        Case 6 : g2 = "B"
                        Case 7 : g2 = "B"
                        Case 8 : g2 = "C"
                        Case 9 : g2 = "C"
                        Case 10 : g2 = "D"
                        Case 11 : g2 = "D"
                        Case 12 : g2 = "C"
                        Case 13 : g2 = "C"
                        Case 14 : g2 = "D"
                        Case 15 : g2 = "D"
                        Case Else : g2 = ""
                    End Select

                    ' Formats the cell as three digits, e.g. "XYZ 011 D" for a grid ident XYZ.
                    ident = sGrid(grid_num).ident & " " & Format(grid_cell, "000") & " " & g2
                    Exit For
                End If
            End If
        Next
        If grid_num > 36 Then
            ident = "N/A 000  "
        End If


        Return ident
    End Function

    ''' <summary>
    ''' Walks the line from waypoint 1 to waypoint 2 and inserts or updates one situationObjects row
    ''' per distinct grid cell crossed.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        'get latt/long from text boxes (if populated)

        Dim dLat As Double = 0
        Dim dLong As Double = 0
        Dim cPos As Lat_Long
        Dim nPos As Lat_Long
        Dim pos As Double = 0
        Dim strSQL As String
        Dim tObj As DataSet
        Dim distn As Double = 0

        Dim gridList As New Hashtable




        ' Needs Lat1, Long1, Lat2 and Long2 to hold numbers, as written by w1_Leave and w2_Leave.
        cPos.latitude = Lat1.Text
        cPos.longitude = Long1.Text

        'set waypoint 2 as next location
        nPos.latitude = Lat2.Text
        nPos.longitude = Long2.Text
        'get distance between
        distn = GetDistance(nPos.latitude, nPos.longitude, cPos.latitude, cPos.longitude)

        'distance from a to b in latitude/longitude
        dLat = nPos.latitude - cPos.latitude
        dLong = nPos.longitude - cPos.longitude

        ' get points along the route line
        pos = 2
        ' Samples every 2 distance units strictly between the ends, in GetDistance's units. For
        ' distn = 7, p is 2/7, 4/7 and 6/7; the end points themselves and any route of 2 or less
        ' get no samples.
        Do While pos < distn
            Dim p As Double = pos / distn
            'gets lat/long for waypoints
            nPos.latitude = (dLat * p + cPos.latitude)
            nPos.longitude = (dLong * p + cPos.longitude)

            ' Latitude and longitude are interpolated linearly, then passed as (x = longitude, y =
            ' latitude).
            Dim newGrid As String = grid_ident(nPos.longitude, nPos.latitude)
            'insert or update obj
            Try
                ' Hashtable.Add throws on a repeated key, so a cell already handled skips straight
                ' to Catch and is written only once. Database errors are swallowed the same way.
                gridList.Add(newGrid, 1)
                ' The offsets follow grid_ident's layout: characters 1-3 are the ident, 5-7 the
                ' cell number and 9 the quarter letter. An off-grid point yields "N/A", "000" and
                ' a blank.
                Dim cLST As String = Mid(newGrid, 1, 3)
                Dim ident As String = Mid(newGrid, 5, 3)
                Dim cell As String = Mid(newGrid, 9, 1)
                Dim newValues As String = "v00"
                Dim newKeys As String = "'" & cLST & "'"
                Dim updatestr As String = "SET v00='" & cLST & "'"
                newValues &= ", v01"
                newKeys &= ", '" & ident & "'"
                updatestr &= ", v01='" & ident & "'"
                newValues &= ", v02"
                newKeys &= ", '" & cell & "'"
                updatestr &= ", v02='" & cell & "'"
                newValues &= ", v03"
                newKeys &= ", 'Route'"
                updatestr &= ", v03='Route'"
                newValues &= ", v04"
                newKeys &= ", '0'"
                updatestr &= ", v04='0'"
                newValues &= ", incidentName"
                newKeys &= ", '" & fixTic(myMissionName) & "'"
                newValues &= ", objType"
                newKeys &= ", 'Grid'"
                ' group is backtick-quoted because it is an SQL keyword.
                newValues &= ", `group`"
                newKeys &= ", 'Situation'"

                ' A row counts as existing when ident, cell, quarter and mission name all match.
                strSQL = "SELECT id FROM situationObjects WHERE " &
                    "v00='" & cLST & "' AND " &
                    "v01='" & ident & "' AND " &
                    "v02='" & cell & "' AND " &
                    "incidentName='" & fixTic(myMissionName) & "'"
                tObj = SQLquery(strSQL)
                ' An update rewrites only v00 to v04, while an insert also stamps the mission
                ' name, objType 'Grid' and group 'Situation'.
                If Not dataEOF(tObj) Then
                    'update
                    strSQL = "UPDATE situationObjects " & updatestr & " WHERE id=" & tObj.Tables(0).Rows(0).Item(0)
                Else
                    'new object
                    strSQL = "INSERT INTO situationObjects (" & newValues & ") VALUES (" & newKeys & ")"
                End If
                SQLexecute(strSQL)

            Catch ex As Exception

            End Try

            pos += 2
        Loop


        ' Lets pending window messages run after the loop.
        Application.DoEvents()

    End Sub


    ''' <summary>
    ''' Any choice other than index 0 shows waypoint 1's terrain and visibility lists; index 0 hides
    ''' them.
    ''' </summary>
    Private Sub cOffset1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cOffset1.SelectedIndexChanged
        ' can only be one option (routeing only)
        If cOffset1.SelectedIndex <> 0 Then
            ' use visibility and terrain dim
            w1Terrain.Visible = True
            W1visibility.Visible = True
        Else
            w1Terrain.Visible = False
            W1visibility.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same show/hide rule for waypoint 2.
    ''' </summary>
    Private Sub cOffset2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cOffset2.SelectedIndexChanged
        ' can only be one option (routeing only)
        If cOffset2.SelectedIndex <> 0 Then
            ' use visibility and terrain dim
            w2Terrain.Visible = True
            w2Visibility.Visible = True
        Else
            w2Terrain.Visible = False
            w2Visibility.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same show/hide rule for waypoint 3.
    ''' </summary>
    Private Sub cOffset3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cOffset3.SelectedIndexChanged
        ' can only be one option (routeing only)
        If cOffset3.SelectedIndex <> 0 Then
            ' use visibility and terrain dim
            w3Terrain.Visible = True
            w3Visibility.Visible = True
        Else
            w3Terrain.Visible = False
            w3Visibility.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Waypoint 3's group is usable only while w3Active is checked.
    ''' </summary>
    Private Sub w3Active_CheckedChanged(sender As Object, e As EventArgs) Handles w3Active.CheckedChanged
        'enable or disable grouping
        If w3Active.Checked Then
            w3.Enabled = True
        Else
            w3.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs when focus leaves waypoint 1's group. IsNumeric fails on empty boxes, so any blank
    ''' shows the message and leaves Lat1/Long1 unchanged.
    ''' </summary>
    Private Sub w1_Leave(sender As Object, e As EventArgs) Handles w1.Leave
        'covert degree/minutes into decmial degree for lat & long

        If Not IsNumeric(w1LatDeg.Text) Or Not IsNumeric(w1LatMin.Text) Or Not IsNumeric(w1LongDeg.Text) Or Not IsNumeric(w1LongMin.Text) Then
            MsgBox("One or more of the location entries are not numeric values!")
            Exit Sub
        End If
        ' latitude
        Lat1.Text = Format(Int(w1LatDeg.Text) + (CDbl(w1LatMin.Text) / 60), "00.0000")
        ' longitude
        Long1.Text = Format(Int(w1LongDeg.Text) + (CDbl(w1LongMin.Text) / 60), "000.0000")

    End Sub

    ''' <summary>
    ''' Same conversion for waypoint 2, writing Lat2/Long2.
    ''' </summary>
    Private Sub w2_Leave(sender As Object, e As EventArgs) Handles w2.Leave
        'covert degree/minutes into decmial degree for lat & long

        If Not IsNumeric(w2LatDeg.Text) Or Not IsNumeric(w2LatMin.Text) Or Not IsNumeric(w2LongDeg.Text) Or Not IsNumeric(w2LongMin.Text) Then
            MsgBox("One or more of the location entries are not numeric values!")
            Exit Sub
        End If
        ' latitude
        Lat2.Text = Format(Int(w2LatDeg.Text) + (CDbl(w2LatMin.Text) / 60), "00.0000")
        ' longitude
        Long2.Text = Format(Int(w2LongDeg.Text) + (CDbl(w2LongMin.Text) / 60), "000.0000")

    End Sub

    Private Sub w1_Enter(sender As Object, e As EventArgs) Handles w1.Enter

    End Sub

    Private Sub RouteName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RouteName.SelectedIndexChanged
        'get route with selected name

        If RouteName.SelectedIndex <> 0 Then
            Dim existRoute As DataSet = SQLquery("SELECT * FROM gridObjects WHERE incident='" & incident_Numbers(0) & "' AND routeName='" & fixTic(RouteName.Text) & "'")
            If Not dataEOF(existRoute) Then

            End If

        End If

    End Sub


    ''' <summary>
    ''' Closes this form.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

End Class
