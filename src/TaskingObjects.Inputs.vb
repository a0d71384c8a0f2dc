Partial Public Class TaskingObjects
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the enabled state of Button1, whose click (Button1_Click) closes the form with
    ''' DialogResult.OK.
    ''' </summary>
    Public Sub checkInputs()

        Dim complete As Integer = 1

        Dim routeProcess As Boolean = ObjectRouteSelect.Checked

        Dim gridProcess As Boolean = ObjectGridSelect.Checked
        Dim photoProcess As Boolean = ObjectPhotoSelect.Checked
        Dim leadProcess As Boolean = ObjectLeadSelect.Checked

        ' complete is 1 as assigned above, so each call leaves Button1 enabled.
        If complete = 1 Then
            Button1.Enabled = True
        Else
            Button1.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Fills the chart list and the object list, hides every type panel, locks the type choice and
    ''' fills the incident list before the form is shown.
    ''' </summary>
    Private Sub TaskingObjects_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mySearch As DataSet
        Dim myRow As DataRow


        ' GridChart, the chart box of the grid panel, gets each chart ident in sorted order.
        mySearch = SQLquery("SELECT ident FROM CHARTS ORDER BY ident")
        If dataEOF(mySearch) = False Then
            For Each myRow In mySearch.Tables(0).Rows
                GridChart.Items.Add(myRow("ident"))
            Next
        End If

        ' fillGrid lists this mission's objects and appends the blank row that grid_CellClick
        ' treats as a new object.
        fillGrid()

        ' No panel shows until a type is checked; each CheckedChanged handler then shows its own
        ' panel and hides the rest.
        ELTObject.Visible = False
        GridObject.Visible = False
        PhotoObject.Visible = False
        LeadObject.Visible = False
        RouteObject.Visible = False
        CircleObject.Visible = False
        ' The type group stays locked until a grid row is clicked.
        GroupBox10.Enabled = False

        MissionNumber.Items.Clear()
        ' The mission name goes in as item 0, ahead of its incident numbers, so the selection of
        ' index 0 below always has an item, and a save made without choosing stores the mission
        ' name as the incident.
        MissionNumber.Items.Add(myMissionName)
        ' The name passes through fixTic before it is placed inside the quoted SQL literal;
        ' incidents come back sorted and are shown in upper case.
        mySearch = SQLquery("SELECT incident FROM IncidentComplex WHERE name='" & fixTic(myMissionName) & "' order by incident")
        If dataEOF(mySearch) = False Then
            For Each myRow In mySearch.Tables(0).Rows
                MissionNumber.Items.Add(UCase(myRow("incident")))
            Next
        End If
        MissionNumber.SelectedIndex = 0
        Me.TopMost = True

    End Sub
    ''' <summary>
    ''' Every type handler acts only when its box becomes checked, since a box being unchecked
    ''' raises the same event. Each one docks its panel at 213,79, so all panels share one spot and
    ''' only one is visible at a time.
    ''' </summary>
    Private Sub ObjectRouteSelect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ObjectRouteSelect.CheckedChanged
        If ObjectRouteSelect.Checked = True Then
            RouteObject.Left = 213
            RouteObject.Top = 79
            RouteObject.Visible = True
            GridObject.Visible = False
            PhotoObject.Visible = False
            LeadObject.Visible = False
            ELTObject.Visible = False
            CircleObject.Visible = False
            ' The route name is cleared on showing the panel; grid_CellClick checks the box before
            ' it fills the fields, so a loaded name is written after this clear and survives.
            RouteName.Text = ""
        End If
    End Sub
    Private Sub ObjectPhotoSelect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ObjectPhotoSelect.CheckedChanged
        If ObjectPhotoSelect.Checked = True Then
            PhotoObject.Left = 213
            PhotoObject.Top = 79
            PhotoObject.Visible = True
            GridObject.Visible = False
            RouteObject.Visible = False
            LeadObject.Visible = False
            ELTObject.Visible = False
            CircleObject.Visible = False
        End If
    End Sub
    Private Sub ObjectGridSelect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ObjectGridSelect.CheckedChanged
        If ObjectGridSelect.Checked = True Then
            GridObject.Left = 213
            GridObject.Top = 79
            GridObject.Visible = True
            PhotoObject.Visible = False
            RouteObject.Visible = False
            LeadObject.Visible = False
            ELTObject.Visible = False
            CircleObject.Visible = False
        End If
    End Sub
    Private Sub ObjectLeadSelect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ObjectLeadSelect.CheckedChanged
        If ObjectLeadSelect.Checked = True Then
            LeadObject.Left = 213
            LeadObject.Top = 79
            LeadObject.Visible = True
            PhotoObject.Visible = False
            RouteObject.Visible = False
            GridObject.Visible = False
            ELTObject.Visible = False
            CircleObject.Visible = False
        End If
    End Sub
    Private Sub ObjectELTSelect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ObjectELTselect.CheckedChanged
        If ObjectELTselect.Checked = True Then
            ELTObject.Left = 213
            ELTObject.Top = 79
            ELTObject.Visible = True
            PhotoObject.Visible = False
            RouteObject.Visible = False
            GridObject.Visible = False
            LeadObject.Visible = False
            CircleObject.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Loads the clicked object into its panel, or opens the type choice for a new one; rowSelect
    ''' keeps the row for the save, remove and delete handlers.
    ''' </summary>
    Private Sub grid_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grid.CellClick
        Dim rowNum As Integer = e.RowIndex
        ' A click on the header has row index -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        rowSelect = e.RowIndex
        ' The last row is the blank one that fillGrid appends. Every type box is unchecked so the
        ' user must pick one, and unchecking hides no panel because the handlers act only on
        ' checking.
        If e.RowIndex = grid.RowCount - 1 Then
            GroupBox10.Enabled = True
            ObjectELTselect.Checked = False
            ObjectGridSelect.Checked = False
            ObjectPhotoSelect.Checked = False
            ObjectLeadSelect.Checked = False
            ObjectRouteSelect.Checked = False
        Else
            GroupBox10.Enabled = True
            Dim t As DataSet
            Dim myRow As DataRow
            Dim objType As Object
            ' Column 3 of the grid holds the fid and column 0 the type, as fillGrid adds them; the
            ' full stored row is fetched by fid.
            t = SQLquery("SELECT * FROM SituationObjects WHERE fid='" & fixTic(Convert.ToString(grid(3, e.RowIndex).Value)) & "'")
            If dataEOF(t) = False Then
                myRow = t.Tables(0).Rows(0)
                objType = grid(0, e.RowIndex).Value
                ' V00 onward mean different fields for each type, in the same order the save
                ' handlers pass them to saveObject (or Button7_Click for grids), so a change on
                ' one side must be matched on the other.
                Select Case objType
                    Case "Route"
                        ' Checking first raises the type handler, which shows the panel (and for a
                        ' route clears the name), before the values are written.
                        ObjectRouteSelect.Checked = True
                        RouteName.Text = myRow("V00").ToString
                        RouteWidth.Text = myRow("V01").ToString
                        RouteStatus.Text = myRow("V02").ToString
                        RouteStartLatDeg.Text = myRow("V03").ToString
                        RouteStartLatMin.Text = myRow("V04").ToString
                        RouteStartLongDeg.Text = myRow("V05").ToString
                        RouteStartLongMin.Text = myRow("V06").ToString
                        RouteEndLatDeg.Text = myRow("V07").ToString
                        RouteEndLatMin.Text = myRow("V08").ToString
                        RouteEndLongDeg.Text = myRow("V09").ToString
                        RouteEndLongMin.Text = myRow("V10").ToString
                        RoutePOD.Text = myRow("V11").ToString
                    Case "Grid"
                        ObjectGridSelect.Checked = True
                        GridChart.Text = myRow("V00").ToString
                        GridNumber.Text = myRow("V01").ToString
                        GridSubs.Text = myRow("V02").ToString
                        GridStatus.Text = myRow("V03").ToString
                        GridPOD.Text = myRow("V04").ToString
                    Case "Photo"
                        ObjectPhotoSelect.Checked = True
                        PhotoTasking.Text = myRow("V00").ToString
                        PhotoSize.Text = myRow("V01").ToString
                        PhotoStatus.Text = myRow("V02").ToString
                        PhotoLatDeg.Text = myRow("V03").ToString
                        PhotoLatMin.Text = myRow("V04").ToString
                        PhotoLongDeg.Text = myRow("V05").ToString
                        PhotoLongMin.Text = myRow("V06").ToString
                    Case "Lead"
                        ObjectLeadSelect.Checked = True
                        LeadID.Text = myRow("V00").ToString
                        LeadType.Text = myRow("V01").ToString
                        LeadTime.Text = myRow("V02").ToString
                        LeadStatus.Text = myRow("V03").ToString
                        LeadLatDeg.Text = myRow("V04").ToString
                        LeadLatMin.Text = myRow("V05").ToString
                        LeadLongDeg.Text = myRow("V06").ToString
                        LeadLongMin.Text = myRow("V07").ToString
                    Case "ELT"
                        ObjectELTselect.Checked = True
                        ELTfreq.Text = myRow("V00").ToString
                        ELTalt.Text = myRow("V01").ToString
                        ELTtime.Text = myRow("V02").ToString
                        ELTlatDeg.Text = myRow("V03").ToString
                        ELTlatMin.Text = myRow("V04").ToString
                        ELTlongDeg.Text = myRow("V05").ToString
                        ELTlongMin.Text = myRow("V06").ToString
                    ' A pin checks the flag box and so opens the shared circle panel, with
                    ' ComboBox1 in place of the radius box; DoEvents lets the form process pending
                    ' messages before the fields fill.
                    Case "Pin"
                        ObjectFlagSelect.Checked = True
                        Application.DoEvents()
                        CircleName.Text = myRow("V00").ToString
                        CircleRadius.Text = myRow("V01").ToString
                        CircleColor.Text = myRow("V02").ToString
                        CircleLatitudeDeg.Text = myRow("V03").ToString
                        CircleLatitudeMin.Text = myRow("V04").ToString
                        CircleLongitudeDeg.Text = myRow("V05").ToString
                        CircleLognitudeMin.Text = myRow("V06").ToString
                        CircleDescription.Text = myRow("V07").ToString
                    ' The circle has the same layout as the pin, plus its line width in V08.
                    Case "Circle"
                        ObjectCircleSelect.Checked = True
                        Application.DoEvents()
                        CircleName.Text = myRow("V00").ToString
                        CircleRadius.Text = myRow("V01").ToString
                        CircleColor.Text = myRow("V02").ToString
                        CircleLatitudeDeg.Text = myRow("V03").ToString
                        CircleLatitudeMin.Text = myRow("V04").ToString
                        CircleLongitudeDeg.Text = myRow("V05").ToString
                        CircleLognitudeMin.Text = myRow("V06").ToString
                        CircleDescription.Text = myRow("V07").ToString
                        CircleLineWidth.Text = myRow("V08").ToString
                    ' A flag puts V01 in ComboBox1, whose selection is copied into CircleRadius.
                    Case "Flag"
                        ObjectFlagSelect.Checked = True
                        Application.DoEvents()
                        CircleName.Text = myRow("V00").ToString
                        ComboBox1.Text = myRow("V01").ToString
                        CircleColor.Text = myRow("V02").ToString
                        CircleLatitudeDeg.Text = myRow("V03").ToString
                        CircleLatitudeMin.Text = myRow("V04").ToString
                        CircleLongitudeDeg.Text = myRow("V05").ToString
                        CircleLognitudeMin.Text = myRow("V06").ToString
                        CircleDescription.Text = myRow("V07").ToString
                        CircleLineWidth.Text = myRow("V08").ToString
                    ' A row whose type matches no case is deleted by its fid, and the list is
                    ' rebuilt.
                    Case Else
                        SQLexecute("DELETE FROM SituationObjects WHERE fid='" & fixTic(Convert.ToString(grid(3, e.RowIndex).Value)) & "'")
                        fillGrid()
                End Select
            End If
            ' The type group is locked again, so a stored object keeps its type; only the blank
            ' row leaves the choice open.
            GroupBox10.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Saves the grid panel. A numeric fid in the selected row means a stored grid and an UPDATE;
    ''' anything else means a new row and an INSERT. Each panel value passes through fixBlank and is
    ''' joined into the statement as returned, without added quotes.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim tempField As String = ""
        Dim tempData As String = ""
        Dim tempVals As String = ""
        If IsNumeric(grid(3, rowSelect).Value) = True Then
            tempVals = "V00=" & fixBlank(GridChart.Text)
            tempVals = tempVals & ", V01=" & fixBlank(GridNumber.Text)
            tempVals = tempVals & ", V02=" & fixBlank(GridSubs.Text)
            tempVals = tempVals & ", V03=" & fixBlank(GridStatus.Text)
            tempVals = tempVals & ", V04=" & fixBlank(GridPOD.Text)
            ' modified holds the current time as a Windows file time.
            tempVals = tempVals & ", modified='" & Now.ToFileTimeUtc & "'"
            SQLexecute("UPDATE SituationObjects SET " & tempVals & " WHERE fid='" & grid(3, rowSelect).Value & "'")
        Else
            ' The new fid is the current UTC file time, a count of 100-nanosecond ticks since 1601
            ' (an 18-digit number today). It is written into the grid cell first so that the
            ' INSERT and the file rebuild below use the same value, and IsNumeric accepts it at
            ' the next save of this row.
            grid(3, rowSelect).Value = Now.ToFileTimeUtc.ToString
            tempField = "V00"
            tempData = fixBlank(GridChart.Text)
            tempField &= ", V01"
            tempData &= ", " & fixBlank(GridNumber.Text)
            tempField &= ", V02"
            tempData &= ", " & fixBlank(GridSubs.Text)
            tempField &= ", V03"
            tempData &= ", " & fixBlank(GridStatus.Text)
            tempField &= ", V04"
            tempData &= ", " & fixBlank(GridPOD.Text)
            ' Besides the five grid values, the insert stores the selected incident, the mission
            ' name, the tasking text, the type Grid and the group Situation.
            tempField &= ", incident"
            tempData &= ", '" & fixTic(MissionNumber.Text) & "'"
            tempField &= ", incidentName"
            tempData &= ", '" & fixTic(myMissionName) & "'"
            tempField &= ", tasking"
            tempData &= ", '" & fixTic(tasking.Text) & "'"
            tempField &= ", objType"
            tempData &= ", 'Grid'"
            tempField &= ", modified"
            tempData &= ", '" & Now.ToFileTimeUtc & "'"
            tempField &= ", fid"
            tempData &= ", '" & grid(3, rowSelect).Value & "'"
            ' Backticks quote the column name group, a reserved word in SQL.
            tempField &= ", `group`"
            tempData &= ", 'Situation'"
            SQLexecute("INSERT INTO SituationObjects (" & tempField & ") VALUES (" & tempData & ")")
        End If
        GridChart.Text = ""
        GridNumber.Text = ""
        ' The subsection and status lists are reset by clearing their selection rather than their
        ' text.
        GridSubs.SelectedIndex = -1
        GridStatus.SelectedIndex = -1
        GridPOD.Text = ""
        ' Only the ICS-201 SKETCH tasking rebuilds the situation files here, and only for this
        ' fid; saveObject rebuilds them on every save.
        If tasking.Text = "ICS-201 SKETCH" Then
            buildSituationFiles("fid='" & grid(3, rowSelect).Value & "' AND ")
        End If

        fillGrid()
        GroupBox10.Enabled = False
    End Sub
    Private Sub objLineLatDeg0_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub objLineLatDeg0_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        checkInputs()
    End Sub
    Private Sub objLineLatMin0_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Removes the selected row from the grid only, not from the table: the cells of each later row
    ''' move up one and the last row is dropped. With five rows and rowSelect 1, rows 2 to 4 are
    ''' copied into 1 to 3 and RowCount becomes 4. The Lead, Photo and ELT save buttons are disabled
    ''' first.
    ''' </summary>
    Public Sub removeRow()
        Button3.Enabled = False
        Button4.Enabled = False
        Button5.Enabled = False
        ' The last row has nothing below it, so shrinking the count alone removes it.
        If rowSelect = grid.RowCount - 1 Then
            grid.RowCount -= 1
            Exit Sub
        End If
        Dim a As Integer, b As Integer
        For a = rowSelect + 1 To grid.RowCount - 1
            For b = 0 To grid.Columns.Count - 1
                grid(b, a - 1).Value = grid(b, a).Value
            Next b
        Next a
        grid.RowCount -= 1
    End Sub
    ''' <summary>
    ''' The argument order fixes the V columns: the lead's ID goes to V00 and its position to V04
    ''' through V07, which is why fillGrid reads a lead's location from V04.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        saveObject("Lead", LeadID.Text, LeadType.Text, LeadTime.Text, LeadStatus.Text, LeadLatDeg.Text, LeadLatMin.Text, LeadLongDeg.Text, LeadLongMin.Text)
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Photo values go to V00 through V06, with the position in V03 to V06.
        saveObject("Photo", PhotoTasking.Text, PhotoSize.Text, PhotoStatus.Text, PhotoLatDeg.Text, PhotoLatMin.Text, PhotoLongDeg.Text, PhotoLongMin.Text)
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' ELT frequency goes to V00, altitude to V01, time to V02 and the position to V03 through
        ' V06.
        saveObject("ELT", ELTfreq.Text, ELTalt.Text, ELTtime.Text, ELTlatDeg.Text, ELTlatMin.Text, ELTlongDeg.Text, ELTlongMin.Text)
    End Sub

End Class
