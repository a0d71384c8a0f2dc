Partial Public Class TaskingObjects
    ''' <summary>
    ''' Lists the mission's situation objects of the types this editor has a panel for, with a
    ''' blank last row for a new object.
    ''' </summary>
    Private Sub fillGrid()
        grid.Rows.Clear()
        ' Rows match by mission name or incident (@p0 serves both), or by an incident in
        ' incident_Numbers, which is joined with commas for FIND_IN_SET. Only the eight types that
        ' grid_CellClick loads are listed, sorted by type then V00.
        For Each row As DataRow In situationQuery("SELECT * FROM SituationObjects WHERE (incidentName=@p0 OR incident=@p0 OR FIND_IN_SET(incident, @p1)) AND objType IN ('Route','Grid','Photo','Lead','ELT','Pin','Circle','Flag') ORDER BY objType, V00", myMissionName, String.Join(",", incident_Numbers)).Rows
            ' A lead keeps its time and status in V02 and V03, so its position starts at V04;
            ' every other type starts at V03. For a photo, at = 3 gives "V03° V04'N V05° V06'W",
            ' with the hemispheres fixed as north and west.
            Dim at As Integer = If(row("objType").ToString = "Lead", 4, 3)
            Dim location As String = row("V" & at.ToString("00")).ToString & Chr(176) & " " & row("V" & (at + 1).ToString("00")).ToString & "'N " &
                                     row("V" & (at + 2).ToString("00")).ToString & Chr(176) & " " & row("V" & (at + 3).ToString("00")).ToString & "'W"
            ' A grid shows its sections from V02 and v11 instead of a position.
            If row("objType").ToString = "Grid" Then location = "Sections: " & row("V02").ToString & row("v11").ToString
            ' The columns are type, name (a grid adds its number from V01), location and fid; the
            ' other handlers read the type from column 0 and the fid from column 3.
            grid.Rows.Add(row("objType").ToString, row("V00").ToString & If(row("objType").ToString = "Grid", " " & row("V01").ToString, ""), location, row("fid").ToString)
        Next
        grid.Rows.Add()
    End Sub

    ''' <summary>
    ''' Stores the object of the open panel as Button7_Click stores a grid: the selected row's
    ''' object is updated by its fid, or a new one is inserted for the mission; the values go to
    ''' V00, V01 ... in order. Then the situation files are rebuilt and the list filled again.
    ''' </summary>
    Private Sub saveObject(ByVal objType As String, ByVal ParamArray values() As String)
        Dim fid As String = Convert.ToString(grid(3, rowSelect).Value)
        ' The blank row has no fid, so a file-time fid is made and a skeleton row is inserted with
        ' the mission fields; the UPDATE below then fills the type and values, the same path an
        ' existing object takes.
        If Not IsNumeric(fid) Then
            fid = Now.ToFileTimeUtc.ToString
            situationQuery("INSERT INTO SituationObjects (incident, incidentName, tasking, `group`, fid) VALUES (@p0, @p1, @p2, 'Situation', @p3)", MissionNumber.Text, myMissionName, tasking.Text, fid)
        End If
        Dim sql As String = "UPDATE SituationObjects SET objType=@p0, modified=@p1"
        Dim args As New List(Of Object) From {objType, Now.ToFileTimeUtc}
        For x As Integer = 0 To values.Length - 1
            ' Parameters continue after the two fixed ones: for a lead's eight values this gives
            ' V00=@p2 through V07=@p9, and the fid becomes @p10.
            sql &= ", V" & x.ToString("00") & "=@p" & args.Count
            ' Empty text is passed as Nothing instead of an empty string.
            args.Add(If(values(x) = "", Nothing, values(x)))
        Next
        sql &= " WHERE fid=@p" & args.Count
        args.Add(fid)
        situationQuery(sql, args.ToArray)
        ' The filter ends in AND for buildSituationFiles; Button8 and the delete handler pass an
        ' empty string instead.
        buildSituationFiles("fid='" & fid & "' AND ")
        fillGrid()
        GroupBox10.Enabled = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, ExitToolStripMenuItem.Click
        ' Setting DialogResult closes the form when it was shown as a dialog; the Exit menu item
        ' shares this handler.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        buildSituationFiles("")
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        saveObject("Route", RouteName.Text, RouteWidth.Text, RouteStatus.Text, RouteStartLatDeg.Text, RouteStartLatMin.Text, RouteStartLongDeg.Text, RouteStartLongMin.Text,
                   RouteEndLatDeg.Text, RouteEndLatMin.Text, RouteEndLongDeg.Text, RouteEndLongMin.Text, RoutePOD.Text)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The circle panel saves nine values, with the line width in V08. The type is Circle when
        ' the circle box is checked and Pin otherwise, so a flag selection is stored as Pin.
        saveObject(If(ObjectCircleSelect.Checked, "Circle", "Pin"), CircleName.Text, CircleRadius.Text, CircleColor.Text, CircleLatitudeDeg.Text, CircleLatitudeMin.Text,
                   CircleLongitudeDeg.Text, CircleLognitudeMin.Text, CircleDescription.Text, CircleLineWidth.Text)
    End Sub

    Private Sub RemoveSelectedObjectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveSelectedObjectToolStripMenuItem.Click, Button9.Click
        situationQuery("DELETE FROM SituationObjects WHERE fid=@p0", Convert.ToString(grid(3, rowSelect).Value))
        buildSituationFiles("")
        fillGrid()
    End Sub

    ''' <summary>
    ''' The circle and the pin share one panel: a pin takes its colour list (ComboBox1) where the
    ''' circle has its radius.
    ''' </summary>
    Private Sub ObjectCircleSelect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ObjectCircleSelect.CheckedChanged, ObjectFlagSelect.CheckedChanged
        ' sender is read late-bound. Both boxes share this handler; the radius box shows only for
        ' a circle and ComboBox1 only for a flag.
        If sender.Checked = True Then
            CircleObject.Left = 213
            CircleObject.Top = 79
            CircleObject.Visible = True
            CircleRadius.Visible = ObjectCircleSelect.Checked
            ComboBox1.Visible = ObjectFlagSelect.Checked
            PhotoObject.Visible = False
            RouteObject.Visible = False
            GridObject.Visible = False
            LeadObject.Visible = False
            ELTObject.Visible = False
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' The flag's choice is copied into the hidden radius box, so it is saved as V01.
        CircleRadius.Text = ComboBox1.Text
    End Sub

    Private Sub Degrees_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CircleLatitudeDeg.LostFocus, CircleLongitudeDeg.LostFocus, ELTlatDeg.LostFocus, ELTlongDeg.LostFocus, LeadLatDeg.LostFocus, LeadLongDeg.LostFocus, PhotoLatDeg.LostFocus, PhotoLongDeg.LostFocus
        ' The paired minutes box is found by name. Deg becomes Min, so ELTlatDeg pairs with
        ' ELTlatMin, and the circle's longitude name is mapped to its control's spelling,
        ' CircleLognitudeMin. Indexing with (0) throws if no control matches.
        readDegree(sender, Controls.Find(sender.Name.Replace("Deg", "Min").Replace("CircleLongitudeMin", "CircleLognitudeMin"), True)(0))
    End Sub

    ''' <summary>
    ''' The start latitude box also takes an airport ID, whose position fills the start point.
    ''' </summary>
    Private Sub RouteStartLatDeg_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RouteStartLatDeg.LostFocus
        ' A number or a blank is read as a degree as usual; any other text is taken as an airport
        ' ident.
        If IsNumeric(RouteStartLatDeg.Text) Or RouteStartLatDeg.Text = "" Then
            readDegree(RouteStartLatDeg, RouteStartLatMin)
            Exit Sub
        End If
        Dim airport As String = UCase(RouteStartLatDeg.Text)
        ' A four-letter ident starting with K loses the K, so KABC is looked up as ABC.
        If Mid(airport, 1, 1) = "K" And Len(airport) = 4 Then airport = Mid(airport, 2)
        Dim ds As DataTable = situationQuery("SELECT latitude, longitude FROM PUBARPTS WHERE ident=@p0", airport)
        ' An unknown ident leaves the typed text in place.
        If ds.Rows.Count = 0 Then Exit Sub
        ' degree2degMin gives the degrees part with False and the minutes part with True.
        RouteStartLatDeg.Text = degree2degMin(ds.Rows(0)("latitude"), False)
        RouteStartLatMin.Text = degree2degMin(ds.Rows(0)("latitude"), True)
        RouteStartLongDeg.Text = degree2degMin(ds.Rows(0)("longitude"), False)
        RouteStartLongMin.Text = degree2degMin(ds.Rows(0)("longitude"), True)
    End Sub

    Private Sub CircleLineWidth_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CircleLineWidth.LostFocus
        If Not IsNumeric(CircleLineWidth.Text) Then CircleLineWidth.Text = ""
    End Sub

    Private Sub LeadTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LeadTime.Click, ELTtime.Click
        ' An empty time box gets the current local time when clicked.
        If sender.Text = "" Then sender.Text = Format(Now, "MM/dd/yy HH:mm")
    End Sub

    Private Sub PhotoObject_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PhotoObject.Enter
        ' Entering the photo panel fills an empty size with 1.0 and an empty status with Queued.
        If PhotoSize.Text = "" Then PhotoSize.Text = "1.0"
        If PhotoStatus.Text = "" Then PhotoStatus.Text = "Queued"
    End Sub
End Class
