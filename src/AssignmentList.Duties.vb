' Shows, edits and stores the ICS 203 staff assignments of one facility, incident and operational
' period on a tabbed form of named text boxes. Picking a period in PeriodSelector loads that
' period's ICS203 rows into the boxes by section code, records the period start in currentOperiod
' and enables printing. Button1 writes the boxes back by deleting the period's rows and inserting
' one row per filled box, so it relies on currentOperiod having been set by a period selection
' first. ICPname.Text and myMissionName scope every read and write.
Partial Public Class AssignmentList
    Inherits System.Windows.Forms.Form

#Region "Printing ICS203"
    ''' <summary>
    ''' Receives a Date; the period handler passes the start text, which VB converts implicitly, so
    ''' that text must parse as a date in the current culture.
    ''' </summary>
    Sub getDuties(operPeriod As Date)
        'Gets latest information about postitions.
        clearList()

        'remove personnel
        Dim PosData As DataSet = SQLquery("SELECT leader FROM ICS203 WHERE facility='" & fixTic(ICPname.Text) & "' AND incident='" & fixTic(myMissionName) & "' AND incidentDate='" & MYSQLdate(operPeriod) & "' AND unitType='ICS203' GROUP BY leader ORDER by leader")
        If dataEOF(PosData) = False Then
            For Each row As DataRow In PosData.Tables(0).Rows
                If row("leader").ToString <> "" And 0 = 1 Then
                    pList.Items.Remove(row("leader"))
                    pList1.Items.Remove(row("leader"))
                    pList2.Items.Remove(row("leader"))
                    pList3.Items.Remove(row("leader"))
                    pList4.Items.Remove(row("leader"))
                    pList5.Items.Remove(row("leader"))

                End If
            Next
        End If

        ' Each row carries a leader, a section code and a branch. The Select below reads
        ' "mySection" and "Branch" in different case, which still works because DataRow name
        ' lookups fall back to a case-insensitive match.
        PosData = SQLquery("SELECT leader, mysection, branch FROM ICS203 WHERE facility='" & fixTic(ICPname.Text) & "' AND  incident='" & fixTic(myMissionName) & "' AND incidentDate='" & MYSQLdate(operPeriod) & "' AND unitType='ICS203'")
        If dataEOF(PosData) = False Then
            For Each row As DataRow In PosData.Tables(0).Rows
                ' Rows are handled in the order the query returns them. For most codes a later row
                ' with the same code simply overwrites the box filled by an earlier one.
                Select Case row("mySection").ToString
                    Case "IC", "IC3", "IC2", "IC1"
                        ' The IC codes fill the first empty box in the order IC, ICD, UC1, UC2.
                        ' For example, with two IC rows, the first goes to IC and the second to
                        ' ICD. A fifth IC row is dropped once all four boxes hold text, and ICD or
                        ' UC rows processed later still overwrite these boxes.
                        If IC.Text = "" Then IC.Text = row("leader").ToString Else If ICD.Text = "" Then ICD.Text = row("leader").ToString Else If UC1.Text = "" Then UC1.Text = row("leader").ToString Else If UC2.Text = "" Then UC2.Text = row("leader").ToString
                    Case "UC1"
                        UC1.Text = row("leader").ToString
                        UC1Label.Text = row("Branch").ToString
                    Case "UC2"
                        UC2.Text = row("leader").ToString
                        UC2Label.Text = row("Branch").ToString
                    Case "ICD"
                        ICD.Text = row("leader").ToString
                    ' Two codes share one box here, so whichever of SO or MSO comes last wins.
                    Case "SO", "MSO"
                        SO.Text = row("leader").ToString
                    Case "PIO"
                        PIO.Text = row("leader").ToString
                    Case "LO"
                        LO.Text = row("leader").ToString
                    Case "AR1"
                        AR1.Text = row("leader").ToString
                        AR1label.Text = row("Branch").ToString
                    Case "AR2"
                        AR2.Text = row("leader").ToString
                        AR2label.Text = row("Branch").ToString
                    Case "AR3"
                        AR3.Text = row("leader").ToString
                        AR3label.Text = row("Branch").ToString
                    Case "AR4"
                        AR4.Text = row("leader").ToString
                        AR4label.Text = row("Branch").ToString
                    Case "AR5"
                        AR5.Text = row("leader").ToString
                        AR5label.Text = row("Branch").ToString
                    Case "AR6"
                        AR6.Text = row("leader").ToString
                        AR6label.Text = row("Branch").ToString
                    Case "PSC"
                        PSC.Text = row("leader").ToString
                    Case "DPSC"
                        DPSC.Text = row("leader").ToString
                    Case "RU"
                        RU.Text = row("leader").ToString
                    Case "SU"
                        SU.Text = row("leader").ToString
                    Case "DU"
                        DU.Text = row("leader").ToString
                    Case "DMU"
                        DMU.Text = row("leader").ToString
                    Case "TS1"
                        TS1.Text = row("leader").ToString
                    Case "TS2"
                        TS2.Text = row("leader").ToString
                        TS2label.Text = row("Branch").ToString
                    Case "TS3"
                        TS3.Text = row("leader").ToString
                        TS3label.Text = row("Branch").ToString
                    Case "TS4"
                        TS4.Text = row("leader").ToString
                        TS4label.Text = row("Branch").ToString
                    Case "LSC"
                        LSC.Text = row("leader").ToString
                    Case "DLSC"
                        DLSC.Text = row("leader").ToString
                    Case "SB1"
                        ' The leader goes into the heading box SB1label itself. Button1 saves that
                        ' heading back under the code SB1 when the page has no box named SB1, so
                        ' it round-trips.
                        SB1label.Text = row("leader").ToString
                    Case "SB1DIR"
                        SB1DIR.Text = row("leader").ToString
                    Case "SB1SU"
                        SB1SU.Text = row("leader").ToString
                    Case "SB1FU"
                        SB1FU.Text = row("leader").ToString
                    Case "SB1GU"
                        SB1GU.Text = row("leader").ToString
                    Case "SB2"
                        SB2label.Text = row("leader").ToString
                    Case "SB2DIR"
                        SB2DIR.Text = row("leader").ToString
                    ' CUL rows land in SB2COM and are saved back as SB2COM, so the CUL code does
                    ' not survive a save.
                    Case "SB2COM", "CUL"
                        SB2COM.Text = row("leader").ToString
                    Case "SB2MU"
                        SB2MU.Text = row("leader").ToString
                    Case "SB2FU"
                        SB2FU.Text = row("leader").ToString
                    Case "OSC"
                        OSC.Text = row("leader").ToString
                    Case "DOSC"
                        DOSC.Text = row("leader").ToString
                    Case "OSCP1"
                        OSCP1.Text = row("leader").ToString
                        OSCP1label.Text = row("Branch").ToString
                    Case "STGM"
                        STGM.Text = row("leader").ToString
                    ' Both codes set the branch heading to the fixed text "Ground Branch",
                    ' replacing any leader an OPB1 row may have put there.
                    Case "OBD1", "GBD"
                        OPB1label.Text = "Ground Branch"
                        OBD1.Text = row("leader").ToString
                    Case "OPB1"
                        OPB1label.Text = row("leader").ToString
                    Case "DODB1"
                        DODB1.Text = row("leader").ToString
                    Case "DG1"
                        DG1.Text = row("leader").ToString
                        DG1label.Text = row("Branch").ToString
                    Case "DG2"
                        DG2.Text = row("leader").ToString
                        DG2label.Text = row("Branch").ToString
                    Case "DG3"
                        DG3.Text = row("leader").ToString
                        DG3label.Text = row("Branch").ToString
                    Case "DG4"
                        DG4.Text = row("leader").ToString
                        DG4label.Text = row("Branch").ToString
                    Case "DG5"
                        DG5.Text = row("leader").ToString
                        DG5label.Text = row("Branch").ToString
                    Case "ODB2"
                        ODB2.Text = row("leader").ToString
                    Case "OPB2"
                        OPB2label.Text = row("leader").ToString
                    Case "DOBD2"
                        DOBD2.Text = row("leader").ToString
                    Case "DG6"
                        DG6.Text = row("leader").ToString
                        DG6label.Text = row("Branch").ToString
                    Case "DG7"
                        DG7.Text = row("leader").ToString
                        DG7label.Text = row("Branch").ToString
                    Case "DG8"
                        DG8.Text = row("leader").ToString
                        DG8label.Text = row("Branch").ToString
                    Case "DG9"
                        DG9.Text = row("leader").ToString
                        DG9label.Text = row("Branch").ToString
                    Case "DG10"
                        DG10.Text = row("leader").ToString
                        DG10label.Text = row("Branch").ToString
                    Case "OPB3label"
                        OPB3label.Text = row("leader").ToString
                    Case "OPB3"
                        OPB3label.Text = row("leader").ToString
                    Case "OBD3"
                        OBD3.Text = row("leader").ToString
                    Case "DOBD3"
                        DOBD3.Text = row("leader").ToString
                    Case "DG11"
                        DG11.Text = row("leader").ToString
                        DG11label.Text = row("Branch").ToString
                    Case "DG12"
                        DG12.Text = row("leader").ToString
                        DG12label.Text = row("Branch").ToString
                    Case "DG13"
                        DG13.Text = row("leader").ToString
                        DG13label.Text = row("Branch").ToString
                    Case "DG14"
                        DG14.Text = row("leader").ToString
                        DG14label.Text = row("Branch").ToString
                    Case "DG15"
                        DG15.Text = row("leader").ToString
                        DG15label.Text = row("Branch").ToString
                    Case "AOBD"
                        AOBD.Text = row("leader").ToString
                    Case "AOBD1"
                        AOBD1.Text = row("leader").ToString
                        AOBD1label.Text = row("Branch").ToString
                    ' The code is AOBD2 but the boxes are named AODB2. Button1 maps the box name
                    ' back to AOBD2 when saving.
                    Case "AOBD2"
                        AODB2.Text = row("leader").ToString
                        AODB2label.Text = row("Branch").ToString
                    Case "FASC"
                        FASC.Text = row("leader").ToString
                    Case "DFASC"
                        DFASC.Text = row("leader").ToString
                    Case "TU"
                        TU.Text = row("leader").ToString
                    Case "PU"
                        PU.Text = row("leader").ToString
                    Case "CCU"
                        CCU.Text = row("leader").ToString
                    Case "CU"
                        CU.Text = row("leader").ToString
                End Select
            Next
        End If

    End Sub

    ''' <summary>
    ''' Prints using the start of the chosen period, which is the text before " to" in the selector,
    ''' together with the current facility and mission.
    ''' </summary>
    Private Sub PrintICS203ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintICS203ToolStripMenuItem.Click
        'print the ICS203 report
        Dim tic As Integer = InStr(Me.PeriodSelector.Text, " to") 'tic marks the loaction to strip with MID. 
        If tic = 0 Then Exit Sub
        ' If " to" is absent, tic is 0 and nothing is printed.
        ' CDate parses the start with the current culture's date format.
        printICS203(ICPname.Text, CDate(Mid(Me.PeriodSelector.Text, 1, tic - 1)), myMissionName, True)
    End Sub

    ''' <summary>
    ''' The selector text is expected to hold a start, the word "to" and an end. Only the part
    ''' before " to" is used. A selection without " to" leaves the boxes, currentOperiod and the
    ''' print item unchanged.
    ''' </summary>
    Private Sub PeriodSelector_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PeriodSelector.SelectedIndexChanged
        Dim x As Integer = InStr(PeriodSelector.Text, " to")
        If x = 0 Then Exit Sub
        getDuties(Mid(PeriodSelector.Text, 1, x - 1))
        ' Kept as text and converted again with CDate when saving, so save and load use the same
        ' period start.
        currentOperiod = Mid(PeriodSelector.Text, 1, x - 1)
        ' Printing stays unavailable until a period has been chosen.
        PrintICS203ToolStripMenuItem.Enabled = True
    End Sub

    ''' <summary>
    ''' Stores the assignments on screen as the period's ICS203 rows, in the codes getDuties reads:
    ''' each box's name (its "label" box gives the branch), a heading box alone under its own name.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The Using block closes the connection when saving finishes or throws.
        Using con As New MySql.Data.MySqlClient.MySqlConnection(DatabaseConnection())
            con.Open()
            ' Saving replaces rather than merges: every ICS203 row of this facility, incident and
            ' period is removed before the screen contents are inserted.
            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand("DELETE FROM ICS203 WHERE facility=@f AND incident=@i AND incidentDate=@d AND unitType='ICS203'", con)
            cmd.Parameters.AddWithValue("@f", ICPname.Text)
            cmd.Parameters.AddWithValue("@i", myMissionName)
            cmd.Parameters.AddWithValue("@d", CDate(currentOperiod))
            ' All parameters are declared once on this command so the same object can run the
            ' INSERT below by changing only CommandText. The DELETE text does not use @w, @l, @c,
            ' @s or @b.
            cmd.Parameters.AddWithValue("@w", WingID)
            cmd.Parameters.Add("@l", MySql.Data.MySqlClient.MySqlDbType.Text)
            cmd.Parameters.Add("@c", MySql.Data.MySqlClient.MySqlDbType.Int32)
            cmd.Parameters.Add("@s", MySql.Data.MySqlClient.MySqlDbType.Text)
            cmd.Parameters.Add("@b", MySql.Data.MySqlClient.MySqlDbType.Text)
            cmd.ExecuteNonQuery()
            cmd.CommandText = "INSERT INTO ICS203 (facility, incident, incidentDate, unitType, wing, leader, leaderCAPID, mySection, branch) VALUES (@f, @i, @d, 'ICS203', @w, @l, @c, @s, @b)"
            ' Only text boxes placed directly on each tab page are visited, because OfType filters
            ' page.Controls and does not search nested containers.
            For Each page As TabPage In TabControl1.TabPages
                For Each box As TextBox In page.Controls.OfType(Of TextBox)()
                    ' "label" is removed case-insensitively. For example, "DG10label" gives "DG10"
                    ' and "SO" stays "SO".
                    Dim code As String = Replace(box.Name, "label", "", Compare:=CompareMethod.Text)
                    ' A box is saved when it has text and either its name has no "label" or no box
                    ' with the stripped name exists on the same page. So "AR1label" is skipped,
                    ' because its text is written as AR1's branch, while a heading like
                    ' "OPB2label" is saved under OPB2 when no OPB2 box exists there.
                    If box.Text <> "" AndAlso (code = box.Name OrElse page.Controls(code) Is Nothing) Then
                        cmd.Parameters("@l").Value = box.Text
                        ' The ID is looked up with the leader text in upper case.
                        cmd.Parameters("@c").Value = mbrCAPIDs(UCase(box.Text))
                        ' Reverses the box-name mismatch of the AOBD2 case in getDuties.
                        cmd.Parameters("@s").Value = If(code = "AODB2", "AOBD2", code)
                        ' The branch comes from the sibling "<name>label" box on the same page, or
                        ' an empty string when there is none. For a heading box such as
                        ' "SB1label", this lookup is "SB1labellabel", which gives an empty string.
                        cmd.Parameters("@b").Value = If(page.Controls(box.Name & "label")?.Text, "")
                        cmd.ExecuteNonQuery()
                    End If
                Next
            Next
        End Using
        ' The form closes only after every insert has run. An exception from a query or a
        ' conversion leaves it open.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both the Exit menu item and Button2 close the form without saving anything.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click, Button2.Click
        Me.Close()
    End Sub
#End Region


End Class
