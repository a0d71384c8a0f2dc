''' <summary>
''' This form is used to create visualize and create ICS-202s. It also holds some of the initial data needed for
''' interacting with outside tools. Like a dossier.
''' </summary>
Public Class ICS202
    ''' <summary>
    ''' Default duty position; on a new record it is written into the safety XML as the F015
    ''' element, after whatever the user typed there is overwritten.
    ''' </summary>
    Public dutyPos As String = "Staff"
    Public OpsPeriods() As OpsPeriodDef
    ''' <summary>
    ''' Starts as the form's open time; the period selector replaces it with the period start
    ''' shifted by ICPoffset hours; it is then used as startTime for saves and for finding existing
    ''' forms.
    ''' </summary>
    Public thisEventTime As Date = Now()
    ''' <summary>
    ''' Runs setup in order: clear the fields, mark the record as unsaved with id "0", then load the
    ''' facilities; the Enter button is disabled last so the form opens with nothing to save.
    ''' </summary>
    Private Sub ICS202_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' ICS202Clear runs two steps later and blanks this, then refills it from the member record
        ' when one is found for userCAPID.
        PreparedBy.Text = user_name
        PreparedDate.Text = Now.ToShortDateString
        FillPeriodSelector(PeriodSelector)
        ICS202Clear()

        id.Text = "0"
        MenuItem4.Enabled = False

        FillFacilities()
        ICS202Enter.Enabled = False
    End Sub
    ''' <summary>
    ''' OnChange for the OpERational Period to identify if there is any ICS 202s for the period selected.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub PeriodSelector_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles PeriodSelector.SelectedIndexChanged
        ICS202Clear()
        ' The first 14 characters of the period text must parse as a date, or CDate throws; text
        ' such as "01/02/23 08:00 to ..." yields 08:00 on that day.
        Dim stime As Date = CDate(Mid(PeriodSelector.Text, 1, 14))
        ' Shifts the parsed start by ICPoffset hours; with an offset of -5, a start of 08:00
        ' becomes 03:00, and that shifted value is what later lookups and saves match on.
        thisEventTime = DateAdd(DateInterval.Hour, ICPoffset, stime)
        ' Only text containing " to " updates the window start and triggers the lookup, using
        ' everything before that separator; other text just clears the form.
        Dim x As Integer = InStr(PeriodSelector.Text, " to ")
        If x > 0 Then
            localWorkstationWindowStart = CDate(Mid(PeriodSelector.Text, 1, x - 1))
            ' Called directly with Nothing arguments, which the handler never reads.
            ICS202incident_SelectedIndexChanged(Nothing, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' This clears all the fields so that nothing leaks from one record to another.
    ''' </summary>
    Public Sub ICS202Clear()
        PreparedBy.Text = ""
        ' Builds "Last, F" plus the middle initial and " Suffix" when those columns are not null;
        ' last name Lee, first Ann, middle Bo, suffix Jr gives "Lee, AB Jr"; with no matching
        ' member row the box stays blank.
        Dim rsX As DataSet = SQLquery("SELECT namelast, namefirst, nameMiddle, nameSuffix from natMember WHERE capid=" & userCAPID)
        If Not dataEOF(rsX) Then
            With rsX.Tables(0).Rows(0)
                PreparedBy.Text = .Item("nameLast") & ", " & Mid$(.Item("namefirst"), 1, 1)
                If Not checkNull(.Item("nameMiddle")) Then
                    PreparedBy.Text &= Mid$(.Item("namemiddle"), 1, 1)
                End If
                If Not checkNull(.Item("nameSuffix")) Then
                    PreparedBy.Text &= " " & .Item("nameSuffix")
                End If
            End With
        End If

        ICS202Objective.Text = ""
        ICS202Control.Text = ""
        ICS202Weather.Text = ""
        ICS202Safety.Text = ""
        ' The text boxes cleared just above raise TextChanged, which enables Enter, so this
        ' disable has to come after them.
        ICS202Enter.Enabled = False
        F014.Text = ""
        F015.Text = ""
        F016.Text = ""
        F018.Text = ""
        F009.Text = ""
        F019.Text = ""
        F020.Text = ""
        F021.Text = ""
        F022.Text = ""
        F011.Checked = False
        F012.Checked = False
        F024.Checked = False
        F027.Checked = False
        F030.Checked = False
        F033.Checked = False
        F013.Checked = False
        F025.Checked = False
        F028.Checked = False
        F031.Checked = False
        F034.Checked = False
        F026.Checked = False
        F029.Checked = False
        F032.Checked = False
        F023.Checked = False
        ICApproval.Checked = False

    End Sub
    ''' <summary>
    ''' Enter the record into the database.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ICS202Enter_Click(sender As System.Object, e As System.EventArgs) Handles ICS202Enter.Click
        ' Rewriting this box raises its TextChanged handler and re-enables Enter, which the end of
        ' this method disables again.
        ICS202Beginning.Text = Format$(fixDate(ICS202Beginning.Text), "MM/dd/yy HH:mm")
        Dim comm As String
        Dim resultSAF As String = ""
        Dim em As String
        Dim start As String
        Dim values As String
        ' Builds the safety column as a run of tagged elements, one per line: each checked box
        ' becomes <Fnnn>On</Fnnn> and each non-empty text becomes its text; FillFromSafety reads
        ' the same tags back.
        If F011.Checked Then
            resultSAF &= "<F011>On</F011>" & Environment.NewLine
        End If
        If F009.Text <> "" Then
            resultSAF &= "<F009>" & F009.Text & "</F009>" & Environment.NewLine
        End If
        If F015.Text <> "" Then
            resultSAF &= "<F015>" & F015.Text & "</F015>" & Environment.NewLine
        End If
        If F016.Text <> "" Then
            resultSAF &= "<F016>" & F016.Text & "</F016>" & Environment.NewLine
        End If
        If F018.Text <> "" Then
            resultSAF &= "<F018>" & F018.Text & "</F018>" & Environment.NewLine
        End If
        If F012.Checked Then
            resultSAF &= "<F012>On</F012>" & Environment.NewLine
        End If
        If F024.Checked Then
            resultSAF &= "<F024>On</F024>" & Environment.NewLine
        End If
        If F027.Checked Then
            resultSAF &= "<F027>On</F027>" & Environment.NewLine
        End If
        If F030.Checked Then
            resultSAF &= "<F030>On</F030>" & Environment.NewLine
        End If
        If F033.Checked Then
            resultSAF &= "<F033>On</F033>" & Environment.NewLine
        End If
        If F013.Checked Then
            resultSAF &= "<F013>On</F013>" & Environment.NewLine
        End If
        If F025.Checked Then
            resultSAF &= "<F025>On</F025>" & Environment.NewLine
        End If
        If F028.Checked Then
            resultSAF &= "<F028>On</F028>" & Environment.NewLine
        End If
        If F031.Checked Then
            resultSAF &= "<F031>On</F031>" & Environment.NewLine
        End If
        If F034.Checked Then
            resultSAF &= "<F034>On</F034>" & Environment.NewLine
        End If
        ' F019 to F022 are saved only while their paired box is checked; FillFromSafety reads them
        ' back only when that box's element is On.
        If F026.Checked Then
            resultSAF &= "<F026>On</F026>" & Environment.NewLine
            resultSAF &= "<F019>" & F019.Text & "</F019>" & Environment.NewLine
        End If
        If F029.Checked Then
            resultSAF &= "<F029>On</F029>" & Environment.NewLine
            resultSAF &= "<F020>" & F020.Text & "</F020>" & Environment.NewLine
        End If
        If F032.Checked Then
            resultSAF &= "<F032>On</F032>" & Environment.NewLine
            resultSAF &= "<F021>" & F021.Text & "</F021>" & Environment.NewLine
        End If
        If F023.Checked Then
            resultSAF &= "<F023>On</F023>" & Environment.NewLine
            resultSAF &= "<F022>" & F022.Text & "</F022>" & Environment.NewLine
        End If

        ' An id other than "0" means the record already exists and is updated by its fid; an empty
        ' box writes NULL so clearing a field also clears the stored column.
        If id.Text <> "0" Then
            values = "starttime='" & MYSQLdate(thisEventTime) & "'"
            If ICS202Objective.Text <> "" Then
                values &= ", objectives='" & fixTic(ICS202Objective.Text) & "'"
            Else
                values &= ", objectives=NULL"
            End If
            If ICS202Control.Text <> "" Then
                values &= ", `control`='" & fixTic(ICS202Control.Text) & "'"
            Else
                values &= ", `control`=NULL"
            End If
            If ICS202Weather.Text <> "" Then
                values &= ", weather='" & fixTic(ICS202Weather.Text) & "'"
            Else
                values &= ", weather=NULL"
            End If

            If resultSAF <> "" Then
                values &= ", safety='" & fixTic(FixXML(resultSAF)) & "'"
            Else
                values &= ", safety=NULL"
            End If


            comm = "UPDATE ICS202 SET " & values & " WHERE fid='" & id.Text & "'"
            SQLexecute(comm)

        Else
            ' Insert path: the column list em and the value list start grow in step, so each
            ' column added lines up with its value; empty optional boxes leave their column out
            ' entirely.
            em = "Incident"
            start = "'" & fixTic(myMissionName) & "'"
            em &= ", incidentDate"
            start &= ", '" & MYSQLdate(thisEventTime) & "'"
            em &= ", facility"
            start &= ", '" & fixTic(ICPname.Text) & "'"
            em &= ", author"
            start &= ", '" & fixTic(PreparedBy.Text) & "'"
            em &= ", startTime"
            start &= ", '" & MYSQLdate(thisEventTime) & "'"
            If ICS202Objective.Text <> "" Then
                em &= ", objectives"
                start &= ", '" & fixTic(ICS202Objective.Text) & "'"
            End If
            If ICS202Control.Text <> "" Then
                em &= ", control"
                start &= ", '" & fixTic(ICS202Control.Text) & "'"
            End If
            If ICS202Weather.Text <> "" Then
                em &= ", weather"
                start &= ", '" & fixTic(ICS202Weather.Text) & "'"
            End If
            'force the issue here ... we do not checksum this form. There's no need.
            F014.Text = user_name
            resultSAF &= "<F014>" & F014.Text & "</F014>" & Environment.NewLine
            F015.Text = dutyPos
            resultSAF &= "<F015>" & F015.Text & "</F015>" & Environment.NewLine
            If resultSAF <> "" Then
                Dim incidentSAF As String = FixXML(resultSAF)
                em &= ", safety"
                start &= ", '" & fixTic(incidentSAF) & "'"
            End If
            em &= ", fid"
            ' The new fid is the current UTC time as a Windows file time (100-nanosecond ticks),
            ' so two inserts are told apart only if their clock readings differ.
            Dim eventID As String = Now.ToFileTimeUtc.ToString
            start &= ", '" & eventID & "'"
            comm = "INSERT INTO ICS202 (" & em & ") VALUES (" & start & ")"
            ' Storing the new fid in id means the next Enter takes the UPDATE path for this record
            ' instead of inserting again.
            id.Text = eventID
        End If
        SQLexecute(comm)
        ' The PDF is regenerated after every save; the returned file name is not used here, and
        ' printing is enabled because the record now has a fid.
        ICS202PDF(ICPname.Text, myMissionName, thisEventTime, False)
        ICS202Enter.Enabled = False
        MenuItem4.Enabled = True
    End Sub

    Private Sub ICS202_Closed(sender As Object, e As System.EventArgs) Handles MyBase.Closed
        ' Clears the shared flag that marks this form as open.
        ICS202_Active = False
    End Sub
    Private Sub ICS202new_Click(sender As System.Object, e As System.EventArgs) Handles ICS202new.Click
        ' Only id and weather are reset, so the other fields carry over and the next Enter inserts
        ' them as a new record.
        id.Text = "0"
        MenuItem4.Enabled = False
        ICS202Weather.Text = ""
    End Sub
    Private Sub MenuItem3_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem3.Click
        Dim sf As New ICS202Selector
        Dim selection As String
        ' The selector dialog is shown the first entry of incident_Numbers in its label.
        Dim startTime As String = incident_Numbers(0)

        sf.Label1.Text = startTime

        If sf.ShowDialog = DialogResult.OK Then
            If sf.ListBox1.SelectedIndex > -1 Then
                selection = CStr(sf.ListBox1.Items(sf.ListBox1.SelectedIndex))
                ' Characters 7 to 20 of the chosen list entry are taken as the start time, so
                ' entries must carry a six-character prefix followed by a 14-character date.
                selection = Mid$(selection, 7, 14)
                selection = Trim(selection)
                ' Matches facility, start time and incident; only the first row returned is loaded
                ' because of the Exit For below.
                Dim rs As DataSet = SQLquery("SELECT * FROM ICS202 WHERE facility='" & fixTic(ICPname.Text) & "' AND startTime='" & MYSQLdate(selection) & "' AND incident='" & fixTic(myMissionName) & "'")
                If Not dataEOF(rs) Then
                    For Each xI As DataRow In rs.Tables(0).Rows
                        id.Text = xI!Fid
                        MenuItem4.Enabled = True
                        ICS202Beginning.Text = Format$(CDate(xI!startTime), "MM/dd/yy HH:mm")
                        PreparedBy.Text = xI!author
                        ' A NULL column leaves the box's current text in place rather than
                        ' blanking it.
                        If Not checkNull(xI.Item("objectives")) Then ICS202Objective.Text = xI!objectives
                        If Not checkNull(xI.Item("control")) Then ICS202Control.Text = xI!control
                        If Not checkNull(xI.Item("weather")) Then ICS202Weather.Text = xI!weather
                        If Not checkNull(xI.Item("safety")) Then ICS202Safety.Text = xI!safety
                        If Not checkNull(xI.Item("author")) Then F014.Text = xI.Item("author")
                        ' Called after ICS202Safety holds the loaded XML, since that text is what
                        ' it parses into the boxes.
                        FillFromSafety()
                        Exit For
                    Next
                End If
            End If
            ' Loading text and checks raises the change handlers that enable Enter; disabling it
            ' afterwards marks the loaded record as unchanged.
            ICS202Enter.Enabled = False
        End If
    End Sub

    Private Sub MenuItem2_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem2.Click
        Dim startTime As String = incident_Numbers(0)
        ' Deletes the row whose fid is in id; with id "0" the statement matches only a row stored
        ' with fid '0'.
        SQLexecute("delete FROM ICS202 WHERE fid='" & id.Text & "'")
        ICS202Clear()
        id.Text = "0"
        MenuItem4.Enabled = False
        'fill in the IC from the current masterminder
        Dim M211 As DataSet = SQLquery("SELECT name FROM ICS211 WHERE facility='" & fixTic(ICPname.Text) & "' AND capid=" & userCAPID & " AND incident='" & fixTic(myMissionName) & "'")
        If Not dataEOF(M211) Then
            For Each xI As DataRow In M211.Tables(0).Rows
                PreparedBy.Text = xI!name
                Exit For
            Next
        End If
        'now find the first ICS202 in this facility.
        Dim rs As DataSet = SQLquery("SELECT * FROM ICS202 WHERE facility='" & fixTic(ICPname.Text) & "' AND  incident='" & fixTic(myMissionName) & "' AND incidentDate='" & MYSQLdate(thisEventTime) & "' ORDER BY startTime DESC")
        If Not dataEOF(rs) Then
            For Each xI As DataRow In rs.Tables(0).Rows
                id.Text = xI!Fid
                MenuItem4.Enabled = True
                PreparedBy.Text = xI!author
                If Not checkNull(xI.Item("objectives")) Then ICS202Objective.Text = xI!objectives
                If Not checkNull(xI.Item("control")) Then ICS202Control.Text = xI!control
                If Not checkNull(xI.Item("weather")) Then ICS202Weather.Text = xI!weather
                If Not checkNull(xI.Item("safety")) Then ICS202Safety.Text = xI!safety
                If Not checkNull(xI.Item("author")) Then F014.Text = xI.Item("author")
                FillFromSafety()
                Exit For
            Next
        End If

        ' Disabled after loading for the same reason as in the selector path: the change handlers
        ' fired while the fields were filled.
        ICS202Enter.Enabled = False
    End Sub
    Public Sub PrintPDF(ByVal FileName As String, ByVal orientation As Integer, ByVal margins As Single)
    End Sub

    ''' <summary>
    ''' Enabled only once the form has a saved fid; the PDF path returned is opened with the program
    ''' Windows associates with it, and nothing is opened when it is empty.
    ''' </summary>
    Private Sub MenuItem4_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem4.Click
        'print a ICS-202 
        Dim fname As String = ""
        fname = ICS202PDF(ICPname.Text, myMissionName, thisEventTime, False)
        If fname <> "" Then
            Process.Start(fname)
        End If
    End Sub
    ''' <summary>
    ''' Any edit to the four main text areas or the beginning time makes the record saveable.
    ''' </summary>
    Private Sub ICS202Objective_TextChanged(sender As System.Object, e As System.EventArgs) Handles ICS202Objective.TextChanged
        ICS202Enter.Enabled = True
    End Sub

    Private Sub ICS202Control_TextChanged(sender As System.Object, e As System.EventArgs) Handles ICS202Control.TextChanged
        ICS202Enter.Enabled = True
    End Sub

    Private Sub ICS202Weather_TextChanged(sender As System.Object, e As System.EventArgs) Handles ICS202Weather.TextChanged
        ICS202Enter.Enabled = True
    End Sub

    Private Sub ICS202Safety_TextChanged(sender As System.Object, e As System.EventArgs) Handles ICS202Safety.TextChanged
        ICS202Enter.Enabled = True
    End Sub

    Private Sub ICS202Beginning_TextChanged(sender As System.Object, e As System.EventArgs) Handles ICS202Beginning.TextChanged
        ICS202Enter.Enabled = True
    End Sub

    Private Sub ICS202Ending_TextChanged(sender As System.Object, e As System.EventArgs)
        ICS202Enter.Enabled = True
    End Sub

    ''' <summary>
    ''' Shows the window start as text, then only when it reads as a date loads the first ICS202 row
    ''' whose startTime equals the offset-adjusted thisEventTime.
    ''' </summary>
    Private Sub ICS202incident_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)
        ICS202Beginning.Text = localWorkstationWindowStart
        If IsDate(ICS202Beginning.Text) Then
            Dim rs As DataSet = SQLquery("SELECT * FROM ICS202 WHERE facility='" & fixTic(ICPname.Text) & "' AND incident='" & fixTic(myMissionName) & "' AND startTime='" & MYSQLdate(thisEventTime) & "'")
            If Not dataEOF(rs) Then
                For Each xI As DataRow In rs.Tables(0).Rows
                    id.Text = xI!Fid
                    MenuItem4.Enabled = True
                    PreparedBy.Text = xI!author
                    If Not checkNull(xI.Item("objectives")) Then ICS202Objective.Text = xI!objectives
                    If Not checkNull(xI.Item("control")) Then ICS202Control.Text = xI!control
                    If Not checkNull(xI.Item("weather")) Then ICS202Weather.Text = xI!weather
                    If Not checkNull(xI.Item("safety")) Then ICS202Safety.Text = xI!safety
                    If Not checkNull(xI.Item("author")) Then F014.Text = xI.Item("author")
                    FillFromSafety()
                    Exit For
                Next
            End If
            ' Left enabled when the beginning text is not a date, because the assignment above
            ' already raised its TextChanged.
            ICS202Enter.Enabled = False
        End If
    End Sub
    Public Sub FillFromSafety()
        ICS202Safety.Text = ICS202Safety.Text
        ' Reads each tag from the safety text; boxes are only ever set to checked here, so a box
        ' whose tag is absent keeps whatever state it had.
        F009.Text = GetXMLvalue("F009", ICS202Safety.Text)
        If GetXMLvalue("F011", ICS202Safety.Text) = "On" Then
            F011.Checked = True
            F009.Text = GetXMLvalue("F009", ICS202Safety.Text)
        End If
        If GetXMLvalue("F012", ICS202Safety.Text) = "On" Then
            F012.Checked = True
        End If
        If GetXMLvalue("F024", ICS202Safety.Text) = "On" Then
            F024.Checked = True
        End If
        If GetXMLvalue("F027", ICS202Safety.Text) = "On" Then
            F027.Checked = True
        End If
        If GetXMLvalue("F030", ICS202Safety.Text) = "On" Then
            F030.Checked = True
        End If
        If GetXMLvalue("F033", ICS202Safety.Text) = "On" Then
            F033.Checked = True
        End If
        If GetXMLvalue("F013", ICS202Safety.Text) = "On" Then
            F013.Checked = True
        End If
        If GetXMLvalue("F025", ICS202Safety.Text) = "On" Then
            F025.Checked = True
        End If
        If GetXMLvalue("F028", ICS202Safety.Text) = "On" Then
            F028.Checked = True
        End If
        If GetXMLvalue("F031", ICS202Safety.Text) = "On" Then
            F031.Checked = True
        End If
        If GetXMLvalue("F034", ICS202Safety.Text) = "On" Then
            F034.Checked = True
        End If
        If GetXMLvalue("F026", ICS202Safety.Text) = "On" Then
            F026.Checked = True
            F019.Text = GetXMLvalue("F019", ICS202Safety.Text)
        End If
        If GetXMLvalue("F029", ICS202Safety.Text) = "On" Then
            F029.Checked = True
            F020.Text = GetXMLvalue("F020", ICS202Safety.Text)
        End If
        If GetXMLvalue("F032", ICS202Safety.Text) = "On" Then
            F032.Checked = True
            F021.Text = GetXMLvalue("F021", ICS202Safety.Text)
        End If
        If GetXMLvalue("F023", ICS202Safety.Text) = "On" Then
            F023.Checked = True
            F022.Text = GetXMLvalue("F022", ICS202Safety.Text)
        End If
        ' Checking ICApproval fires its handler, which may stamp the current user and time into
        ' F016 and F018; the stored values are assigned after the check so they win.
        If GetXMLvalue("F016", ICS202Safety.Text) <> "" Then
            ICApproval.Checked = True
            F016.Text = GetXMLvalue("F016", ICS202Safety.Text)
        End If
        ' F015 and F018 are read whatever the boxes say; F018 must come after the ICApproval check
        ' above or the handler's timestamp would replace it.
        F015.Text = GetXMLvalue("F015", ICS202Safety.Text)
        F018.Text = GetXMLvalue("F018", ICS202Safety.Text)
    End Sub

    ''' <summary>
    ''' One handler serves every checkbox, telling them apart by lower-cased control name;
    ''' unchecking a box that owns a text field blanks that field, keeping the pair consistent with
    ''' how Enter saves it.
    ''' </summary>
    Private Sub F011_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles _
    F034.CheckedChanged, _
    F033.CheckedChanged, _
    F032.CheckedChanged, _
    F031.CheckedChanged, _
    F030.CheckedChanged, _
    F029.CheckedChanged, _
    F028.CheckedChanged, _
    F027.CheckedChanged, _
    F026.CheckedChanged, _
    F024.CheckedChanged, _
    F025.CheckedChanged, _
    F023.CheckedChanged, _
    F012.CheckedChanged, _
    F011.CheckedChanged, _
    F013.CheckedChanged
        Select Case LCase(sender.name)
            Case "f011"
                If sender.checked = False Then
                    F009.Text = ""
                End If
            Case "f026"
                If sender.checked = False Then
                    F019.Text = ""
                End If
            Case "f029"
                If sender.checked = False Then
                    F020.Text = ""
                End If
            Case "f032"
                If sender.checked = False Then
                    F021.Text = ""
                End If
            Case "f023"
                If sender.checked = False Then
                    F022.Text = ""
                End If

        End Select
        ' Any toggle, including ones made by FillFromSafety while loading, enables Enter; the
        ' loading paths disable it again afterwards.
        ICS202Enter.Enabled = True
    End Sub

    Private Sub ICApproval_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ICApproval.CheckedChanged
        ' Stamps the approver and time only while the box is enabled and being checked, e.g.
        ' "14:05 03/07/24"; unchecking leaves the stamped values as they are.
        If ICApproval.Enabled And ICApproval.Checked Then
            F016.Text = user_name
            F018.Text = Format$(Now, "HH:mm MM/dd/yy")
        End If
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Reloads the ICP and IB facility names for the current incident and then restores the
    ''' previous selection, or thisBaseName when nothing was selected.
    ''' </summary>
    Public Sub FillFacilities()
        Dim rsX As DataSet
        Dim lastFacility = ICPname.Text
        Dim deDup As New Hashtable
        ICPname.Items.Clear()

        rsX = SQLquery("SELECT facilityName FROM Facilities WHERE (facilityType='ICP' OR facilityType='IB') AND facilityName IS NOT NULL AND incident='" & fixTic(myMissionName) & "' GROUP BY facilityName ORDER BY facilityName")
        If Not dataEOF(rsX) Then
            For Each xI As DataRow In rsX.Tables(0).Rows
                ' Skips blank names and names containing a line feed.
                If Trim(xI("FacilityName").ToString) <> "" And InStr(Trim(xI("FacilityName").ToString), vbLf) = 0 Then
                    Try
                        ' Hashtable.Add throws on a key already present, and the empty Catch
                        ' swallows it, so each name is added to the list at most once.
                        deDup.Add(xI("FacilityName"), 1)
                        ICPname.Items.Add(xI("FacilityName"))
                    Catch ex As Exception

                    End Try
                End If
            Next
        End If

        ' Sorting is switched on once to order the loaded items, then off so that items added
        ' later keep their insertion position.
        ICPname.Sorted = True
        Application.DoEvents()
        ICPname.Sorted = False
        If lastFacility <> "" Then
            ICPname.Text = lastFacility
        Else
            ICPname.Text = thisBaseName
        End If
    End Sub

    Private Sub ICS202Objective_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ICS202Objective.KeyPress, ICS202Control.KeyPress, ICS202Weather.KeyPress
        ' Upper-cases typed characters in these three boxes; pasted or programmatically set text
        ' is not converted.
        e.KeyChar = Char.ToUpper(e.KeyChar)
    End Sub
    ''' <summary>
    ''' Shape of one operational period: its number and its start and end; OpsPeriods is an array of
    ''' these.
    ''' </summary>
    Public Structure OpsPeriodDef
        Dim OpsPeriod As Integer
        Dim StartTime As Date
        Dim EndTime As Date
    End Structure
End Class
