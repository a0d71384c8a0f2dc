Imports System.IO

Public Class TaskingObjectsTests
    ''' <summary>Opens the editor for a new mission as its callers do (cloud folder, situation layer shown).</summary>
    Private Shared Function OpenEditor() As TaskingObjects
        ' DropBoxPath is the Cloud setting joined to the new mission's name; the object KML files
        ' are written and removed there.
        SituationData()
        NewMission("99M0001")
        DropBoxPath = r.GetSetting("SituationUnit", "Values", "Cloud", "") & "\" & myMissionName
        displaySituation = True
        Dim editor As New TaskingObjects
        editor.tasking.Text = "SITUATION OBJECTS"
        Return editor
    End Function

    <Fact>
    Public Sub ObjectsAreListedOpenedSavedAndRemoved()
        Dim editor = OpenEditor()
        ' The Photo object sits at 39° 30', 119° 45' with fid '11', so its row can be found again.
        SQLexecute("INSERT INTO SituationObjects (incident, objType, `group`, V00, V01, V02, V03, V04, V05, V06, fid) VALUES ('" & myMissionName & "', 'Photo', 'Situation', 'Bridge', '1.0', 'Queued', '39', '30', '119', '45', '11')")
        editor.Show()
        CallPrivate(editor, "grid_CellClick", editor.grid, New DataGridViewCellEventArgs(0, RowOf(editor.grid, "Photo")))
        Assert.Equal("Bridge", editor.PhotoTasking.Text)
        Assert.False(dataEOF(SQLquery("SELECT id FROM SituationObjects WHERE fid='11'")))
        CallPrivate(editor, "grid_CellClick", editor.grid, New DataGridViewCellEventArgs(0, editor.grid.RowCount - 1))
        editor.ObjectLeadSelect.Checked = True
        editor.LeadID.Text = "L1" : editor.LeadLatDeg.Text = "39.5" : editor.LeadLongDeg.Text = "119" : editor.LeadLongMin.Text = "15"
        CallPrivate(editor, "Degrees_LostFocus", editor.LeadLatDeg, EventArgs.Empty)
        CallPrivate(editor, "Button3_Click")
        Assert.Contains("-119.250000,39.500000", File.ReadAllText(DropBoxPath & "/Lead - L1.kml"))
        CallPrivate(editor, "grid_CellClick", editor.grid, New DataGridViewCellEventArgs(0, RowOf(editor.grid, "Lead")))
        ' The 0.5 degree typed into the degrees box is kept as 39 degrees and 30 minutes, shown
        ' with four decimals.
        Assert.Equal("30.0000", editor.LeadLatMin.Text)
        ' Removing the lead deletes both its row and its KML file.
        CallPrivate(editor, "RemoveSelectedObjectToolStripMenuItem_Click")
        Assert.True(dataEOF(SQLquery("SELECT id FROM SituationObjects WHERE objType='Lead' AND incidentName='" & myMissionName & "'")))
        Assert.False(File.Exists(DropBoxPath & "/Lead - L1.kml"))
        editor.Close()
    End Sub

    <Fact>
    Public Sub PinPanelTimeBoxAndAirportStartPointFillTheirFields()
        Dim editor = OpenEditor()
        ' The airport is added only when missing, so reruns against the same database don't
        ' duplicate it.
        SQLexecute("INSERT INTO PUBARPTS (ident, latitude, longitude) SELECT 'ZZR', 39.5, 119.75 FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM PUBARPTS WHERE ident='ZZR')")
        editor.Show()
        editor.ObjectFlagSelect.Checked = True
        ' Choosing a flag shows the circle and colour pickers and hides the radius box, which then
        ' takes the chosen colour name.
        Assert.True(editor.CircleObject.Visible And editor.ComboBox1.Visible And Not editor.CircleRadius.Visible)
        editor.ComboBox1.Text = "Red"
        Assert.Equal("Red", editor.CircleRadius.Text)
        CallPrivate(editor, "LeadTime_Click", editor.LeadTime, EventArgs.Empty)
        Assert.True(IsDate(editor.LeadTime.Text))
        ' A four-letter code starting with K resolves to airport ZZR. Its 39.5 latitude fills 39°
        ' 30', and its longitude degrees fill 119.
        editor.RouteStartLatDeg.Text = "KZZR"
        CallPrivate(editor, "RouteStartLatDeg_LostFocus")
        Assert.Equal({"39", "30", "119"}, {editor.RouteStartLatDeg.Text, editor.RouteStartLatMin.Text, editor.RouteStartLongDeg.Text})
        editor.Close()
    End Sub
End Class
