Partial Public Class TargetRequest
    ''' <summary>
    ''' Save is allowed once a target is named and located: a SAR grid section, or coordinates or
    ''' an address for the other types.
    ''' </summary>
    Private Function checkForButton1() As Boolean
        ' The "New ..." entry only opens the naming dialog, so neither it nor an empty selection
        ' counts as a named target.
        If TargetSelector.Text = "" Or TargetSelector.Text = "New ..." Then Return False
        ' For SAR only the grid section is checked, so coordinates or an address alone never
        ' enable Save for a SAR target; for every other type, either of the two is enough.
        If SAR.Checked Then Return GridSection.Text <> ""
        Return coordinates.Text <> "" Or Address.Text <> ""
    End Function

    ''' <summary>
    ''' "New ..." asks for the new target's name; any other name loads that target into the form.
    ''' Nothing is loaded while the spreadsheet import holds TargetselectorLock.
    ''' </summary>
    Private Sub Targetselector_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TargetSelector.SelectedIndexChanged
        ' Setting SelectedIndex to -1 below re-enters this handler with empty text, and this check
        ' ends that second call at once.
        If TargetselectorLock Or TargetSelector.Text = "" Then Exit Sub
        If TargetSelector.Text = "New ..." Then
            Dim f As New newTarget
            f.Label1.Text = "Enter a descriptive short name for this target."
            f.Text = "New Target"
            ' Both conditions must hold: pressing OK with an empty name is treated the same as
            ' cancelling.
            If f.ShowDialog = DialogResult.OK And f.NewName.Text <> "" Then
                ' The new name goes to the top of the list. Selecting it re-enters this handler
                ' with that name, which then runs the lookup and the Save check below.
                TargetSelector.Items.Insert(0, f.NewName.Text)
                TargetSelector.SelectedIndex = 0
            Else
                ' Clears the selection so "New ..." does not stay chosen after a cancel.
                TargetSelector.SelectedIndex = -1
            End If
            f.Dispose()
            Exit Sub
        End If
        ' The lookup is scoped to the mission shown in MissionNumber, and only the first matching
        ' row is used.
        Dim rows As DataTable = situationQuery("SELECT * FROM Targets WHERE incident=@p0 AND targetName=@p1", MissionNumber.Text, TargetSelector.Text)
        If rows.Rows.Count > 0 Then
            Dim dr As DataRow = rows.Rows(0)
            ' Any stored type outside the five listed, including an empty one, loads as Photo.
            Select Case dr!type.ToString
                Case "SAR" : SAR.Checked = True
                Case "Transport" : Transport.Checked = True
                Case "Comm" : Comm.Checked = True
                Case "ImpactAssessment" : impactAssesssment.Checked = True
                Case "Other" : Other.Checked = True
                Case Else : Photo.Checked = True
            End Select
            ' Only the exact value "Ground" selects a ground resource; anything else, including
            ' empty, selects Air.
            GroundResource.Checked = dr!resource.ToString = "Ground"
            AirResource.Checked = Not GroundResource.Checked
            targetFID.Text = dr!fid.ToString
            Customerselector.Text = dr!organization.ToString
            Contact.Text = dr!contact.ToString
            eMail.Text = dr!email.ToString
            Phone.Text = dr!phone.ToString
            Priority.Text = dr!priority.ToString
            ' A missing or non-date value leaves the box holding whatever it showed before,
            ' possibly a value from the previously loaded target.
            If IsDate(dr!received) Then Received.Text = Format(dr!received, "MM/dd/yyyy HH:mm")
            If IsDate(dr!desired) Then Desired.Text = Format(dr!desired, "MM/dd/yyyy HH:mm")
            Deliveryinstructions.Text = dr!delivery.ToString
            objective.Text = dr!objective.ToString
            Sector.Text = dr!sector.ToString
            Address.Text = dr!address.ToString
            City.Text = dr!city.ToString
            State.Text = dr!state.ToString
            zip.Text = dr!zip.ToString
            fullAddressVal.Text = dr!fulladdressval.ToString
            accuracy.Text = dr!quality.ToString
            GridChart.Text = dr!chart.ToString
            GridNumber.Text = dr!Grid.ToString
            GridSection.Text = dr!section.ToString
            ' The stored latitude and longitude go whole into the degree boxes and the minute
            ' boxes are emptied. The latitude box's focus-loss handler is then run directly, with
            ' no sender or event arguments.
            latDegrees.Text = dr!latitude.ToString
            latMinutes.Text = ""
            longDegrees.Text = dr!longitude.ToString
            longMinutes.Text = ""
            latDegrees_LostFocus(Nothing, Nothing)
        End If
        ' Runs whether or not a row was found, so a name with no stored target can still be saved
        ' once its location is filled in.
        Button1.Enabled = checkForButton1()
    End Sub

    ''' <summary>
    ''' Puts the chosen template's objective text into the objective box; "New ..." stores a new
    ''' template of the form's type (Grid for SAR, else Photo).
    ''' </summary>
    Private Sub objectiveSelector_SelectedIndexChanged(sender As Object, e As EventArgs) Handles objectiveSelector.SelectedIndexChanged
        ' The template type follows the SAR button at the moment of selection: SAR uses Grid
        ' templates, and every other type uses Photo.
        Dim type As String = If(SAR.Checked, "Grid", "Photo")
        If objectiveSelector.Text = "New ..." Then
            Dim f As New newTarget
            f.Label1.Text = "Enter a short name for this objective template and its instructions."
            f.Text = "New Objective Template"
            f.Panel2.Visible = True
            f.Height = 392
            If f.ShowDialog = DialogResult.OK And f.NewName.Text <> "" Then
                ' New templates are always stored with resource 'Air', matching the lookup below.
                situationQuery("INSERT INTO targetTemplate (resource, type, title, objective) VALUES ('Air', @p0, @p1, @p2)", type, f.NewName.Text, f.instructions.Text)
                ' The list is refilled first so that the new title exists as an item before it is
                ' selected by name.
                fillObjectiveTemplates(type)
                objectiveSelector.Text = f.NewName.Text
            End If
            f.Dispose()
        ElseIf objectiveSelector.Text <> "" Then
            Dim rows As DataTable = situationQuery("SELECT objective FROM targetTemplate WHERE resource='Air' AND type=@p0 AND title=@p1", type, objectiveSelector.Text)
            ' With no matching template, the objective box is left as it was.
            If rows.Rows.Count > 0 Then objective.Text = rows.Rows(0)!objective.ToString
        End If
    End Sub

    ''' <summary>The target and delivery lists follow the chosen mission.</summary>
    Private Sub MissionNumber_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MissionNumber.SelectedIndexChanged
        fillTargetNames()
    End Sub

    ''' <summary>The grid cell and the accuracy decide whether the target can be saved.</summary>
    Private Sub Grid_LostFocus(sender As Object, e As EventArgs) Handles GridChart.GotFocus, GridChart.KeyPress, GridChart.LostFocus, GridNumber.GotFocus, GridNumber.KeyPress, GridNumber.LostFocus, GridSection.LostFocus, accuracy.SelectedIndexChanged
        Button1.Enabled = checkForButton1()
    End Sub

    ''' <summary>
    ''' The list is refreshed from the current mission first, so names saved since the window opened
    ''' also appear.
    ''' </summary>
    Private Sub ShowExistingTargetsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowExistingTargetsToolStripMenuItem.Click
        fillTargetNames()
        ' Shows one target name per line and leaves out the "New ..." placeholder.
        MsgBox(String.Join(vbCrLf, TargetSelector.Items.Cast(Of String).Where(Function(t) t <> "New ...")), , "Existing Targets - " & MissionNumber.Text)
    End Sub

    Private Sub SpreadsheetRequirementsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpreadsheetRequirementsToolStripMenuItem.Click
        ' Only describes the layout; reading the file is done elsewhere.
        MsgBox("The first row of the spreadsheet names its columns, one target per row after it:" & vbCrLf & "NAME, AIR/GND, TYPE, ADDRESS, CITY, STATE, CUSTOMER, PRIORITY, LATITUDE, LONGITUDE, SECTOR, REMARKS, EXPECTED." & vbCrLf & "Other columns are ignored. Save it as a CSV file beside the spreadsheet, with the same name.", , "Spreadsheet Requirements")
    End Sub

    ''' <summary>The targets saved since the window opened (or since the list was cleared).</summary>
    Private Sub ClearActiveTargetListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearActiveTargetListToolStripMenuItem.Click
        ' Keeps only the header line and its line break. InStr gives the position of the CR, and
        ' one more character takes the LF. For a 10-character header, CR is at 11, so 12
        ' characters are kept.
        outputSheet = Mid(outputSheet, 1, InStr(outputSheet, vbCrLf) + 1)
    End Sub

    Private Sub CreateSpreadsheetFormCurrentTargetsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreateSpreadsheetFormCurrentTargetsToolStripMenuItem.Click
        Dim save As New SaveFileDialog With {.Filter = "csv|*.csv", .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)}
        If save.ShowDialog = DialogResult.OK Then
            ' Writes the accumulated text exactly as held and replaces any existing file of that
            ' name; cancelling writes nothing.
            IO.File.WriteAllText(save.FileName, outputSheet)
        End If
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Close()
    End Sub
End Class
