Imports WMIRS_Interaction
Imports GE_Interaction
Imports System.Net.Mail
Imports NewToolbox.SystemCommon1
Imports NewToolbox.Module1
''' <summary>
''' Windows form that builds, shows and stores ICS 209 incident status summaries for one facility,
''' incident and operational period. On load it fills the facility list, then prefills the header
''' boxes and works out the position saved with each report. Picking an operational period lists
''' that period's saved reports and rebuilds the targets grid. Picking a report then either loads a
''' saved row or, for "New ...", fills the boxes from other tables. Every query is keyed on
''' ICPName.Text, myMissionName and the first 14 characters of the period selector. Save deletes the
''' old row, inserts a new one and then reruns the period handler to refresh the lists.
''' </summary>
Public Class ICS209

    Public missionStartDate As String
    Public missionStartTime As String

    Public preparedBy As String
    Public icsPosition As String

    Private Sub ICS209_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The facility list is filled first because every query below reads ICPName.Text, which
        ' FillFacilities restores or sets to thisBaseName.
        FillFacilities()
        FillPeriodSelector(beginningOpPeriod)

        Dim rsData As DataRow
        Dim rs As DataSet

        ' Box 4 starts with the organization on its own line, and the leader of the IC section is
        ' appended when ICS203 has one. With no such row the box holds only the organization and a
        ' trailing newline.
        Dim leaders As String = myOrganization + vbNewLine
        rs = SQLquery("SELECT leader FROM ICS203 " + "WHERE mySection='IC' AND facility='" & fixTic(ICPName.Text) & "' AND incident='" & fixTic(myMissionName) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "'")
        If Not dataEOF(rs) Then
            rsData = rs.Tables(0).Rows(0)
            leaders = leaders & rsData.Item("leader")
        End If
        item4.Text = leaders

        item5.Text = myOrganization

        'Get the initial Start/End times       
        Dim ops As New Dictionary(Of String, String)
        timePeriodFrom.Text = opsPeriodStart
        timePeriodTo.Text = opsPeriodEnd

        Me.Text = "INCIDENT STATUS SUMMARY (ICS 209)                    INCIDENT:  " + incident_Number

        preparedBy = user_name

        ' "Staff Member" is the default position. When the user leads any section, the
        ' alphabetically first section name from ICS203 is appended to it. Save later writes this
        ' value to the icsPosition column.
        Dim section As String = "Staff Member"
        rs = SQLquery("Select mysection FROM " & _
                    "ICS203 WHERE leader='" & fixTic(user_name) & "' AND " & _
                    "facility='" & fixTic(ICPName.Text) & "' AND " & _
                    "incident='" & fixTic(myMissionName) & "' AND " & _
                    "incidentDate='" & MYSQLdate(Incident_Date) & "'" & _
                    "GROUP BY mySection ORDER BY mySection")
        If Not dataEOF(rs) Then
            rsData = rs.Tables(0).Rows(0)
            section = section & rsData.Item("mysection")
        End If
        icsPosition = section

        Dim priorDate As Date = DateAdd(DateInterval.Day, -2, Incident_Date)

        Application.DoEvents()

        If dataEOF(rs) Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Printing needs a numeric ID, which only a report loaded from the database has; clearForm
    ''' empties ID for new forms.
    ''' </summary>
    Private Sub PrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintToolStripMenuItem.Click
        If IsNumeric(ID.Text) Then
            printICS209(ID.Text, True)
        End If
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        ' Setting DialogResult on a form shown with ShowDialog closes it and returns OK to the
        ' caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Rebuilds both the saved-report list and the targets grid for the selected period. The first
    ''' 14 characters of the selector text are taken as the period start and matched against
    ''' incidentDate.
    ''' </summary>
    Private Sub beginningOpPeriod_SelectedIndexChanged(sender As Object, e As EventArgs) Handles beginningOpPeriod.SelectedIndexChanged

        'get the reports for this operational period
        currentForms.Items.Clear()
        Dim rs As DataSet
        rs = SQLquery("SELECT reportVersion, reportNumber, timeCreated FROM ICS209 " + _
                     "WHERE facility='" & fixTic(ICPName.Text) & "' AND " + _
                     "incident='" & fixTic(myMissionName) & "' AND " + _
                     "incidentDate='" & MYSQLdate(Mid(beginningOpPeriod.Text, 1, 14)) & "' " + _
                     "ORDER BY timecreated")
        Dim rsData As DataRow

        If Not dataEOF(rs) Then
            For Each rsData In rs.Tables(0).Rows
                ' Each entry starts with the report number followed by " - ". The currentForms
                ' handler reads that number back through readDash and Val, so an entry such as "3
                ' - ..." loads report 3.
                currentForms.Items.Add(rsData.Item("reportNumber") & " - " & Format(CDate(rsData.Item("timeCreated")), "MM/dd/yyyy HH:mm"))
            Next
        End If
        ' "New ..." is always the last entry, so saved reports occupy every index before it.
        currentForms.Items.Add("New ...")
        ' With no saved reports, "New ..." is selected so a fresh form is prefilled. Otherwise the
        ' report with the latest timecreated is selected, which is the second-to-last entry. The
        ' selection drives currentForms_SelectedIndexChanged.
        If currentForms.Items.Count = 1 Then
            currentForms.SelectedIndex = 0
        Else
            currentForms.SelectedIndex = currentForms.Items.Count - 2
        End If

        Grid.Rows.Clear()
        ' Targets are filtered only by incident, not by facility, and are ordered by desired time
        ' and then priority. Grid columns: 0 name, 1 organization, 2 desired, 3 task short name, 4
        ' sortie, 5 status, 6 resource, 7 type.
        rs = SQLquery("SELECT * FROM targets " + "WHERE incident='" & fixTic(myMissionName) & "' " + "ORDER By desired, priority")
        If Not dataEOF(rs) Then

            For Each rsData In rs.Tables(0).Rows

                Grid.Rows.Add()

                If rsData.Item("targetName") = "3- EASTPORT" Then
                    Application.DoEvents()
                End If

                Grid.Item(0, Grid.Rows.Count - 1).Value = rsData.Item("targetName")
                Grid.Item(1, Grid.Rows.Count - 1).Value = rsData.Item("organization")
                Grid.Item(2, Grid.Rows.Count - 1).Value = rsData.Item("desired")
                Grid.Item(6, Grid.Rows.Count - 1).Value = rsData.Item("resource")
                Grid.Item(7, Grid.Rows.Count - 1).Value = rsData.Item("type")
                ' "Queued" is the status for a target that no task request names; the lookups
                ' below may replace it.
                Grid.Item(5, Grid.Rows.Count - 1).Value = "Queued"

                ' Follows a chain of lookups: target name to TaskRequestNames, then taskNo to
                ' TaskRequests, then assignedToSortie to sorties. Only the first row at each step
                ' is used, and rs2 and rsData2 are reused along the way.
                Dim rs2 As DataSet = SQLquery("SELECT * FROM TaskRequestNames " + _
                                        "WHERE facility='" & fixTic(ICPName.Text) & "' AND incident='" & fixTic(myMissionName) & "' AND " + _
                                        "targetName='" & fixTic(rsData.Item("targetName").ToString) & "'")
                Dim rsData2 As DataRow
                If Not dataEOF(rs2) Then
                    rsData2 = rs2.Tables(0).Rows(0)
                    rs2 = SQLquery("SELECT * FROM TaskRequests " + _
                                        "WHERE facility='" & fixTic(ICPName.Text) & "' AND incident='" & fixTic(myMissionName) & "' AND " + _
                                        " taskNo=" & rsData2.Item("taskNo"))
                    If Not dataEOF(rs2) Then
                        rsData2 = rs2.Tables(0).Rows(0)
                        Grid.Item(3, Grid.Rows.Count - 1).Value = rsData2.Item("shortName")
                        Grid.Item(4, Grid.Rows.Count - 1).Value = rsData2.Item("assignedToSortie").ToString

                        ' A task with no sortie keeps the "Queued" status even though its short
                        ' name is shown.
                        If rsData2.Item("assignedToSortie").ToString <> "" Then
                            rs2 = SQLquery("SELECT etd, atd, ata FROM sorties " + _
                                            "WHERE mission='" & fixTic(myMissionName) & "' AND sortie='" & fixTic(rsData2.Item("assignedToSortie").ToString) & "'")
                            If Not dataEOF(rs2) Then
                                rsData2 = rs2.Tables(0).Rows(0)
                                ' The most advanced time decides the status: ata gives Complete,
                                ' then atd gives In Process, then etd gives Scheduled. A sortie
                                ' with etd and atd but no ata shows "In Process"; one with none of
                                ' the three shows "Assigned".
                                If IsDate(rsData2.Item("ata")) Then
                                    Grid.Item(5, Grid.Rows.Count - 1).Value = "Complete"
                                ElseIf IsDate(rsData2.Item("atd")) Then
                                    Grid.Item(5, Grid.Rows.Count - 1).Value = "In Process"
                                ElseIf IsDate(rsData2.Item("etd")) Then
                                    Grid.Item(5, Grid.Rows.Count - 1).Value = "Scheduled"
                                Else
                                    Grid.Item(5, Grid.Rows.Count - 1).Value = "Assigned"
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        End If
    End Sub
    Private Sub currentForms_SelectedIndexChanged(sender As Object, e As EventArgs) Handles currentForms.SelectedIndexChanged
        ' SelectedIndex is -1 while the list is being cleared and refilled by the period handler,
        ' so nothing is loaded then.
        If currentForms.SelectedIndex = -1 Then
            Exit Sub
        End If
        If currentForms.Text = "New ..." Then
            'clean out all the buoxes
            clearForm()
            'get the next reportNumber
            Dim rs As DataSet = SQLquery("SELECT max(reportNumber) AS rpnum FROM ICS209 " + _
                            "WHERE reportNumber IS NOT NULL AND " + _
                            "facility='" & fixTic(ICPName.Text) & "' AND " + _
                            "incident='" + fixTic(myMissionName) + "'")
            ' Report numbers run per facility and incident across all periods. If the highest
            ' saved number is 4, the new form gets 5. With no rows MAX yields NULL, which fails
            ' IsNumeric and leaves the default of 1.
            reportNo.Text = 1
            If Not dataEOF(rs) Then
                If IsNumeric(rs.Tables(0).Rows(0).Item(0)) Then
                    reportNo.Text = Int(rs.Tables(0).Rows(0).Item(0)) + 1
                End If
            End If
            ' The creation time is taken in UTC, matching the fixed 'GMT' timeZone that Save
            ' writes.
            created1.Text = Format(Now.ToUniversalTime(), "MM/dd/yyyy HH:mm")
            ' VB converts the text for this comparison, so only report number 1 is marked Initial;
            ' every later number is marked Update.
            If reportNo.Text = 1 Then
                initial.Checked = True
            Else
                update1.Checked = True
            End If

            Dim rsData As DataRow

            'Fill the block 28 information for new forms
            rs = SQLquery("SELECT * FROM SortieList " + _
                        "WHERE facility='" & fixTic(ICPName.Text) & "' AND incident='" & fixTic(myMissionName) & "' " + _
                        "ORDER BY sortieNumber")
            If Not dataEOF(rs) Then
                For Each rsData In rs.Tables(0).Rows
                    Dim nextField As String = rsData.Item("estDeparture")
                    ' target is the period end, found by adding opPeriodHours to the period start.
                    Dim target = DateAdd(DateInterval.Hour, opPeriodHours, CDate(Mid(Me.beginningOpPeriod.Text, 1, 14)))
                    ' flag is zero or positive when the estimated departure falls at or before the
                    ' period end. flag2 compares the period end with the period start and is
                    ' negative only when opPeriodHours is negative. A sortie line is added only
                    ' when both tests hold.
                    Dim flag As Short = DateTime.Compare(target, CDate(nextField))
                    Dim flag2 As Short = DateTime.Compare(target, CDate(Mid(Me.beginningOpPeriod.Text, 1, 14)))
                    If System.Convert.ToBoolean((flag >= 0) And (flag2 < 0)) Then
                        ' Only these four statuses add a line; a sortie with any other status
                        ' contributes nothing to block 28.
                        Select Case rsData.Item("status")
                            Case "Complete"
                                Me.i_28.Text = (((i_28.Text & "Tasking " & rsData.Item("trackingNo")) & " was completed ") & ControlChars.NewLine)
                            Case "Cancel"
                                Me.i_28.Text = ((i_28.Text & "Tasking " & rsData.Item("trackingNo")) & " was cancelled ") & ControlChars.NewLine
                            Case "Approved/Released"
                                Me.i_28.Text = ((i_28.Text & "Tasking " & rsData.Item("trackingNo")) & " is in progress") & ControlChars.NewLine
                            Case "Pending Release"
                                Me.i_28.Text = ((i_28.Text & "Tasking " & rsData.Item("trackingNo")) & " is waiting to be released") & ControlChars.NewLine
                        End Select
                    End If
                Next
            End If

            'Add in the ground taskings
            rs = SQLquery("SELECT * FROM GndSortieList " + _
                        "WHERE facility='" & fixTic(ICPName.Text) & "' AND incident='" & fixTic(myMissionName) & "' " + _
                        "ORDER BY sortieNo")
            If Not dataEOF(rs) Then
                For Each rsData In rs.Tables(0).Rows
                    ' Ground sorties use the ETD column and also treat plain "Approved" as in
                    ' progress; otherwise they follow the same rules as the air sorties above.
                    Dim nextField As String = rsData.Item("ETD")
                    Dim target = DateAdd(DateInterval.Hour, opPeriodHours, CDate(Mid(Me.beginningOpPeriod.Text, 1, 14)))
                    Dim flag As Short = DateTime.Compare(target, CDate(nextField))
                    Dim flag2 As Short = DateTime.Compare(target, CDate(Mid(Me.beginningOpPeriod.Text, 1, 14)))
                    If System.Convert.ToBoolean((flag >= 0) And (flag2 < 0)) Then
                        Select Case rsData.Item("status")
                            Case "Complete"
                                Me.i_28.Text = (((i_28.Text & "Tasking " & rsData.Item("trackingNo")) & " was completed ") & ControlChars.NewLine)
                            Case "Cancel"
                                Me.i_28.Text = ((i_28.Text & "Tasking " & rsData.Item("trackingNo")) & " was cancelled ") & ControlChars.NewLine
                            Case "Approved/Released", "Approved"
                                Me.i_28.Text = ((i_28.Text & "Tasking " & rsData.Item("trackingNo")) & " is in progress") & ControlChars.NewLine
                            Case "Pending Release"
                                Me.i_28.Text = ((i_28.Text & "Tasking " & rsData.Item("trackingNo")) & " is waiting to be released") & ControlChars.NewLine
                        End Select
                    End If
                Next
            End If


            ' Blocks 29 and 30 are not derived from other tables and start as N/A on new forms.
            i_29.Text = "N/A"
            i_30.Text = "N/A"

            'Fill the block 33 information for new forms
            i_33.Text = "Our first priority is the safety of our Personnel and resources."
            ' The stock safety sentence stays unless ICS208 has a safety message for this
            ' facility, incident and period start.
            rs = SQLquery("SELECT safetyMessage FROM ICS208 " + _
                        "WHERE facility='" & fixTic(ICPName.Text) & "' AND incidentNumber='" & fixTic(myMissionName) & "' AND " + _
                        "periodStart='" & MYSQLdate(Mid(Me.beginningOpPeriod.Text, 1, 14)) & "'")
            If Not dataEOF(rs) Then
                Me.i_33.Text = rs.Tables(0).Rows(0).Item(0)
            End If

            'Fill the block 35 information for new forms
            i_35.Text = ""
            rs = SQLquery("SELECT weather FROM ICS202 " + _
                          "WHERE facility='" & fixTic(ICPName.Text) & "' AND incident='" & fixTic(myMissionName) & "' AND " + _
                          "incidentdate='" + MYSQLdate(Mid(Me.beginningOpPeriod.Text, 1, 14)) + "'")
            If Not dataEOF(rs) Then
                i_35.Text = rs.Tables(0).Rows(0).Item(0)
            End If

            'Fill the block 36 informationZZ for new forms
            i_36.Text = ""

            'Tasking Orders that have not been assigned (not due at 202 time)
            rs = SQLquery("SELECT shortName, dueDTG, reqType FROM TaskRequests " + _
                          "WHERE facility='" & fixTic(ICPName.Text) & "' AND incident='" & fixTic(myMissionName) & "' AND " + _
                          "assignedToSortie IS NULL")
            If Not dataEOF(rs) Then
                For Each rsData In rs.Tables(0).Rows
                    Dim dueTime As String = rsData.Item("dueDTG")
                    ' dueDTG is cut by position: characters 1-2, 3-5 and 6-9 become
                    ' space-separated date parts, and 10-11 and 12-13 become hours and minutes
                    ' joined by a colon, giving text that CDate can parse.
                    dueTime = Mid(dueTime, 1, 2) + " " + Mid(dueTime, 3, 3) + " " + Mid(dueTime, 6, 4) + " " + Mid(dueTime, 10, 2) + ":" + Mid(dueTime, 12, 2)
                    ' Only tasks due at or before the period end are listed; tasks due later are
                    ' left for a later report.
                    If DateTime.Compare(DateAdd(DateInterval.Hour, opPeriodHours, CDate(Mid(Me.beginningOpPeriod.Text, 1, 14))), CDate(dueTime)) >= 0 Then
                        i_36.Text = i_36.Text & "Tasking " & rsData.Item("shortName") & " is due at " & dueTime & " and has not been assigned to a sortie " & vbNewLine
                    End If
                Next
            End If

            'Fill in ALL the targetss
            Dim newNext = DateAdd(DateInterval.Hour, opPeriodHours, CDate(Mid(Me.beginningOpPeriod.Text, 1, 14)))
            ' Adds targets whose desired time is before the period end and whose name appears in
            ' no TaskRequestNames row for the first entry of incident_Numbers. The period end is
            ' concatenated as a Date, so its default string form is what the database compares
            ' against.
            rs = SQLquery("Select * From targets " + _
                             "Where desired < '" & newNext & "' AND " + _
                             "facility='" & fixTic(ICPName.Text) & "' AND incident='" & fixTic(myMissionName) & "' AND " + _
                             "targetName NOT IN (SELECT (targetName) FROM TaskRequestNames WHERE " + _
                             "incident='" & fixTic(incident_Numbers(0)) & "')")
            If Not dataEOF(rs) Then
                For Each rsData In rs.Tables(0).Rows
                    i_36.Text = ((((i_36.Text & rsData.Item("type") & " ") & rsData.Item("targetName") & " is due at ") & rsData.Item("desired") & " and has not been assigned to a Tasking Order ") & ControlChars.NewLine)
                Next
            End If

            'Fill the block 37 information for new forms from previous block 7 information
            i_37.Text = "."
            ' The "." placeholder is replaced by the ICS202 objectives for the same period start
            ' when such a row exists.
            rs = SQLquery("SELECT objectives FROM ICS202 " + _
                        "WHERE facility='" & fixTic(ICPName.Text) & "' AND incident='" & fixTic(myMissionName) & "' AND " + _
                        "incidentDate='" & MYSQLdate(Mid(Me.beginningOpPeriod.Text, 1, 14)) & "'")
            If Not dataEOF(rs) Then
                i_37.Text = rs.Tables(0).Rows(0).Item(0)
            End If


            'Tasking Orders that have not been assigned (not due at 202 time)
            i_41.Text = "."
            ' Block 41 uses the same unassigned-task query and period-end test as block 36, but
            ' lists only the name and due time.
            rs = SQLquery("SELECT shortName, dueDTG FROM TaskRequests " + _
                       "WHERE facility='" & fixTic(ICPName.Text) & "' AND incident='" & fixTic(myMissionName) & "' AND " + _
                       "assignedToSortie IS NULL")
            If Not dataEOF(rs) Then
                For Each rsData In rs.Tables(0).Rows
                    Dim dueTime As String = rsData.Item("dueDTG")
                    dueTime = Mid(dueTime, 1, 2) + " " + Mid(dueTime, 3, 3) + " " + Mid(dueTime, 6, 4) + " " + Mid(dueTime, 10, 2) + ":" + Mid(dueTime, 12, 2)
                    If DateTime.Compare(DateAdd(DateInterval.Hour, opPeriodHours, CDate(Mid(Me.beginningOpPeriod.Text, 1, 14))), CDate(dueTime)) >= 0 Then
                        i_41.Text = i_41.Text & "Tasking " & rsData.Item("shortName") & " is due at " & dueTime & vbNewLine
                    End If
                Next
            End If

            i_53.Text = ""
            ' Ordering by aircraft descending puts rows with a non-zero aircraft flag first, so
            ' aircraft are listed before vehicles. Each entry is followed by a blank line.
            rs = SQLquery("SELECT aircraft, number, model, stagingArea FROM ICS218 " + _
                          "WHERE facility='" & fixTic(ICPName.Text) & "' AND incident='" & fixTic(myMissionName) & "' AND " + _
                          "incidentDate='" & MYSQLdate(Mid(beginningOpPeriod.Text, 1, 14)) & "' " + _
                          "ORDER BY aircraft desc")
            If Not dataEOF(rs) Then
                For Each rsData In rs.Tables(0).Rows
                    If rsData.Item("aircraft") <> 0 Then
                        i_53.Text = (((i_53.Text & "aircraft: " & rsData.Item("model") & " " & rsData.Item("number") & " available at " & rsData.Item("stagingArea"))) & ControlChars.NewLine) & ControlChars.NewLine
                    Else
                        i_53.Text = (((i_53.Text & "Vehicle: " & rsData.Item("model") & " " & rsData.Item("number") & " available at " & rsData.Item("stagingArea"))) & ControlChars.NewLine) & ControlChars.NewLine
                    End If
                Next
            End If

            ' For each distinct staging area in ICS211 for this period, a second query counts its
            ' capid rows. COUNT always returns one row, so reading Rows(0) of rs2 does not depend
            ' on any member being present.
            rs = SQLquery("SELECT stagingArea FROM ICS211 " + _
                          "WHERE facility='" & fixTic(ICPName.Text) & "' AND incident='" & fixTic(myMissionName) & "' AND " + _
                          "incidentDate='" & MYSQLdate(Mid(beginningOpPeriod.Text, 1, 14)) & "' GROUP BY stagingArea ORDER BY stagingArea")
            If Not dataEOF(rs) Then
                Dim rs2 As DataSet
                For Each rsData In rs.Tables(0).Rows
                    rs2 = SQLquery("SELECT count(capid) as mbrCnt FROM ICS211 " & _
                           "WHERE stagingArea='" & fixTic(rsData.Item("stagingArea").ToString) & "' AND " & _
                           "facility='" & fixTic(ICPName.Text) & "' AND incident='" & fixTic(myMissionName) & "' AND " & _
                           "incidentDate='" & MYSQLdate(Mid(Me.beginningOpPeriod.Text, 1, 14)) & "'")

                    i_53.Text = ((i_53.Text & "Personnel at " & rsData.Item("stagingArea") & ":  " & rs2.Tables(0).Rows(0).Item(0) & " are available") & ControlChars.NewLine) & ControlChars.NewLine
                Next
            End If

        Else
            ' A saved report was picked, so the boxes are cleared and then overwritten from that
            ' ICS209 row.
            clearForm()

            Dim rsData As DataRow

            Dim rs As DataSet = SQLquery("SELECT * FROM ICS209 " + _
                            "WHERE facility='" & fixTic(ICPName.Text) & "' AND incident='" & fixTic(myMissionName) + "' AND " + _
                            "incidentDate='" & MYSQLdate(Mid(beginningOpPeriod.Text, 1, 14)) + "' AND " + _
                            "reportNumber=" & Val(readDash(currentForms.Text)).ToString(System.Globalization.CultureInfo.InvariantCulture))
            If Not dataEOF(rs) Then
                rsData = rs.Tables(0).Rows(0)
                ' Setting ID makes the form count as saved, which enables printing and makes Save
                ' delete this row before it reinserts the record.
                ID.Text = rsData.Item("id")
                ' clearForm does not reset the version buttons, so a stored version other than
                ' these three leaves the previous selection in place.
                Select Case rsData.Item("reportVersion").ToString
                    Case "Initial"
                        initial.Checked = True
                    Case "Update"
                        update1.Checked = True
                    Case "Final"
                        final.Checked = True
                End Select
                reportNo.Text = rsData.Item("reportNumber")
                item4.Text = rsData.Item("box4").ToString
                item5.Text = rsData.Item("box5").ToString
                ' An empty submitted value leaves the box blank, as clearForm set it, rather than
                ' passing it to CDate.
                If rsData.Item("submitted").ToString <> "" Then
                    submitted.Text = Format(CDate(rsData.Item("submitted")), "MM/dd/yyyy HH:mm")
                End If
                created1.Text = Format(CDate(rsData.Item("timecreated")), "MM/dd/yyyy HH:mm")


                i_25.Text = rsData.Item("box25").ToString
                i_26.Text = rsData.Item("box26").ToString
                i_27.Text = rsData.Item("box27").ToString
                i_28.Text = rsData.Item("box28").ToString
                i_29.Text = rsData.Item("box29").ToString
                i_30.Text = rsData.Item("box30").ToString
                i_33.Text = rsData.Item("box33").ToString
                i_35.Text = rsData.Item("box35").ToString
                i_36.Text = rsData.Item("box36").ToString
                i_37.Text = rsData.Item("box37").ToString
                RichTextBox7.Text = rsData.Item("box40").ToString
                i_41.Text = rsData.Item("box41").ToString
                i_53.Text = rsData.Item("box53").ToString

            End If

        End If
    End Sub
    ''' <summary>
    ''' Empties the editable report boxes, the two timestamps and ID. The version buttons, reportNo,
    ''' item4 and item5 are left alone, and callers set them afterwards.
    ''' </summary>
    Public Sub clearForm()
        i_25.Text = ""
        i_26.Text = ""
        i_27.Text = ""
        i_28.Text = ""
        i_30.Text = ""
        i_33.Text = ""
        i_35.Text = ""
        i_36.Text = ""
        i_37.Text = ""
        RichTextBox7.Text = ""
        i_41.Text = ""
        i_53.Text = ""
        i_29.Text = ""
        created1.Text = ""
        submitted.Text = ""
        ' With ID empty, Save inserts a new row instead of deleting an existing one first.
        ID.Text = ""
    End Sub

    ''' <summary>
    ''' A report is stored by building one INSERT from column and value lists that are kept in step.
    ''' Any existing row is deleted first, so an edit replaces the record rather than updating it in
    ''' place.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem.Click
        'Saves the form
        Dim fields As String = ""
        Dim values As String = ""

        If IsNumeric(ID.Text) Then
            ' Only a report loaded from the database has a numeric ID; new forms skip the delete.
            SQLexecute("DELETE FROM ICS209 WHERE id=" & ID.Text)
        End If

        fields = "incident"
        values = "'" & fixTic(myMissionName) & "'"

        fields += ", facility"
        values += ", '" & fixTic(ICPName.Text) & "'"

        fields += ", incidentDate"
        values += ", '" & MYSQLdate(Mid(beginningOpPeriod.Text, 1, 14)) & "'"

        fields += ", opperiodEnd"
        ' opperiodEnd is computed the same way as the period end used when prefilling a new form:
        ' the period start plus opPeriodHours.
        values += ", '" + MYSQLdate(DateAdd(DateInterval.Hour, opPeriodHours, CDate(Mid(beginningOpPeriod.Text, 1, 14)))) + "'"

        ' The three buttons are checked separately. If none is checked, reportVersion is left out
        ' of the insert.
        If initial.Checked Then
            fields += ", reportVersion"
            values += ", 'Initial'"
        End If

        If update1.Checked Then
            fields += ", reportVersion"
            values += ", 'Update'"
        End If

        If final.Checked Then
            fields += ", reportVersion"
            values += ", 'Final'"
        End If

        fields += ", reportNumber"
        ' Val reads the leading number of the box text; text that starts with no digits gives 0.
        values += ", " + Val(reportNo.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)

        fields += ", Box4"
        values += ", '" + fixTic(item4.Text) + "'"

        fields += ", Box5"
        values += ", '" + fixTic(item5.Text) + "'"

        'Zone is always GMT 
        fields += ", timeZone"
        values += ", 'GMT'"

        fields += ", preparedBy"
        ' preparedBy is written from user_name, and icsPosition from the value worked out on load.
        values += ", '" & fixTic(user_name) & "'"

        fields += ", icsPosition"
        values += ", '" + fixTic(icsPosition) + "'"

        ' A submitted time is stored only when the box holds a parsable date.
        If IsDate(submitted.Text) Then
            fields += ", submitted"
            values += ", '" + MYSQLdate(submitted.Text) + "'"
        End If

        ' Empty boxes are left out of the column list instead of being written as empty strings.
        If i_25.Text <> "" Then
            fields += ", box25"
            values += ", '" & fixTic(i_25.Text) & "'"
        End If
        If i_26.Text <> "" Then
            fields += ", box26"
            values += ", '" & fixTic(i_26.Text) & "'"
        End If


        If i_27.Text <> "" Then
            fields += ", box27"
            values += ", '" & fixTic(i_27.Text) & "'"
        End If

        If i_28.Text <> "" Then
            fields += ", box28"
            values += ", '" & fixTic(i_28.Text) & "'"
        End If

        If i_29.Text <> "" Then
            fields += ", box29"
            values += ", '" & fixTic(i_29.Text) & "'"
        End If

        If i_30.Text <> "" Then
            fields += ", box30"
            values += ", '" & fixTic(i_30.Text) & "'"
        End If

        If i_33.Text <> "" Then
            fields += ", box33"
            values += ", '" & fixTic(i_33.Text) & "'"
        End If

        If i_35.Text <> "" Then
            fields += ", box35"
            values += ", '" & fixTic(i_35.Text) & "'"
        End If


        If i_36.Text <> "" Then
            fields += ", box36"
            values += ", '" & fixTic(i_36.Text) & "'"
        End If

        If i_37.Text <> "" Then
            fields += ", box37"
            values += ", '" & fixTic(i_37.Text) & "'"
        End If

        If RichTextBox7.Text <> "" Then
            fields += ", box40"
            values += ", '" & fixTic(RichTextBox7.Text) & "'"
        End If

        If i_41.Text <> "" Then
            fields += ", box41"
            values += ", '" & fixTic(i_41.Text) & "'"
        End If

        If i_53.Text <> "" Then
            fields += ", box53"
            values += ", '" & fixTic(i_53.Text) & "'"
        End If

        ' A loaded report keeps its original creation time, which keeps its place in the
        ' time-ordered report list; a form without a valid time is stamped with the current UTC
        ' time.
        If IsDate(created1.Text) Then
            fields += ", timecreated"
            values += ", '" & MYSQLdate(created1.Text) & "'"
        Else
            fields += ", timecreated"
            values += ", '" & MYSQLdate(Now.ToUniversalTime()) & "'"
        End If

        SQLexecute("INSERT INTO ICS209 (" & fields & ") VALUES (" & values & ")")

        ' Rerunning the period handler rebuilds the report list and grid. It then selects the
        ' report with the latest creation time, which reloads that row from the database.
        beginningOpPeriod_SelectedIndexChanged(Nothing, Nothing)

    End Sub
    ''' <summary>
    ''' Fills the facility selector with the incident's ICP and IB facilities and then restores the
    ''' selection that was there before.
    ''' </summary>
    Public Sub FillFacilities()
        Dim rs As DataSet
        Dim rsData As DataRow

        Dim saveFacility As String = ICPName.Text
        Dim newFacility As New Hashtable

        ICPName.Items.Clear()

        rs = SQLquery("SELECT facilityName FROM Facilities" + _
                      " WHERE (facilityType='ICP' OR facilityType='IB') AND facilityName IS NOT NULL AND incident='" & fixTic(myMissionName) & "'" + _
                      " GROUP BY facilityName ORDER BY facilityName")
        If Not dataEOF(rs) Then
            For Each rsData In rs.Tables(0).Rows
                ' Names that are blank or contain a line feed are skipped.
                If Trim$(rsData.Item("FacilityName").ToString) <> "" And _
                  InStr(Trim$(rsData.Item("FacilityName").ToString), Chr(10)) = 0 Then
                    ' The Hashtable records each name as it is added. Adding a name that is
                    ' already there throws, and the empty Catch swallows it, so each name appears
                    ' once in the list.
                    Try
                        newFacility.Add(rsData.Item("FacilityName"), 1)
                        ICPName.Items.Add(rsData.Item("FacilityName"))
                    Catch ex As Exception

                    End Try
                End If
            Next
        End If

        ' sort the numeric groups 
        ICPName.Sorted = True
        Application.DoEvents()
        ICPName.Sorted = False

        ' The facility chosen before the refill is kept; on first use the box falls back to
        ' thisBaseName.
        If saveFacility <> "" Then
            ICPName.Text = saveFacility
        Else
            ICPName.Text = thisBaseName
        End If

    End Sub
End Class
