Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.pdf.parser
Imports MySql.Data.MySqlClient

''' <summary>
''' Edits and saves a radio communications plan (ICS 205) for one facility and operational period of
''' the current mission. On load, and whenever the facility or period changes, the eight-row grid is
''' cleared and getInformation copies the newest matching ICS205 header and up to eight of its
''' ICS205detail rows into the text boxes. Saving with ICS205Enter updates or inserts the header,
''' found by mission, facility and period start, then deletes and rewrites every detail row for that
''' fid before calling PrintICS205. The id text box holds the current fid, and thisEventTime is set
''' by the period selector and read by getInformation, so the period must be chosen before the
''' lookup can find that period's plan.
''' </summary>
Public Class ICS205

    ''' <summary>
    ''' Declared with upper bounds 8 and 5, so it holds 9 by 6 strings with indices starting at 0.
    ''' </summary>
    Private oldValue(8, 5) As String
    ''' <summary>
    ''' Start of the selected period, shifted by ICPoffset hours; getInformation matches it against
    ''' incidentDate. It starts as Now and only takes a period's time after PeriodSelector changes,
    ''' so the first lookup on load usually falls through to the undated query.
    ''' </summary>
    Private thisEventTime As Date = Now

    ''' <summary>
    ''' Clears the shared ICS205_Active flag when the form closes.
    ''' </summary>
    Private Sub ICS205_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ICS205_Active = False
    End Sub

    ''' <summary>
    ''' Blanks the eight fields of each of the eight grid rows, plus TimePrepared and
    ''' Specialinstructions. It leaves id, author, facility and date alone, so callers that need a
    ''' fresh plan id set id themselves, as Load and ICS205New do.
    ''' </summary>
    Public Sub ICS205Clear()
        FunctionRow1.Text = ""
        Zone1.Text = ""
        AltNameRow1.Text = ""
        RemarksRow1.Text = ""
        Mode1.Text = ""
        TimePrepared.Text = ""
        GeoAreaRow1.Text = ""
        FunctionRow1.Text = ""
        AssignmentRow1.Text = ""
        frequency1.Text = ""


        FunctionRow2.Text = ""
        Zone2.Text = ""
        AltNameRow2.Text = ""
        RemarksRow2.Text = ""
        Mode2.Text = ""
        TimePrepared.Text = ""
        GeoAreaRow2.Text = ""
        FunctionRow2.Text = ""
        AssignmentRow2.Text = ""
        frequency2.Text = ""

        FunctionRow3.Text = ""
        Zone3.Text = ""
        AltNameRow3.Text = ""
        RemarksRow3.Text = ""
        Mode3.Text = ""
        TimePrepared.Text = ""
        GeoAreaRow3.Text = ""
        FunctionRow3.Text = ""
        AssignmentRow3.Text = ""
        frequency3.Text = ""

        FunctionRow4.Text = ""
        Zone4.Text = ""
        AltNameRow4.Text = ""
        RemarksRow4.Text = ""
        Mode4.Text = ""
        TimePrepared.Text = ""
        GeoAreaRow4.Text = ""
        FunctionRow4.Text = ""
        AssignmentRow4.Text = ""
        frequency4.Text = ""

        FunctionRow5.Text = ""
        Zone5.Text = ""
        AltNameRow5.Text = ""
        RemarksRow5.Text = ""
        Mode5.Text = ""
        TimePrepared.Text = ""
        GeoAreaRow5.Text = ""
        FunctionRow5.Text = ""
        AssignmentRow5.Text = ""
        frequency5.Text = ""

        FunctionRow6.Text = ""
        Zone6.Text = ""
        AltNameRow6.Text = ""
        RemarksRow6.Text = ""
        Mode6.Text = ""
        TimePrepared.Text = ""
        GeoAreaRow6.Text = ""
        FunctionRow6.Text = ""
        AssignmentRow6.Text = ""
        frequency6.Text = ""

        FunctionRow7.Text = ""
        Zone7.Text = ""
        AltNameRow7.Text = ""
        RemarksRow7.Text = ""
        Mode7.Text = ""
        TimePrepared.Text = ""
        GeoAreaRow7.Text = ""
        FunctionRow7.Text = ""
        AssignmentRow7.Text = ""
        frequency7.Text = ""

        FunctionRow8.Text = ""
        Zone8.Text = ""
        AltNameRow8.Text = ""
        RemarksRow8.Text = ""
        Mode8.Text = ""
        TimePrepared.Text = ""
        GeoAreaRow8.Text = ""
        FunctionRow8.Text = ""
        AssignmentRow8.Text = ""
        frequency8.Text = ""


        TimePrepared.Text = ""

        Specialinstructions.Text = ""

        ' Lets the form repaint the emptied boxes before a following getInformation runs its
        ' database queries.
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Order matters here: facilities and periods are filled before getInformation runs, because
    ''' getInformation reads Facility.Text and PeriodSelector.Text to build its queries.
    ''' </summary>
    Private Sub ICS205_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The incident list only ever holds the current mission, so index 0 is always valid after
        ' the Add.
        ICS205incident.Items.Clear()
        ICS205incident.Items.Add(myMissionName)
        ICS205incident.SelectedIndex = 0
        FillFacilities()
        FillPeriodSelector(PeriodSelector)

        ' WingID is trimmed before it is compared, and rows come back ordered by sequence, then by
        ' designator.
        Dim data = SQLquery("SELECT designator, remarks FROM WingDesignators WHERE wing='" & Trim(WingID) & "' order by sequence, designator")
        Dim row As DataRow
        Dim value As String

        If Not dataEOF(data) Then
            For Each row In data.Tables(0).Rows
                value = row("designator")
                ' A designator with a non-null remark becomes, for example, "A - (B)" for
                ' designator A and remark B; with a null remark it stays "A".
                If Not checkNull(row("remarks")) Then value = value & " - (" & row("remarks") & ")"
            Next
        End If

        ' The same pattern is applied to the national designator list, using its reference column
        ' as the parenthesised text.
        data = SQLquery("SELECT designator, reference FROM NHQdesignators order by sequence, designator")

        If Not dataEOF(data) Then
            For Each row In data.Tables(0).Rows
                value = row("designator")
                If Not checkNull(row("reference")) Then value = value & " - (" & row("reference") & ")"
            Next
        End If

        ' The grid is cleared before the lookup, so fields from a previous plan cannot survive
        ' into this one.
        ICS205Clear()

        ' "0" marks a plan with no stored fid yet. ICS205Enter does not rely on it, because it
        ' chooses between insert and update by its own lookup.
        id.Text = "0"


        ' Incident_Date is shown as month/day/year with a 24-hour time.
        ICS205Date.Text = Format(Incident_Date, "MM/dd/yyyy HH:mm")
        ' One user ID gets a fixed author text instead of ownerName. getInformation then
        ' overwrites the author with the stored value if a plan is found.
        If Int(userCAPID) = 148133 Then
            ICS205Author.Text = "Doe, JD"
        Else
            ICS205Author.Text = ownerName
        End If
        getInformation()
        ' The menu item is shown when the workstation type is "host" with internet available, or
        ' when the network type is "local" with internet available. Both tests are
        ' case-insensitive because of LCase.
        MenuItem3.Visible = False
        If LCase(WStype) = "host" And internetAvailable Then MenuItem3.Visible = True
        If internetAvailable And LCase(networkType) = "local" Then MenuItem3.Visible = True

    End Sub

    ''' <summary>
    ''' Loads the newest stored plan for the current facility and mission into the form. It does not
    ''' clear the grid itself, so callers clear it first, and a missing plan leaves the grid blank.
    ''' Only the first returned header row is used, and at most eight of its detail rows.
    ''' </summary>
    Public Sub getInformation()
        Dim row As DataRow
        Dim data As DataSet
        Dim found = False
        Dim sp As Integer
        ' InStr returns 0 when the period text has no " to", which makes sp - 1 equal to -1.
        sp = InStr(PeriodSelector.Text, " to")
        ' Mid with a negative length throws ArgumentException, so this Try returns early whenever
        ' the period text is not a "start to end" entry. No query runs in that case.
        Try
            Call Mid(PeriodSelector.Text, 1, sp - 1)
        Catch ex As Exception
            Return
        End Try

        ' This first query asks for a plan saved for exactly this period start. ICS205Enter writes
        ' startTime plus ICPoffset into incidentDate, and PeriodSelector computes thisEventTime
        ' the same way, so a saved period is found again. Sorting by periodstart DESC puts the
        ' latest period first.
        data = SQLquery("SELECT * FROM ICS205 WHERE facility='" & fixTic(Facility.Text) & "' AND incident='" & fixTic(myMissionName) & "' AND incidentDate='" & MYSQLdate(thisEventTime) & "' ORDER BY periodstart DESC")
        If Not dataEOF(data) Then
            found = True
        Else
            ' With no plan for this exact period, this query takes the latest plan of any period
            ' for the facility and mission. Its values and fid are then shown as a starting point.
            ' A later save for the new period finds no row for its start time and inserts a new
            ' header, so the older plan is copied forward rather than changed.
            data = SQLquery("SELECT * FROM ICS205 WHERE facility='" & fixTic(Facility.Text) & "' AND incident='" & fixTic(myMissionName) & "' ORDER BY incidentDate DESC, periodstart DESC")
            If Not dataEOF(data) Then
                found = True
            Else
                data = SQLquery("SELECT * FROM ICS205 WHERE  facility='" & fixTic(Facility.Text) & "' AND incident='" & fixTic(myMissionName) & "' ORDER BY incidentDate DESC, periodstart DESC")
                If Not dataEOF(data) Then found = True
            End If
        End If

        ' Only the first row is read, because of the Exit For below. That row is the newest under
        ' the ORDER BY, and the row variable still holds it when the detail query runs.
        If found Then
            For Each row In data.Tables(0).Rows
                ' id takes the stored fid, which the detail query and the Enter handler's UPDATE
                ' both key on.
                If row("incident") = myMissionName Then
                    id.Text = row("fid")
                Else
                    id.Text = ""
                End If
                ICS205Author.Text = row("author")
                Facility.Text = row("facility").ToString()
                ' timePrepared is written as UTC when a plan is inserted, so with useLocal it is
                ' converted back to local time. Otherwise the stored UTC value is shown as is.
                If useLocal Then
                    TimePrepared.Text = Format(CDate(row("timePrepared")).ToLocalTime, "HH:mm MM/dd/yyyy")
                Else
                    TimePrepared.Text = Format(CDate(row("timePrepared")), "HH:mm MM/dd/yyyy")
                End If
                Specialinstructions.Text = row("specialinstructions").ToString()

                Exit For
            Next


            ' row here is still the header row kept by the Exit For above. The detail rows for its
            ' fid are fetched with no ORDER BY, so they fill the grid in the order the query
            ' returns them.
            data = SQLquery("SELECT * FROM ICS205detail WHERE fid='" & row("Fid") & "'")
            If Not dataEOF(data) Then
                ' line counts the detail rows read so far and picks which grid row receives the
                ' next one.
                Dim line As Integer = 0
                ' No row number is stored and all-blank rows are never written. So a plan saved
                ' with only grid rows 1 and 3 filled has two detail rows, and they are shown in
                ' rows 1 and 2.
                For Each row In data.Tables(0).Rows
                    line = line + 1
                    Select Case line
                        Case 1
                            FunctionRow1.Text = row("FunctionRow").ToString()
                            Zone1.Text = row("Zone").ToString()
                            AltNameRow1.Text = row("AltNameRow").ToString()
                            RemarksRow1.Text = row("RemarksRow").ToString()
                            Mode1.Text = row("Mode").ToString
                            GeoAreaRow1.Text = row("GeoAreaRow").ToString()
                            FunctionRow1.Text = row("functionRow").ToString()
                            AssignmentRow1.Text = row("AssignmentRow").ToString()
                            frequency1.Text = row("Frequency").ToString()
                        Case 2
                            FunctionRow2.Text = row("FunctionRow").ToString()
                            Zone2.Text = row("Zone").ToString()
                            AltNameRow2.Text = row("AltNameRow").ToString()
                            RemarksRow2.Text = row("RemarksRow").ToString()
                            Mode2.Text = row("Mode").ToString
                            GeoAreaRow2.Text = row("GeoAreaRow").ToString()
                            FunctionRow2.Text = row("functionRow").ToString()
                            AssignmentRow2.Text = row("AssignmentRow").ToString()
                            frequency2.Text = row("Frequency").ToString()
                        Case 3
                            FunctionRow3.Text = row("FunctionRow").ToString()
                            Zone3.Text = row("Zone").ToString()
                            AltNameRow3.Text = row("AltNameRow").ToString()
                            RemarksRow3.Text = row("RemarksRow").ToString()
                            Mode3.Text = row("Mode").ToString
                            GeoAreaRow3.Text = row("GeoAreaRow").ToString()
                            FunctionRow3.Text = row("functionRow").ToString()
                            AssignmentRow3.Text = row("AssignmentRow").ToString()
                            frequency3.Text = row("Frequency").ToString()
                        Case 4
                            FunctionRow4.Text = row("FunctionRow").ToString()
                            Zone4.Text = row("Zone").ToString()
                            AltNameRow4.Text = row("AltNameRow").ToString()
                            RemarksRow4.Text = row("RemarksRow").ToString()
                            Mode4.Text = row("Mode").ToString
                            GeoAreaRow4.Text = row("GeoAreaRow").ToString()
                            FunctionRow4.Text = row("functionRow").ToString()
                            AssignmentRow4.Text = row("AssignmentRow").ToString()
                            frequency4.Text = row("Frequency").ToString()
                        Case 5
                            FunctionRow5.Text = row("FunctionRow").ToString()
                            Zone5.Text = row("Zone").ToString()
                            AltNameRow5.Text = row("AltNameRow").ToString()
                            RemarksRow5.Text = row("RemarksRow").ToString()
                            Mode5.Text = row("Mode").ToString
                            GeoAreaRow5.Text = row("GeoAreaRow").ToString()
                            FunctionRow5.Text = row("functionRow").ToString()
                            AssignmentRow5.Text = row("AssignmentRow").ToString()
                            frequency5.Text = row("Frequency").ToString()
                        Case 6
                            FunctionRow6.Text = row("FunctionRow").ToString()
                            Zone6.Text = row("Zone").ToString()
                            AltNameRow6.Text = row("AltNameRow").ToString()
                            RemarksRow6.Text = row("RemarksRow").ToString()
                            Mode6.Text = row("Mode").ToString
                            GeoAreaRow6.Text = row("GeoAreaRow").ToString()
                            FunctionRow6.Text = row("functionRow").ToString()
                            AssignmentRow6.Text = row("AssignmentRow").ToString()
                            frequency6.Text = row("Frequency").ToString()
                        Case 7
                            FunctionRow7.Text = row("FunctionRow").ToString()
                            Zone7.Text = row("Zone").ToString()
                            AltNameRow7.Text = row("AltNameRow").ToString()
                            RemarksRow7.Text = row("RemarksRow").ToString()
                            Mode7.Text = row("Mode").ToString
                            GeoAreaRow7.Text = row("GeoAreaRow").ToString()
                            FunctionRow7.Text = row("functionRow").ToString()
                            AssignmentRow7.Text = row("AssignmentRow").ToString()
                            frequency7.Text = row("Frequency").ToString()
                        Case 8
                            FunctionRow8.Text = row("FunctionRow").ToString()
                            Zone8.Text = row("Zone").ToString()
                            AltNameRow8.Text = row("AltNameRow").ToString()
                            RemarksRow8.Text = row("RemarksRow").ToString()
                            Mode8.Text = row("Mode").ToString
                            GeoAreaRow8.Text = row("GeoAreaRow").ToString()
                            FunctionRow8.Text = row("functionRow").ToString()
                            AssignmentRow8.Text = row("AssignmentRow").ToString()
                            frequency8.Text = row("Frequency").ToString()
                    End Select
                    ' The grid has eight rows, so any detail rows beyond the eighth are ignored.
                    If line = 8 Then Exit For
                Next
            End If
        End If


    End Sub

    ''' <summary>
    ''' Saves the plan: header first (update or insert), then all detail rows are replaced, then
    ''' PrintICS205 is called. A facility is required because it is part of the key for both the
    ''' header lookup and the detail rows.
    ''' </summary>
    Private Sub ICS205Enter_Click(sender As Object, e As EventArgs) Handles ICS205Enter.Click
        If Facility.Text = "" Then
            MsgBox("You must select a Facility that is associated with this communications plan.")
            Facility.Focus()
            Exit Sub
        End If
        Dim command1 As String
        Dim command2 As String
        Dim command3 As String
        Dim x As Integer
        Dim data As DataSet
        ' The first 14 characters of the period text are parsed as the period start, then shifted
        ' by ICPoffset hours. With an offset of 3, the stored start is three hours after the
        ' displayed one. CDate throws if those characters are not a date.
        Dim startTime = DateAdd("h", ICPoffset, CDate(Mid$(PeriodSelector.Text, 1, 14)))
        ' The period end is opPeriodHours * 60 - 1 minutes after the start. With 12 hours that is
        ' 719 minutes, so a period ends one minute before the next one begins.
        Dim endTime = DateAdd("n", opPeriodHours * 60 - 1, startTime)
        ' The existing header is found by period start, mission and facility, not by id.Text.
        ' Pressing New or switching to an older plan therefore still updates the row for this
        ' period if one exists.
        data = SQLquery("SELECT fid FROM ICS205 WHERE incidentDate='" & MYSQLdate(startTime) & "' AND incident='" & fixTic(myMissionName) & "' AND facility='" & fixTic(Facility.Text) & "'")

        ' Only the first fid is used if more than one header matches.
        If Not dataEOF(data) Then
            id.Text = data.Tables(0).Rows(0)("fid")
            ' The update rewrites period bounds, facility, author and special instructions, but
            ' not timePrepared, which keeps the time of the first save.
            command3 = "periodstart='" & MYSQLdate(startTime) & "'"
            command3 = command3 & ", periodend='" & MYSQLdate(endTime) & "'"
            If Facility.Text <> "" Then command3 = command3 & ", facility='" & fixTic(Facility.Text) & "'"
            ' An empty author or special-instructions box is stored as NULL, not as an empty
            ' string.
            If ICS205Author.Text <> "" Then command3 = command3 & ", Author='" & fixTic(ICS205Author.Text) & "'" Else command3 = command3 & ", Author=NULL"
            If Specialinstructions.Text <> "" Then command3 = command3 & ", specialinstructions='" & fixTic(Specialinstructions.Text) & "'" Else command3 = command3 & ", specialinstructions=NULL"
            ' fid is stored and compared as a quoted string, matching the string value built from
            ' the file time at insert.
            SQLexecute("UPDATE ICS205 SET " & command3 & " WHERE fid='" & id.Text & "'")
        Else
            ' The prepared time is set to local now with minute precision. It is parsed back two
            ' steps below and stored as UTC, so seconds are dropped.
            TimePrepared.Text = Format(Now, "HH:mm MM/dd/yyyy")

            command1 = "Incident"
            command2 = "'" & fixTic(myMissionName) & "'"

            command1 = command1 & ", incidentDate"
            command2 = command2 & ", '" & MYSQLdate(startTime) & "'"

            command1 = command1 & ", periodStart"
            command2 = command2 & ", '" & MYSQLdate(startTime) & "'"

            command1 = command1 & ", periodEnd"
            command2 = command2 & ", '" & MYSQLdate(endTime) & "'"

            command1 = command1 & ", timePrepared"
            ' incidentDate and periodStart both receive startTime, which is what getInformation's
            ' first query relies on.
            command2 = command2 & ", '" & MYSQLdate(CDate(TimePrepared.Text).ToUniversalTime) & "'"

            If Facility.Text <> "" Then
                command1 = command1 & ", facility"
                command2 = command2 & ", '" & fixTic(Facility.Text) & "'"
            End If
            If ICS205Author.Text <> "" Then
                command1 = command1 & ", author"
                command2 = command2 & ", '" & fixTic(ICS205Author.Text) & "'"
            End If

            If Specialinstructions.Text <> "" Then
                command1 = command1 & ", Specialinstructions"
                command2 = command2 & ", '" & fixTic(Specialinstructions.Text) & "'"
            End If

            ' fid is added last in the column list, matching the value appended last to command2
            ' below.
            command1 = command1 & ", fid"

            ' The new fid is the current UTC time as a Windows file time (100-nanosecond ticks),
            ' written as a decimal string. Two inserts within the same tick would get the same
            ' fid.
            id.Text = Now.ToFileTimeUtc.ToString
            command2 = command2 & ", '" & id.Text & "'"
            ' The wing column is added outside command1 and command2, so its value comes straight
            ' after the fid, in the same position as the column list.
            SQLexecute("INSERT INTO ICS205 (" & command1 & ", wing) VALUES (" & command2 & ", '" & Trim(WingID) & "')")

        End If

        ' Every detail row of this plan is deleted before the grid is written back, so rows
        ' blanked in the form disappear from the database. This happens for updates and inserts
        ' alike.
        SQLexecute("DELETE FROM ICS205detail WHERE fid='" & id.Text & "'")
        Dim ok As Boolean
        ' One INSERT is built per grid row. Each starts with fid, incident and facility, then the
        ' same eight columns in a fixed order, with NULL for any empty box.
        For x = 1 To 8
            ' ok turns true as soon as any of the row's eight boxes has text. A row with all eight
            ' empty is not inserted.
            ok = False
            command1 = "fid"
            command2 = "'" & id.Text & "'"

            command1 = command1 & ", incident"
            command2 = command2 & ", '" & fixTic(myMissionName) & "'"
            command1 = command1 & ", facility"
            command2 = command2 & ", '" & fixTic(Facility.Text) & "'"
            ' Each Case differs only in which numbered set of text boxes it reads. Any new column
            ' must be added to all eight cases in the same position, in both command1 and
            ' command2.
            Select Case x
                Case 1
                    command1 = command1 & ", frequency"
                    If frequency1.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(frequency1.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", AltNameRow"
                    If AltNameRow1.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(AltNameRow1.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", FunctionRow"
                    If FunctionRow1.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(FunctionRow1.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", remarksRow"
                    If RemarksRow1.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(RemarksRow1.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", zone"
                    If Zone1.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(Zone1.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", geoAreaRow"
                    If GeoAreaRow1.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(GeoAreaRow1.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", AssignmentRow"
                    If AssignmentRow1.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(AssignmentRow1.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", mode"
                    If Mode1.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(Mode1.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                Case 2
                    command1 = command1 & ", frequency"
                    If frequency2.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(frequency2.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", AltNameRow"
                    If AltNameRow2.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(AltNameRow2.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", FunctionRow"
                    If FunctionRow2.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(FunctionRow2.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", remarksRow"
                    If RemarksRow2.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(RemarksRow2.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", zone"
                    If Zone2.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(Zone2.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", geoAreaRow"
                    If GeoAreaRow2.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(GeoAreaRow2.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", AssignmentRow"
                    If AssignmentRow2.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(AssignmentRow2.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", mode"
                    If Mode2.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(Mode2.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                Case 3
                    command1 = command1 & ", frequency"
                    If frequency3.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(frequency3.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", AltNameRow"
                    If AltNameRow3.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(AltNameRow3.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", FunctionRow"
                    If FunctionRow3.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(FunctionRow3.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", remarksRow"
                    If RemarksRow3.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(RemarksRow3.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", zone"
                    If Zone3.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(Zone3.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", geoAreaRow"
                    If GeoAreaRow3.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(GeoAreaRow3.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", AssignmentRow"
                    If AssignmentRow3.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(AssignmentRow3.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", mode"
                    If Mode3.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(Mode3.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                Case 4
                    command1 = command1 & ", frequency"
                    If frequency4.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(frequency4.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", AltNameRow"
                    If AltNameRow4.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(AltNameRow4.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", FunctionRow"
                    If FunctionRow4.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(FunctionRow4.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", remarksRow"
                    If RemarksRow4.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(RemarksRow4.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", zone"
                    If Zone4.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(Zone4.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", geoAreaRow"
                    If GeoAreaRow4.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(GeoAreaRow4.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", AssignmentRow"
                    If AssignmentRow4.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(AssignmentRow4.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", mode"
                    If Mode4.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(Mode4.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                Case 5
                    command1 = command1 & ", frequency"
                    If frequency5.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(frequency5.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", AltNameRow"
                    If AltNameRow5.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(AltNameRow5.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", FunctionRow"
                    If FunctionRow5.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(FunctionRow5.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", remarksRow"
                    If RemarksRow5.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(RemarksRow5.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", zone"
                    If Zone5.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(Zone5.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", geoAreaRow"
                    If GeoAreaRow5.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(GeoAreaRow5.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", AssignmentRow"
                    If AssignmentRow5.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(AssignmentRow5.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", mode"
                    If Mode5.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(Mode5.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                Case 6
                    command1 = command1 & ", frequency"
                    If frequency6.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(frequency6.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", AltNameRow"
                    If AltNameRow6.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(AltNameRow6.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", FunctionRow"
                    If FunctionRow6.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(FunctionRow6.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", remarksRow"
                    If RemarksRow6.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(RemarksRow6.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", zone"
                    If Zone6.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(Zone6.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", geoAreaRow"
                    If GeoAreaRow6.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(GeoAreaRow6.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", AssignmentRow"
                    If AssignmentRow6.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(AssignmentRow6.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", mode"
                    If Mode6.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(Mode6.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                Case 7
                    command1 = command1 & ", frequency"
                    If frequency7.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(frequency7.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", AltNameRow"
                    If AltNameRow7.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(AltNameRow7.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", FunctionRow"
                    If FunctionRow7.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(FunctionRow7.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", remarksRow"
                    If RemarksRow7.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(RemarksRow7.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", zone"
                    If Zone7.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(Zone7.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", geoAreaRow"
                    If GeoAreaRow7.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(GeoAreaRow7.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", AssignmentRow"
                    If AssignmentRow7.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(AssignmentRow7.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", mode"
                    If Mode7.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(Mode7.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                Case 8
                    command1 = command1 & ", frequency"
                    If frequency8.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(frequency8.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", AltNameRow"
                    If AltNameRow8.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(AltNameRow8.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", FunctionRow"
                    If FunctionRow8.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(FunctionRow8.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", remarksRow"
                    If RemarksRow8.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(RemarksRow8.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", zone"
                    If Zone8.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(Zone8.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", geoAreaRow"
                    If GeoAreaRow8.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(GeoAreaRow8.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", AssignmentRow"
                    If AssignmentRow8.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(AssignmentRow8.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If
                    command1 = command1 & ", mode"
                    If Mode8.Text <> "" Then
                        command2 = command2 & ", '" & fixTic(Mode8.Text) & "'"
                        ok = True
                    Else
                        command2 = command2 & ", NULL"
                    End If

            End Select
            ' Each INSERT runs on its own, so a failure part way through leaves only some rows
            ' written after the delete above.
            If ok Then SQLexecute("INSERT INTO ICS205detail (" & command1 & ") VALUES (" & command2 & ")")

        Next x

        ' Called with False after saving; the print menu item calls it with True.
        PrintICS205(Facility.Text, myMissionName, id.Text, False)
        MsgBox("The ICS 205 has been updated")
    End Sub

    ''' <summary>
    ''' Clears the grid and resets id to "0". The saved record is still chosen by the lookup in
    ''' ICS205Enter, so saving a new plan for a period that already has one overwrites that period's
    ''' header.
    ''' </summary>
    Private Sub ICS205New_Click(sender As Object, e As EventArgs) Handles ICS205New.Click
        ICS205Clear()
        id.Text = "0"


    End Sub

    ''' <summary>
    ''' Uses the current facility, mission and id text, so the id shown must belong to the plan that
    ''' should be printed.
    ''' </summary>
    Private Sub MenuItem2_Click(sender As Object, e As EventArgs) Handles MenuItem2.Click
        PrintICS205(Facility.Text, myMissionName, id.Text, True)

    End Sub

    Private Sub MenuItem4_Click(sender As Object, e As EventArgs) Handles MenuItem4.Click
        Cursor.Current = Cursors.WaitCursor

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub MenuItem5_Click(sender As Object, e As EventArgs) Handles MenuItem5.Click
        Cursor.Current = Cursors.WaitCursor

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Facility_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Facility.SelectedIndexChanged
        ' Changing or clearing the item list can raise this event with no selection, and then
        ' nothing is loaded.
        If Facility.SelectedIndex = -1 Then Exit Sub
        ' The facility's plan is shown, every row and its id, as the period choice shows it;
        ' getInformation runs the lookup, and a facility without a plan stays cleared.
        ICS205Clear()
        ' The previous facility's fid is blanked, so a facility with no stored plan shows an empty
        ' id rather than another facility's fid.
        id.Text = ""
        getInformation()
    End Sub

    ''' <summary>
    ''' Recomputes the period key and reloads. thisEventTime must be set before getInformation,
    ''' whose first query compares incidentDate with it.
    ''' </summary>
    Private Sub PeriodSelector_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PeriodSelector.SelectedIndexChanged
        ICS205Clear()
        ' The first 14 characters of the period entry are the start time. This is the same slice
        ' ICS205Enter parses, so load and save agree on the key.
        Dim thisStartTime = CDate(Mid$(PeriodSelector.Text, 1, 14))
        ' Adding the same ICPoffset that ICS205Enter adds keeps the lookup value equal to the
        ' incidentDate that a save for this period writes.
        thisEventTime = DateAdd("h", ICPoffset, thisStartTime)
        getInformation()
    End Sub

    Private Sub MenuItem6_Click(sender As Object, e As EventArgs) Handles MenuItem6.Click
        Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the facility list from ICP, IB and SA facilities of the current mission, then
    ''' restores the previous text. If there was none, it falls back to thisBaseName.
    ''' </summary>
    Public Sub FillFacilities()
        Dim data As DataSet
        Dim row As DataRow
        ' The current text is captured before Items.Clear, which can empty the box's text.
        Dim formerText As String = Facility.Text
        Dim CollectionNames As New Hashtable
        Facility.Items.Clear()
        ' GROUP BY facilityName returns each name once from the database; the hashtable below also
        ' drops duplicates on the client side.
        data = SQLquery("SELECT facilityName FROM Facilities WHERE (facilityType='ICP' OR facilityType='IB' OR facilityType='SA') AND facilityName IS NOT NULL AND incident='" & fixTic(myMissionName) & "' GROUP BY facilityName ORDER BY facilityName")
        If Not dataEOF(data) Then
            For Each row In data.Tables(0).Rows
                ' Names that are blank after trimming, or that contain a line feed, are left out
                ' of the list.
                If Trim(row("facilityName").ToString) <> "" And InStr(Trim(row("facilityName").ToString), vbLf) = 0 Then
                    ' Hashtable.Add throws on a key that is already present, so the catch skips a
                    ' repeated name; the first one is kept and the combo box gets it once.
                    Try
                        CollectionNames.Add(row("facilityName"), 1)
                        Facility.Items.Add(row("facilityName"))
                    Catch ex As Exception
                    End Try

                End If
            Next
        End If

        ' Turning Sorted on sorts the items already added. Turning it off afterwards keeps that
        ' order but lets later additions go to the end instead of into sorted position.
        Facility.Sorted = True
        Application.DoEvents()
        Facility.Sorted = False
        ' The earlier selection is restored if there was one, so a refresh does not switch the
        ' user to another facility.
        If formerText <> "" Then
            Facility.Text = formerText
        Else
            Facility.Text = thisBaseName
        End If

    End Sub

End Class
