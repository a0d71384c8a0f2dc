''' <summary>
''' Seeds a demo incident by writing sample ICS form records into the database on a timed schedule.
''' When the form loads it records a base time. Each timer tick then checks six delay boxes, each
''' holding a number of seconds. Once base time plus a box's delay has passed, the tick runs that
''' box's create routine and turns the box green. Green is the only record that a form was written,
''' so each form is written at most once per session. The window closes when all six boxes are
''' green.
''' </summary>
Public Class documentSimulator


    Private Sub documentSimulator_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Stored as text and parsed back with CDate on every tick, so each schedule is measured
        ' from the moment the form opened, to whole-second precision.
        BaseTime.Text = Now

        ' These two calls pass the demo PDF under the startup folder and its caption, keyed as
        ' IncludeDoc1 and Desc1.
        r.SaveSetting("ICS Toolbox", "IAP", "IncludeDoc1", Application.StartupPath & "\ICS Toolbox Demo Mode.pdf")
        r.SaveSetting("ICS Toolbox", "IAP", "Desc1", "ICS Toolbox instructions")


    End Sub

    ''' <summary>
    ''' Adds one ICS202 row for the current incident date, mission and wing. Running it twice gives
    ''' two rows, because nothing is deleted first.
    ''' </summary>
    Public Sub createICS202()

        ' Column names and quoted values are appended in step, so the Nth name always matches the
        ' Nth value in the final INSERT.
        Dim fieldList = "incidentDate"
        Dim valueList = "'" & MYSQLdate(Incident_Date) & "'"

        fieldList &= ", incident"
        valueList &= ", '" & fixTic(myMissionName) & "'"

        fieldList &= ", facility"
        valueList &= ", 'ICP'"

        fieldList &= ", wing"
        valueList &= ", '" & WingID & "'"

        fieldList &= ", startTime"
        valueList &= ", '" & MYSQLdate(Incident_Date) & "'"

        fieldList &= ", author"
        valueList &= ", '" & "Harlow, Jordan" & "'"

        fieldList &= ", objectives"
        valueList &= ", '" & "Demonstrate the capabilities of the ICS Toolbox to support virtual ICP operations." & vbCrLf & vbCrLf & _
                            "Demonstrate how a comprehensive situation board can enhance the overall situational awareness" & "'"

        fieldList &= ", control"
        valueList &= ", '" & "Use a simulated incident To provide effectively show the capabilities Of the toolbox" & vbCrLf & vbCrLf & _
                            "Include moving ADS-B Assets in the situation map" & "'"

        fieldList &= ", weather"
        valueList &= ", '" & "The toolbox is generic and can easilly be integrated into most response agencies." & "'"

        fieldList &= ", fid"
        ' ToFileTimeUtc gives 100-nanosecond ticks since 1601 UTC as a long integer, so fid is a
        ' decimal string that grows over time.
        valueList &= ", '" & Now.ToFileTimeUtc.ToString & "'"


        ' Both lists are wrapped in parentheses only here, so every earlier piece starts with a
        ' leading comma except the first.
        SQLexecute("INSERT INTO ICS202 (" & fieldList & ") VALUES (" & valueList & ")")

        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Replaces the incident date's check-in list with ten fixed people, all checked in at the ICP
    ''' as staff assistants.
    ''' </summary>
    Public Sub createICS211()

        ' In VB, (10) declares indexes 0 to 10. The loop reads only 0 to 9, so slot 10 of each
        ' array stays Nothing.
        Dim capId(10) As String
        capId(0) = "234987"
        capId(1) = "104921"
        capId(2) = "631041"
        capId(3) = "612975"
        capId(4) = "628915"
        capId(5) = "109959"
        capId(6) = "148133"
        capId(7) = "618136"
        capId(8) = "559469"
        capId(9) = "612910"

        Dim firstName(10) As String
        firstName(0) = "Ken"
        firstName(1) = "Robert"
        firstName(2) = "David"
        firstName(3) = "Paul"
        firstName(4) = "Carl"
        firstName(5) = "Peter"
        firstName(6) = "Michael"
        firstName(7) = "Kathryn"
        firstName(8) = "Sally"
        firstName(9) = "Donald"


        Dim lastName(10) As String
        lastName(0) = "Adams"
        lastName(1) = "Baily"
        lastName(2) = "Barton"
        lastName(3) = "Allen"
        lastName(4) = "Rooney"
        lastName(5) = "Baker"
        lastName(6) = "Marsh"
        lastName(7) = "Jones"
        lastName(8) = "Watson"
        lastName(9) = "Nelson"

        ' Clears earlier rows for the same incident date, so running this again replaces the list
        ' rather than doubling it.
        SQLexecute("DELETE FROM ICS211 WHERE incidentDate='" & MYSQLdate(Incident_Date) & "'")

        ' The same index r picks from all three arrays, so capId(3), firstName(3) and lastName(3)
        ' form one person.
        For r As Integer = 0 To 9

            Dim fieldList = "incidentDate"
            Dim valueList = "'" & MYSQLdate(Incident_Date) & "'"

            fieldList &= ", incident"
            valueList &= ", '" & fixTic(myMissionName) & "'"

            fieldList &= ", wing"
            valueList &= ", '" & WingID & "'"

            fieldList &= ", stagingArea"
            valueList &= ", '" & "ICP" & "'"


            fieldList &= ", capid"
            valueList &= ", '" & capId(r) & "'"

            fieldList &= ", name"
            ' Stored as "Last, First"; for r = 0 this gives "Adams, Ken".
            valueList &= ", '" & lastName(r) & ", " & firstName(r) & "'"

            fieldList &= ", checkin"
            ' The UTC time is joined as the Date's default string, not passed through MYSQLdate
            ' like the incident date columns.
            valueList &= ", '" & Now.ToUniversalTime & "'"

            fieldList &= ", assignment"
            valueList &= ", '" & "Staff Assistant" & "'"


            fieldList &= ", fid"
            valueList &= ", '" & Now.ToFileTimeUtc.ToString & "'"


            SQLexecute("INSERT INTO ICS211 (" & fieldList & ") VALUES (" & valueList & ")")


            Application.DoEvents()

        Next

    End Sub

    ''' <summary>
    ''' Adds a single ICS203 row naming one fixed leader in the IC section. It deletes nothing
    ''' first, so repeated runs add rows.
    ''' </summary>
    Public Sub createICS203()

        Dim fieldList = "incidentDate"
        Dim valueList = "'" & MYSQLdate(Incident_Date) & "'"


        fieldList &= ", incident"
        valueList &= ", '" & fixTic(myMissionName) & "'"

        fieldList &= ", facility"
        valueList &= ", 'ICP'"


        fieldList &= ", wing"
        valueList &= ", '" & WingID & "'"


        fieldList &= ", unitType"
        valueList &= ", '" & "ICS203" & "'"

        fieldList &= ", leader"
        valueList &= ", '" & "Harlow, Jordan" & "'"

        fieldList &= ", leaderCAPID"
        valueList &= ", '" & "598100" & "'"

        fieldList &= ", mySection"
        valueList &= ", '" & "IC" & "'"

        fieldList &= ", fid"
        valueList &= ", '" & Now.ToFileTimeUtc.ToString & "'"


        SQLexecute("INSERT INTO ICS203 (" & fieldList & ") VALUES (" & valueList & ")")

        Application.DoEvents()


    End Sub

    ''' <summary>
    ''' Writes one ICS205 header and one detail row linked by the same fixed fid. Both tables are
    ''' cleared of that fid first, so reruns replace the pair.
    ''' </summary>
    Public Sub createICS205()

        ' The header and detail deletes use the literal fid later inserted in both tables.
        SQLexecute("DELETE FROM ICS205 WHERE fid='132043316902314360'")
        SQLexecute("DELETE FROM ICS205detail WHERE fid='132043316902314360'")

        Dim fieldList = "incidentDate"
        Dim valueList = "'" & MYSQLdate(Incident_Date) & "'"


        fieldList &= ", incident"
        valueList &= ", '" & fixTic(myMissionName) & "'"

        fieldList &= ", wing"
        valueList &= ", '" & WingID & "'"

        fieldList &= ", periodStart"
        valueList &= ", '" & MYSQLdate(Incident_Date) & "'"


        fieldList &= ", periodEnd"
        ' The end is the incident date plus opPeriodHours in whole minutes, truncated by Int. For
        ' example, 1.5 hours gives 90 minutes, and 0.26 hours gives 15.6, then 15.
        valueList &= ", '" & MYSQLdate(DateAdd(DateInterval.Minute, Int(opPeriodHours * 60), Incident_Date)) & "'"


        fieldList &= ", author"
        valueList &= ", '" & "Andersen,Peter" & "'"

        fieldList &= ", facility"
        valueList &= ", '" & "ICP" & "'"

        fieldList &= ", icpCall"
        valueList &= ", '" & "DEMO BASE" & "'"

        fieldList &= ", timePrepared"
        valueList &= ", '" & Now.ToUniversalTime & "'"


        fieldList &= ", fid"
        valueList &= ", '" & "132043316902314360" & "'"


        SQLexecute("INSERT INTO ICS205 (" & fieldList & ") VALUES (" & valueList & ")")

        Application.DoEvents()


        ' The same two variables are reused for the detail row; reassigning them with = instead of
        ' &= drops the header columns.
        fieldList = "Fid"
        valueList = "'" & "132043316902314360" & "'"

        fieldList &= ", incident"
        ' Takes the first entry of incident_Numbers, so that collection must hold at least one
        ' element.
        valueList &= ", '" & incident_Numbers(0) & "'"

        fieldList &= ", frequency"
        valueList &= ", '" & "AIR 1" & "'"

        fieldList &= ", description"
        valueList &= ", '" & "AIR to ICP" & "'"

        fieldList &= ", value110"
        valueList &= ", '" & "A" & "'"

        fieldList &= ", remarksRow"
        valueList &= ", '" & "All Status Reports" & "'"


        SQLexecute("INSERT INTO ICS205detail (" & fieldList & ") VALUES (" & valueList & ")")

        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Inserts one ICS206 medical plan row with fixed aid station, hospital and transport data. It
    ''' has no incident date column, so this row is not tied to an incident by date.
    ''' </summary>
    Public Sub createICS206()

        Dim fieldList = "baseName"
        Dim valueList = "'ICP'"

        fieldList &= ", aidName1"
        valueList &= ", '" & "Renown Medical Center" & "'"


        fieldList &= ", aidLoc1"
        valueList &= ", '" & "1155 Mill Street Reno NV" & "'"

        fieldList &= ", aidContact1"
        valueList &= ", '" & "775.982.4100" & "'"

        fieldList &= ", aidPara1"
        ' The aidPara and hospital flag columns get a bare 1 with no quotes, unlike the text
        ' columns.
        valueList &= ", 1"

        fieldList &= ", hosAir1"
        valueList &= ", '" & "1 min" & "'"

        fieldList &= ", hosGnd1"
        valueList &= ", '" & "5 min" & "'"

        fieldList &= ", hosGnd2"
        valueList &= ", '" & "10 min" & "'"


        fieldList &= ", hosName1"
        valueList &= ", '" & "Renown Medical Center" & "'"

        fieldList &= ", hosName2"
        ' Only this name goes through fixTic, because it is the only literal here that holds an
        ' apostrophe inside the quoted SQL value.
        valueList &= ", '" & fixTic("St mary's Medical Center") & "'"

        fieldList &= ", hosLoc1"
        valueList &= ", '" & "1155 Mill Street Reno NV" & "'"

        fieldList &= ", hosLoc2"
        valueList &= ", '" & "235 W 6th Street Reno NV" & "'"

        fieldList &= ", hosContact1"
        valueList &= ", '" & "775.982.4100" & "'"

        fieldList &= ", hosContact2"
        valueList &= ", '" & "775.770.3000" & "'"

        fieldList &= ", hosBurn1"
        valueList &= ", 1"

        fieldList &= ", hosBurn2"
        valueList &= ", 1"

        fieldList &= ", hosHelo1"
        valueList &= ", 1"

        fieldList &= ", hosHelo2"
        valueList &= ", 1"


        fieldList &= ", procedures"
        valueList &= ", '" & "Call 911 and notify IC and Safety Officer. " & "'"

        fieldList &= ", transName1"
        valueList &= ", '" & "REMSA services" & "'"


        fieldList &= ", transLoc1"
        valueList &= ", '" & "450 Edison Way Reno NV" & "'"


        fieldList &= ", transContact1"
        valueList &= ", '" & "911" & "'"

        fieldList &= ", transContact2"
        valueList &= ", '" & "911" & "'"

        fieldList &= ", PreparedBy"
        valueList &= ", '" & "Dr Smith" & "'"

        fieldList &= ", fid"
        valueList &= ", '" & Now.ToFileTimeUtc.ToString & "'"

        SQLexecute("INSERT INTO ICS206 (" & fieldList & ") VALUES (" & valueList & ")")


        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Inserts one ICS208 safety message row covering the same operational period as the ICS205
    ''' header. It has no fid column.
    ''' </summary>
    Public Sub createICS208()

        Dim fieldList = "incidentDate"
        Dim valueList = "'" & MYSQLdate(Incident_Date) & "'"

        fieldList &= ", incidentNumber"
        valueList &= ", '" & fixTic(myMissionName) & "'"

        fieldList &= ", facility"
        valueList &= ", 'ICP'"

        fieldList &= ", periodStart"
        valueList &= ", '" & MYSQLdate(Incident_Date) & "'"


        fieldList &= ", periodEnd"
        valueList &= ", '" & MYSQLdate(DateAdd(DateInterval.Minute, Int(opPeriodHours * 60), Incident_Date)) & "'"

        fieldList &= ", safetyMessage"
        ' The paragraphs are separated by blank lines (two CRLFs each); the last has no trailing
        ' break. The whole text goes through fixTic once before quoting.
        Dim tic As String = "Educate everyone in the workplace about the safety requirements and consider posting a list of workplace safety tips." & vbCrLf & vbCrLf
        tic &= "A workplace safety training will help them reduce or eliminate injuries and illnesses from occurring in the workplace." & vbCrLf & vbCrLf
        tic &= "Always keep the communication lines open with your co-workers, employers, or employees in order to promote and maintain a safe environment." & vbCrLf & vbCrLf
        tic &= "Immediately notify others of any (new or old) hazards that you perceive." & vbCrLf & vbCrLf
        tic &= "Be alert to hazards that could affect anyone— not just yourself; in this respect, maintain a team mentality at all times."
        valueList &= ", '" & fixTic(tic) & "'"

        fieldList &= ", preparedBy"
        valueList &= ", '" & "E. Dosit" & "'"

        fieldList &= ", timePrepared"
        valueList &= ", '" & Now.ToUniversalTime & "'"


        SQLexecute("INSERT INTO ICS208 (" & fieldList & ") VALUES (" & valueList & ")")

        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' A box's schedule fires on the first tick after its due time, so how often the timer ticks
    ''' sets how late a form can be.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        ' Suppose BaseTime is 10:00:00 and the box holds "30". The due time is 10:00:30, and the
        ' first tick after it writes the form and sets green. Int truncates a decimal entry, so
        ' "2.7" waits 2 seconds.
        If DateAdd(DateInterval.Second, Int(ICS211Delay.Text), CDate(BaseTime.Text)) < Now And ICS211Delay.BackColor <> Color.Green Then
            createICS211()
            ICS211Delay.BackColor = Color.Green
        End If


        If DateAdd(DateInterval.Second, Int(ICS202Delay.Text), CDate(BaseTime.Text)) < Now And ICS202Delay.BackColor <> Color.Green Then
            createICS202()
            ICS202Delay.BackColor = Color.Green
        End If

        If DateAdd(DateInterval.Second, Int(ICS203Delay.Text), CDate(BaseTime.Text)) < Now And ICS203Delay.BackColor <> Color.Green Then
            createICS203()
            ICS203Delay.BackColor = Color.Green
        End If


        If DateAdd(DateInterval.Second, Int(ICS205Delay.Text), CDate(BaseTime.Text)) < Now And ICS205Delay.BackColor <> Color.Green Then
            createICS205()
            ICS205Delay.BackColor = Color.Green
        End If

        ' Any exception from parsing the box or from createICS206 is discarded here, so the box
        ' stays uncolored and the check repeats on the next tick.
        Try
            If DateAdd(DateInterval.Second, Int(ICS206Delay.Text), CDate(BaseTime.Text)) < Now And ICS206Delay.BackColor <> Color.Green Then
                createICS206()
                ICS206Delay.BackColor = Color.Green
            End If
        Catch ex As Exception

        End Try

        Try
            If DateAdd(DateInterval.Second, Int(ICS208Delay.Text), CDate(BaseTime.Text)) < Now And ICS208Delay.BackColor <> Color.Green Then
                createICS208()
                ICS208Delay.BackColor = Color.Green
            End If
        Catch ex As Exception

        End Try

        ' The window closes only once every schedule has run. Closing ends the ticks, so no form
        ' is written twice.
        If ICS211Delay.BackColor = Color.Green And
           ICS202Delay.BackColor = Color.Green And
           ICS203Delay.BackColor = Color.Green And
           ICS205Delay.BackColor = Color.Green And
           ICS206Delay.BackColor = Color.Green And
           ICS208Delay.BackColor = Color.Green Then

            Close()

        End If


    End Sub


    ''' <summary>
    ''' Closes the window at once, so any schedule still waiting never runs.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Close()
    End Sub
End Class
