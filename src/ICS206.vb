' Edits the ICS206 table one field at a time, in the row whose baseName equals the facility picked
' in medFacilityName, and links that facility to the selected base through ICS206Alias rows keyed
' by incident and facility. Choosing a base looks up its alias, clears the form with clearForm and
' reloads it with showForm; choosing or creating a facility rewrites the alias and reloads. Each
' text box and check box saves itself on LostFocus, comparing against the value kept in the shared
' lastValue field on GotFocus, and inserts the row on the first save if none exists. The FileNames
' dictionary is read in both directions between column names and control names. printICS206 is
' called from the menu and again when the form closes.
Imports itextsharp.text.pdf
Imports itextsharp.text

Public Class ICS206
    ''' <summary>
    ''' Holds the value of the control that last got focus, as its text or as "True"/"False" for
    ''' check boxes; the LostFocus handlers compare against it to skip writes when nothing changed.
    ''' All fields and the base combo box share it, so it only means something between one control's
    ''' own GotFocus and LostFocus.
    ''' </summary>
    Public lastValue As String = ""

    ''' <summary>
    ''' Fills both combo boxes and selects the facility already linked to the current base for this
    ''' incident. The facility list is every distinct baseName saved in ICS206, across all
    ''' incidents, followed by the "New ..." placeholder, which always sits last.
    ''' </summary>
    Private Sub MedicalPlan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ICS206_Active = False
        Dim roles As DataSet
        FillFacilities(baseName, "")

        ' Facility names come from rows already saved in ICS206, so a name created through
        ' medFacilityName_Click only shows up on later loads once a field for it has been saved.
        roles = SQLquery("SELECT baseName FROM ICS206 GROUP BY baseName ORDER BY basename")

        medFacilityName.Items.Clear()
        If Not dataEOF(roles) Then
            For Each x In roles.Tables(0).Rows
                medFacilityName.Items.Add(x("baseName"))
            Next
        End If
        medFacilityName.Items.Add("New ...")

        ' If several alias rows match the incident and base, only the first returned is used.
        roles = SQLquery("SELECT MedName FROM ICS206Alias WHERE incident='" & fixTic(myMissionName) & "' AND facility='" & fixTic(baseName.Text) & "'")
        If Not dataEOF(roles) Then
            medFacilityName.Text = roles.Tables(0).Rows(0)(0)
        Else
            medFacilityName.Text = "New ..."
        End If
        clearForm()

        ' medFacilityName.Text was just set to either an alias or "New ...", so this only depends
        ' on a base being selected. The call loads the saved plan and enables the sections
        ' unless the placeholder is selected.
        If baseName.Text <> "" And medFacilityName.Text <> "" Then
            BaseName_SelectedIndexChanged(Nothing, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Resets every field to empty or unchecked without touching the database. Callers run it
    ''' before showForm because showForm skips NULL columns, and without this those fields would
    ''' keep the previous facility's values.
    ''' </summary>
    Public Sub clearForm()
        AidContact1.Text = ""
        AidContact2.Text = ""
        AidContact3.Text = ""
        AidLoc1.Text = ""
        AidLoc2.Text = ""
        AidLoc3.Text = ""
        AidName1.Text = ""
        AidName2.Text = ""
        AidName3.Text = ""
        AidPara1.Checked = False
        AidPara2.Checked = False
        AidPara3.Checked = False
        TransContact1.Text = ""
        TransContact2.Text = ""
        TransLoc1.Text = ""
        TransLoc2.Text = ""
        TransName1.Text = ""
        TransName2.Text = ""
        ALS1.Checked = False
        ALS2.Checked = False
        BLS1.Checked = False
        BLS2.Checked = False
        HosBurn1.Checked = False
        HosBurn2.Checked = False
        HosBurn3.Checked = False
        HosBurn4.Checked = False
        HosContact1.Text = ""
        HosContact2.Text = ""
        HosContact3.Text = ""
        HosContact4.Text = ""
        HosHelo1.Checked = False
        HosHelo2.Checked = False
        HosHelo3.Checked = False
        HosHelo4.Checked = False
        HosLevel1.Text = ""
        HosLevel2.Text = ""
        HosLevel3.Text = ""
        HosLevel4.Text = ""
        HosLoc1.Text = ""
        HosLoc2.Text = ""
        HosLoc3.Text = ""
        HosLoc4.Text = ""
        HosName1.Text = ""
        HosName2.Text = ""
        HosName3.Text = ""
        HosName4.Text = ""
        HosAir1.Text = ""
        HosAir2.Text = ""
        HosAir3.Text = ""
        HosAir4.Text = ""
        HosGnd1.Text = ""
        HosGnd2.Text = ""
        HosGnd3.Text = ""
        HosGnd4.Text = ""
        Procedures.Text = ""
    End Sub
    Public Sub showForm()
        ' Only the first row is read if several share the baseName; when none exists the fields
        ' stay as clearForm left them.
        Dim ds As DataSet = SQLquery("SELECT * FROM ICS206 WHERE baseName='" & fixTic(medFacilityName.Text) & "'")
        If Not dataEOF(ds) Then
            With ds.Tables(0).Rows(0)
                For lp = 0 To (ds.Tables(0).Columns.Count - 1)
                    Dim colName As String = ds.Tables(0).Columns(lp).ColumnName
                    ' Here FileNames is looked up by column name and its value is the control
                    ' name, the reverse of the save handlers, which look it up by control name to
                    ' get the column. Columns with no entry and NULL values are skipped.
                    If FileNames.ContainsKey(colName) Then
                        If Not checkNull(.Item(colName)) Then
                            Select Case FileNames(colName).ToString
                                Case "AidName1"
                                    AidName1.Text = .Item(colName).ToString
                                Case "AidName2"
                                    AidName2.Text = .Item(colName)
                                Case "AidName3"
                                    AidName3.Text = .Item(colName)
                                Case "AidLoc1"
                                    AidLoc1.Text = .Item(colName)
                                Case "AidLoc2"
                                    AidLoc2.Text = .Item(colName)
                                Case "AidLoc3"
                                    AidLoc3.Text = .Item(colName)
                                Case "AidContact1"
                                    AidContact1.Text = .Item(colName)
                                Case "AidContact2"
                                    AidContact2.Text = .Item(colName)
                                Case "AidContact3"
                                    AidContact3.Text = .Item(colName)
                                Case "AidPara1"
                                    ' These check boxes take the stored value through implicit
                                    ' Boolean conversion, so any nonzero value, such as the 1
                                    ' written by Checkboxes_LostFocus, shows as checked.
                                    AidPara1.Checked = .Item(colName)
                                Case "AidPara2"
                                    AidPara2.Checked = .Item(colName)
                                Case "AidPara3"
                                    AidPara3.Checked = .Item(colName)
                                Case "TransName1"
                                    TransName1.Text = .Item(colName)
                                Case "TransName2"
                                    TransName2.Text = .Item(colName)
                                Case "TransLoc1"
                                    TransLoc1.Text = .Item(colName)
                                Case "TransLoc2"
                                    TransLoc2.Text = .Item(colName)
                                Case "TransContact1"
                                    TransContact1.Text = .Item(colName)
                                Case "TransContact2"
                                    TransContact2.Text = .Item(colName)
                                Case "ALS1"
                                    ' ALS and BLS count as checked only when the stored value is
                                    ' -1, the value SpecialCheckboxes_LostFocus writes; a stored 1
                                    ' or 0 shows unchecked.
                                    Dim data As Boolean = False
                                    If Int(.Item(colName)) = -1 Then data = True
                                    ALS1.Checked = data
                                Case "ALS2"
                                    Dim data As Boolean = False
                                    If Int(.Item(colName)) = -1 Then data = True
                                    ALS2.Checked = data
                                Case "BLS1"
                                    Dim data As Boolean = False
                                    If Int(.Item(colName)) = -1 Then data = True
                                    BLS1.Checked = data
                                Case "BLS2"
                                    Dim data As Boolean = False
                                    If Int(.Item(colName)) = -1 Then data = True
                                    BLS2.Checked = data
                                Case "HosName1"
                                    HosName1.Text = .Item(colName)
                                Case "HosName2"
                                    HosName2.Text = .Item(colName)
                                Case "HosName3"
                                    HosName3.Text = .Item(colName)
                                Case "HosName4"
                                    HosName4.Text = .Item(colName)
                                Case "HosLoc1"
                                    HosLoc1.Text = .Item(colName)
                                Case "HosLoc2"
                                    HosLoc2.Text = .Item(colName)
                                Case "HosLoc3"
                                    HosLoc3.Text = .Item(colName)
                                Case "HosLoc4"
                                    HosLoc4.Text = .Item(colName)
                                Case "HosContact1"
                                    HosContact1.Text = .Item(colName)
                                Case "HosContact2"
                                    HosContact2.Text = .Item(colName)
                                Case "HosContact3"
                                    HosContact3.Text = .Item(colName)
                                Case "HosContact4"
                                    HosContact4.Text = .Item(colName)
                                Case "HosAir1"
                                    HosAir1.Text = .Item(colName)
                                Case "HosAir2"
                                    HosAir2.Text = .Item(colName)
                                Case "HosAir3"
                                    HosAir3.Text = .Item(colName)
                                Case "HosAir4"
                                    HosAir4.Text = .Item(colName)
                                Case "HosGnd1"
                                    HosGnd1.Text = .Item(colName)
                                Case "HosGnd2"
                                    HosGnd2.Text = .Item(colName)
                                Case "HosGnd3"
                                    HosGnd3.Text = .Item(colName)
                                Case "HosGnd4"
                                    HosGnd4.Text = .Item(colName)
                                Case "HosLevel1"
                                    HosLevel1.Text = .Item(colName)
                                Case "HosLevel2"
                                    HosLevel2.Text = .Item(colName)
                                Case "HosLevel3"
                                    HosLevel3.Text = .Item(colName)
                                Case "HosLevel4"
                                    HosLevel4.Text = .Item(colName)
                                Case "HosBurn1"
                                    HosBurn1.Checked = .Item(colName)
                                Case "HosBurn2"
                                    HosBurn2.Checked = .Item(colName)
                                Case "HosBurn3"
                                    HosBurn3.Checked = .Item(colName)
                                Case "HosBurn4"
                                    HosBurn4.Checked = .Item(colName)
                                Case "HosHelo1"
                                    HosHelo1.Checked = .Item(colName)
                                Case "HosHelo2"
                                    HosHelo2.Checked = .Item(colName)
                                Case "HosHelo3"
                                    HosHelo3.Checked = .Item(colName)
                                Case "HosHelo4"
                                    HosHelo4.Checked = .Item(colName)
                                Case "Procedures"
                                    Procedures.Text = .Item(colName)
                            End Select
                        End If
                    End If
                Next
            End With
        End If
    End Sub

    ''' <summary>
    ''' Runs on a base change and from the Load handler with Nothing arguments. It re-reads the
    ''' alias for the new base before loading, so the facility shown follows the base. Only
    ''' GroupBox1, GroupBox2, GroupBox4 and Procedures are toggled here; GroupBox3 and GroupBox5
    ''' change only in medFacilityName_SelectedIndexChanged.
    ''' </summary>
    Private Sub BaseName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles baseName.SelectedIndexChanged
        clearForm()
        Dim roles As DataSet = SQLquery("SELECT MedName FROM ICS206Alias WHERE incident='" & fixTic(myMissionName) & "' AND facility='" & fixTic(baseName.Text) & "'")
        If Not dataEOF(roles) Then
            medFacilityName.Text = roles.Tables(0).Rows(0)(0)
        Else
            medFacilityName.Text = "New ..."
        End If
        showForm()
        ' The placeholder means no facility is linked, so the sections stay disabled until one is
        ' chosen or created.
        Dim facilityChosen As Boolean = medFacilityName.Text <> "New ..."
        GroupBox1.Enabled = facilityChosen
        GroupBox2.Enabled = facilityChosen
        GroupBox4.Enabled = facilityChosen
        Procedures.Enabled = facilityChosen
    End Sub

    ''' <summary>
    ''' Records the text on entry so the LostFocus handler below can tell whether the user changed
    ''' it. One handler can serve every text field because the column to write is derived from the
    ''' sender's Name.
    ''' </summary>
    Private Sub AidName1_GotFocus(sender As Object, e As EventArgs) Handles AidName1.GotFocus, AidLoc1.GotFocus, _
        AidContact1.GotFocus, AidName2.GotFocus, AidLoc2.GotFocus, _
        AidContact2.GotFocus, AidName3.GotFocus, AidLoc3.GotFocus, _
        AidContact3.GotFocus, TransName1.GotFocus, TransLoc1.GotFocus, _
        TransContact1.GotFocus, TransName2.GotFocus, TransLoc2.GotFocus, _
        TransContact2.GotFocus, HosName1.GotFocus, HosLoc1.GotFocus, _
        HosContact1.GotFocus, HosName2.GotFocus, HosLoc2.GotFocus, _
        HosContact2.GotFocus, HosName3.GotFocus, HosLoc3.GotFocus, _
        HosContact3.GotFocus, HosName4.GotFocus, HosLoc4.GotFocus, _
        HosContact4.GotFocus, HosAir1.GotFocus, HosAir2.GotFocus, _
        HosAir3.GotFocus, HosAir4.GotFocus, HosGnd1.GotFocus, _
        HosGnd2.GotFocus, HosGnd3.GotFocus, HosGnd4.GotFocus, _
        HosLevel1.GotFocus, HosLevel2.GotFocus, HosLevel3.GotFocus, _
        HosLevel4.GotFocus, Procedures.GotFocus

        lastValue = sender.text
    End Sub
    ''' <summary>
    ''' Writes a changed field at once. Clearing a field sets its column to NULL without touching
    ''' PreparedBy; any other change records user_name as PreparedBy alongside the value. Example:
    ''' typing "Station 4" into AidName2 while facility "NORTH" is selected updates the column
    ''' FileNames("AidName2") of the NORTH row, or inserts a NORTH row holding just that value and
    ''' PreparedBy when none exists.
    ''' </summary>
    Private Sub AidName1_LostFocus(sender As Object, e As EventArgs) Handles AidName1.LostFocus, AidLoc1.LostFocus, _
        AidContact1.LostFocus, AidName2.LostFocus, AidLoc2.LostFocus, _
        AidContact2.LostFocus, AidName3.LostFocus, AidLoc3.LostFocus, _
        AidContact3.LostFocus, TransName1.LostFocus, TransLoc1.LostFocus, _
        TransContact1.LostFocus, TransName2.LostFocus, TransLoc2.LostFocus, _
        TransContact2.LostFocus, HosName1.LostFocus, HosLoc1.LostFocus, _
        HosContact1.LostFocus, HosName2.LostFocus, HosLoc2.LostFocus, _
        HosContact2.LostFocus, HosName3.LostFocus, HosLoc3.LostFocus, _
        HosContact3.LostFocus, HosName4.LostFocus, HosLoc4.LostFocus, _
        HosContact4.LostFocus, HosAir1.LostFocus, HosAir2.LostFocus, _
        HosAir3.LostFocus, HosAir4.LostFocus, HosGnd1.LostFocus, _
        HosGnd2.LostFocus, HosGnd3.LostFocus, HosGnd4.LostFocus, _
        HosLevel1.LostFocus, HosLevel2.LostFocus, HosLevel3.LostFocus, _
        HosLevel4.LostFocus, Procedures.LostFocus

        If sender.text <> lastValue Then
            If sender.text = "" Then
                ' With no row yet, this update matches nothing, and the field reads back blank
                ' either way.
                SQLexecute("UPDATE ICS206 SET " & FileNames(sender.name) & "=NULL WHERE baseName='" & fixTic(medFacilityName.Text) & "'")
            Else
                ' The existence check decides between UPDATE and INSERT, since a facility's row is
                ' only created by its first non-empty save.
                Dim ds As DataSet = SQLquery("SELECT fid FROM ICS206 WHERE baseName='" & fixTic(medFacilityName.Text) & "'")
                If Not dataEOF(ds) Then
                    SQLexecute("UPDATE ICS206 SET " & FileNames("PreparedBy") & "='" & fixTic(user_name) & "', " & FileNames(sender.name) & "='" & fixTic(sender.text) & "' WHERE basename='" & fixTic(medFacilityName.Text) & "'")
                Else
                    ' fid is the current UTC time as a Windows file time, the count of
                    ' 100-nanosecond intervals since 1601, written as a string.
                    SQLexecute("INSERT INTO ICS206 (fid, baseName, " & FileNames(sender.name) & ", PreparedBy) " & _
 "VALUES ('" & Now.ToFileTimeUtc.ToString & "', '" & fixTic(medFacilityName.Text) & "', '" & fixTic(sender.text) & "', '" & fixTic(user_name) & "')")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The state is kept as the string "True" or "False" so the LostFocus handlers compare in the
    ''' same text form.
    ''' </summary>
    Private Sub Checkboxes_GotFocus(sender As Object, e As EventArgs) Handles AidPara1.GotFocus, AidPara2.GotFocus, AidPara3.GotFocus, _
        HosHelo1.GotFocus, HosHelo2.GotFocus, HosHelo3.GotFocus, _
        HosHelo4.GotFocus, HosBurn1.GotFocus, HosBurn2.GotFocus, _
        HosBurn3.GotFocus, HosBurn4.GotFocus, ALS1.GotFocus, _
        ALS2.GotFocus, BLS1.GotFocus, BLS2.GotFocus
        lastValue = sender.checked.ToString
    End Sub

    ''' <summary>
    ''' Saves a toggled check box as 1 or 0, with the same update-or-insert pattern as the text
    ''' fields but always updating PreparedBy, since a check box has no empty state. ALS1, ALS2,
    ''' BLS1 and BLS2 are also handled by SpecialCheckboxes_LostFocus, so both handlers run for them
    ''' on the same focus loss.
    ''' </summary>
    Private Sub Checkboxes_LostFocus(sender As Object, e As EventArgs) Handles AidPara1.LostFocus, AidPara2.LostFocus, AidPara3.LostFocus, _
        HosHelo1.LostFocus, HosHelo2.LostFocus, HosHelo3.LostFocus, _
        HosHelo4.LostFocus, HosBurn1.LostFocus, HosBurn2.LostFocus, _
        HosBurn3.LostFocus, HosBurn4.LostFocus, ALS1.LostFocus, _
        ALS2.LostFocus, BLS1.LostFocus, BLS2.LostFocus
        If lastValue <> sender.checked.ToString Then
            Dim sql As String = "SELECT fid FROM ICS206 WHERE baseName='" & fixTic(medFacilityName.Text) & "'"
            If Not dataEOF(SQLquery(sql)) Then
                If sender.checked Then
                    sql = "UPDATE ICS206 SET " & FileNames("PreparedBy") & "='" & fixTic(user_name) & "', " & FileNames(sender.name) & "=1 WHERE BaseName='" & fixTic(medFacilityName.Text) & "'"
                Else
                    sql = "UPDATE ICS206 SET " & FileNames("PreparedBy") & "='" & fixTic(user_name) & "', " & FileNames(sender.name) & "=0 WHERE BaseName='" & fixTic(medFacilityName.Text) & "'"
                End If
                SQLexecute(sql)
            Else
                If sender.checked Then
                    sql = "INSERT INTO ICS206 (fid, BaseName, " & FileNames(sender.name) & ", PreparedBy) VALUES ('" & Now.ToFileTimeUtc.ToString & "', '" & fixTic(medFacilityName.Text) & "', 1, '" & fixTic(user_name) & "')"
                Else
                    sql = "INSERT INTO ICS206 (fid, BaseName, " & FileNames(sender.name) & ", PreparedBy) VALUES ('" & Now.ToFileTimeUtc.ToString & "', '" & fixTic(medFacilityName.Text) & "', 0, '" & fixTic(user_name) & "')"
                End If
                SQLexecute(sql)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same pattern for the four ALS and BLS boxes, but storing -1 for checked, the only value
    ''' showForm treats as checked for them. Neither handler resets lastValue, so both see the same
    ''' change.
    ''' </summary>
    Private Sub SpecialCheckboxes_LostFocus(sender As Object, e As EventArgs) Handles ALS1.LostFocus, ALS2.LostFocus, BLS1.LostFocus, BLS2.LostFocus
        If lastValue <> sender.checked.ToString Then
            Dim sql As String = "SELECT fid FROM ICS206 WHERE BaseName='" & fixTic(medFacilityName.Text) & "'"
            If Not dataEOF(SQLquery(sql)) Then
                If sender.checked Then
                    sql = "UPDATE ICS206 SET " & FileNames("PreparedBy") & "='" & fixTic(user_name) & "', " & FileNames(sender.name) & "=-1 WHERE BaseName='" & fixTic(medFacilityName.Text) & "'"
                Else
                    sql = "UPDATE ICS206 SET " & FileNames("PreparedBy") & "='" & fixTic(user_name) & "', " & FileNames(sender.name) & "=0 WHERE BaseName='" & fixTic(medFacilityName.Text) & "'"
                End If
                SQLexecute(sql)
            Else
                If sender.checked Then
                    sql = "INSERT INTO ICS206 (fid, BaseName, " & FileNames(sender.name) & ", PreparedBy) VALUES ('" & Now.ToFileTimeUtc.ToString & "', '" & fixTic(medFacilityName.Text) & "', -1, '" & fixTic(user_name) & "')"
                Else
                    sql = "INSERT INTO ICS206 (fid, BaseName, " & FileNames(sender.name) & ", PreparedBy) VALUES ('" & Now.ToFileTimeUtc.ToString & "', '" & fixTic(medFacilityName.Text) & "', 0, '" & fixTic(user_name) & "')"
                End If
                SQLexecute(sql)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes the incident date and facility name to printICS206 with True as the last argument;
    ''' the close handler passes False and Nothing for the two middle arguments.
    ''' </summary>
    Private Sub PrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintToolStripMenuItem.Click
        printICS206(Incident_Date, medFacilityName.Text, "", "", True)
    End Sub

    ''' <summary>
    ''' Accepts a typed base name: upper-cases it and adds it to the list when no item matches
    ''' ignoring case. Example: typing "camp a" when the list holds "Camp A" finds a match, so
    ''' nothing is added and the text becomes "CAMP A"; typing "ridge" adds "RIDGE". The check
    ''' against lastValue, set by ComboBox1_GotFocus, skips all of this when the text is unchanged
    ''' or empty.
    ''' </summary>
    Private Sub baseName_LostFocus(sender As Object, e As EventArgs) Handles baseName.LostFocus
        If baseName.Text <> lastValue And baseName.Text <> "" Then
            BuildTargetPDFfolder("Generic")
            clearForm()
            baseName.Text = UCase(baseName.Text)
            Dim found As Boolean = False
            For lp = 0 To baseName.Items.Count - 1
                If LCase(baseName.Items(lp).ToString) = LCase(baseName.Text) Then
                    found = True
                    Exit For
                End If
            Next
            If Not found Then
                lastText = baseName.Text
                baseName.Items.Add(baseName.Text)
                baseName.Text = ""
                baseName.Text = lastText
            End If
        End If
    End Sub

    Private Sub ComboBox1_GotFocus(sender As Object, e As EventArgs) Handles baseName.GotFocus
        lastValue = sender.text
    End Sub

    ''' <summary>
    ''' Runs on every close, including through the Exit menu item, which only calls Close.
    ''' </summary>
    Private Sub ICS206_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        printICS206(Incident_Date, medFacilityName.Text, Nothing, Nothing, False)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' "New ..." disables every section, including GroupBox3 and GroupBox5. Any other name enables
    ''' them and replaces this incident's alias for the current base by deleting and then inserting,
    ''' so one alias row per incident and base remains before showForm reloads.
    ''' </summary>
    Private Sub medFacilityName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles medFacilityName.SelectedIndexChanged
        clearForm()
        If medFacilityName.Text = "New ..." Then
            GroupBox1.Enabled = False
            GroupBox2.Enabled = False
            GroupBox4.Enabled = False
            Procedures.Enabled = False
            GroupBox3.Enabled = False
            GroupBox5.Enabled = False
        Else
            GroupBox1.Enabled = True
            GroupBox2.Enabled = True
            GroupBox4.Enabled = True
            GroupBox3.Enabled = True
            GroupBox5.Enabled = True
            Procedures.Enabled = True
            SQLexecute("DELETE FROM ICS206Alias WHERE incident='" & fixTic(myMissionName) & "' AND facility='" & fixTic(baseName.Text) & "'")
            SQLexecute("INSERT INTO ICS206Alias (incident, facility, medname) VALUES ('" & fixTic(myMissionName) & "', '" & fixTic(baseName.Text) & "', '" & fixTic(medFacilityName.Text) & "')")
        End If
        showForm()
    End Sub

    ''' <summary>
    ''' Acts only when the placeholder is showing at the time of the click. An empty reply, which
    ''' InputBox also returns on Cancel, changes nothing. Otherwise the name is upper-cased, added
    ''' to the list, linked to the current base in ICS206Alias and selected.
    ''' </summary>
    Private Sub medFacilityName_Click(sender As Object, e As EventArgs) Handles medFacilityName.Click
        If medFacilityName.Text = "New ..." Then
            Dim tmp As String = InputBox("Enter a Short name describing the location Of the New facility.")
            If tmp <> "" Then
                tmp = UCase(tmp)
                medFacilityName.Items.Add(tmp)
                SQLexecute("INSERT INTO ICS206Alias (incident, facility, medname) VALUES ('" & fixTic(myMissionName) & "', '" & fixTic(baseName.Text) & "', '" & fixTic(tmp) & "')")
                medFacilityName.Text = tmp
            End If
        End If
    End Sub

End Class
