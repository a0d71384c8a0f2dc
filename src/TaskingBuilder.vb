''' <summary>
''' Creates, edits and prints task requests for the selected incident number, kept in the
''' TaskRequests table. Choosing an incident refills the agency list from Customers and the
''' short-name list from TaskRequests. Both lists begin with a "New ..." entry at index 0, which
''' prompts for a new value instead of loading a row. Choosing an existing short name loads its row
''' and keeps its key in ID, while a new name leaves ID at 0, and btnEnterUpdate runs UPDATE or
''' INSERT based on that value. Date-times are shown as MM/dd/yyyy HH:mm in UTC but stored and
''' printed as ddMMMyyyyHHmm.
''' </summary>
Public Class TaskingBuilder
    ''' <summary>
    ''' Holds the safetyName text captured on GotFocus, so LostFocus can tell whether the name was
    ''' edited.
    ''' </summary>
    Dim lastEntry As String = ""
    ''' <summary>
    ''' Set to True just before code selects a newly typed short name, so the SelectedIndexChanged
    ''' that this selection raises is ignored once and then the flag resets.
    ''' </summary>
    Dim lockName As Boolean = False
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim temp As DataSet = Nothing

        ' The objectives come from the ICS202 row for myMissionName and Incident_Date, not from
        ' the MissionNumber combo. Only the first returned row is shown.
        temp = SQLquery("SELECT objectives FROM ICS202 WHERE incident='" & fixTic(myMissionName) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "'")  'ICS202 can only be manually created. No auto-monitoring.
        If dataEOF(temp) = False Then
            ICS202Objectives.Text = temp.Tables(0).Rows(0)(0).ToString
        Else
            ICS202Objectives.Text = "No ICS202 exists for this operational period."
        End If

        fillAgency()

        ' When exactly one incident number exists, it is selected automatically, which raises
        ' MissionNumber_SelectedIndexChanged and fills the agency and short-name lists.
        For i = 0 To incident_Numbers.Count - 1
            MissionNumber.Items.Add(incident_Numbers(i))
        Next

        If MissionNumber.Items.Count = 1 Then
            MissionNumber.SelectedIndex = 0
        End If

        ' Passing True resets every field, so the form opens with a fresh request time and
        ' preparedBy set to user_name.
        clearForm(True)
    End Sub

    ''' <summary>
    ''' Fields are reset only when IncludeName is True. ID goes back to 0, which btnEnterUpdate
    ''' reads as "insert a new row", and RequestDTG is stamped with the current UTC time.
    ''' </summary>
    Sub clearForm(Optional ByVal IncludeName As Boolean = False)
        If IncludeName = True Then
            RequestNames.SelectedIndex = -1
            RequestDTG.Text = Format(Now.ToUniversalTime, "MM/dd/yyyy HH:mm")
            durDTG.Text = ""

            taskNo.Text = ""
            AgencyName.Text = ""
            requestNo.Text = ""
            ID.Text = 0
            ContactName.Text = ""
            ContactPhone.Text = ""
            taskDeliverables.Text = ""
            taskDescription.Text = ""
            preparedBy.Text = user_name
            position.Text = ""
            phone.Text = ""
            safetyName.Text = ""
            safetyTime.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the agency list for the incident in MissionNumber. "New ..." is kept at index 0,
    ''' and AgencyName_SelectedIndexChanged reacts to that text.
    ''' </summary>
    Sub fillAgency()
        Dim temp As DataSet = Nothing
        Dim tr As DataRow = Nothing
        AgencyName.Items.Clear()
        AgencyName.Items.Add("New ...")
        temp = SQLquery("SELECT title FROM Customers WHERE incident='" & fixTic(MissionNumber.Text) & "' ORDER BY title")
        If dataEOF(temp) = False Then
            For Each tr In temp.Tables(0).Rows

                AgencyName.Items.Add(tr("title"))

            Next
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the short-name list for the current incident, sorted by shortName. Index 0 is "New
    ''' ..." and the others are stored requests, which RequestNames_SelectedIndexChanged reads by
    ''' position.
    ''' </summary>
    Sub fillShortNames()
        RequestNames.Items.Clear()
        RequestNames.Items.Add("New ...")

        Dim temp As DataSet = Nothing
        Dim tr As DataRow = Nothing

        temp = SQLquery("SELECT shortName FROM TaskRequests WHERE incident ='" & fixTic(MissionNumber.Text) & "' ORDER BY shortName")

        If dataEOF(temp) = False Then
            For Each tr In temp.Tables(0).Rows
                RequestNames.Items.Add(tr("shortName"))
            Next
        End If
    End Sub

    Private Sub RequestNames_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RequestNames.SelectedIndexChanged
        Dim temp As DataSet = Nothing
        Dim tr As DataRow = Nothing
        Dim q As String = ""
        Dim myDate As String = ""
        ' ID is reset before the lockName check, so even a swallowed event leaves the form marked
        ' as not yet saved.
        ID.Text = 0
        If RequestNames.SelectedIndex = -1 Then Exit Sub

        If lockName = True Then
            lockName = False
            Exit Sub
        End If

        clearForm()

        status.Text = "Queued"

        ' Index 0 is the "New ..." entry. The fields are cleared and a name is asked for instead
        ' of a row being loaded.
        If RequestNames.SelectedIndex = 0 Then
            RequestDTG.Text = Format(Now.ToUniversalTime, "MM/dd/yyyy HH:mm")
            durDTG.Text = ""

            taskNo.Text = ""
            requestNo.Text = ""
            ID.Text = 0
            ContactPhone.Text = ""
            taskDeliverables.Text = ""
            taskDescription.Text = ""
            safetyName.Text = ""
            safetyTime.Text = ""

            q = InputBox("Enter a Short Name for this Task Request. (max 35 characters")  'NOTE that shortName is also title because column title was already used.
            ' An empty reply, which InputBox also returns on Cancel, leaves the fields cleared
            ' with no name added.
            If q = "" Then Exit Sub
            q = UCase(q)
            ' Names are cut to 35 characters, so a 40-character entry keeps only its first 35.
            If Len(q) > 35 Then
                q = Mid(q, 1, 35)

            End If

            ' Setting RequestNames.Text to the new name reselects it and fires this handler again.
            ' The flag makes that second call return before it queries a row that does not exist
            ' yet.
            lockName = True
            RequestNames.Items.Add(q)
            RequestNames.Text = q

            RequestDTG.Text = Format(Now.ToUniversalTime, "MM/dd/yyyy HH:mm")
            Panel1.Enabled = True
            RequestNames.Enabled = False  'Cannot change after task is logged!
            RequestNames.Enabled = True
            Exit Sub
        End If
        ' Looks up the stored request by short name within the current incident. Nothing is loaded
        ' if the query returns no rows.
        temp = SQLquery("SELECT * FROM TaskRequests WHERE shortname='" & fixTic(RequestNames.Text) & "' AND incident='" & fixTic(MissionNumber.Text) & "' ORDER BY shortname")
        If dataEOF(temp) Then Exit Sub
        Panel1.Enabled = True
        tr = temp.Tables(0).Rows(0) 'should only be 1 anyways
        ' Keeping the row key in ID makes the next save an UPDATE of this row.
        ID.Text = tr("id")

        taskNo.Text = tr("taskno").ToString
        AgencyName.Text = tr("agency").ToString
        requestNo.Text = tr("requestNo").ToString
        ContactName.Text = tr("contact").ToString
        ContactPhone.Text = tr("phone").ToString
        taskDescription.Text = tr("description").ToString
        taskDeliverables.Text = tr("deliverables").ToString
        SortieNo.Text = tr("assignedToSortie").ToString
        preparedBy.Text = tr("preparedby").ToString
        position.Text = tr("position").ToString
        phone.Text = tr("phoneNumber").ToString
        safetyName.Text = tr("safetyName").ToString
        safetyTime.Text = tr("safetyDTG").ToString

        ' Stored times are read by position: characters 1-2 are the day, 3-5 the month
        ' abbreviation, 6-9 the year, 10-11 the hour and 12-13 the minute. The result is rebuilt
        ' as MM/dd/yyyy HH:mm.
        myDate = tr("reqstDTG").ToString
        myDate = Format(CDate(Mid(myDate, 1, 2) & " " & Mid(myDate, 3, 3) & " " & Mid(myDate, 6, 4)), "MM/dd/yyyy ") & Mid(myDate, 10, 2) & ":" & Mid(myDate, 12, 2)
        RequestDTG.Text = myDate

        myDate = tr("dueDTG").ToString
        ' The due time is optional, so an empty stored value leaves the field blank instead of
        ' being parsed.
        If myDate <> "" Then
            myDate = Format(CDate(Mid(myDate, 1, 2) & " " & Mid(myDate, 3, 3) & " " & Mid(myDate, 6, 4)), "MM/dd/yyyy ") & Mid(myDate, 10, 2) & ":" & Mid(myDate, 12, 2)
            durDTG.Text = myDate
        Else
            durDTG.Text = ""
        End If

        ' A request assigned to a sortie shows that sortie's status from SortieList, matched by
        ' incident, WingID and sortie number. An unassigned request shows "Queued".
        If tr("assignedtoSortie").ToString <> "" Then
            temp = SQLquery("SELECT status FROM SortieList WHERE incident='" & fixTic(MissionNumber.Text) & "' AND wing='" & WingID & "' AND sortieNumber='" & fixTic(SortieNo.Text) & "'")
            If dataEOF(temp) = False Then
                status.Text = temp.Tables(0).Rows(0)(0)
            End If
        Else
            status.Text = "Queued"
        End If


    End Sub

    Private Sub btnEnterUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnterUpdate.Click
        ' ID is "0" for a request not yet stored, as set by clearForm and the selection handler,
        ' and holds the row key otherwise.
        If ID.Text <> "0" Then 'update
            Dim q As String = ""

            ' The SET list is built as text. Blank request and sortie numbers are written as NULL,
            ' while other text fields are written even when empty.
            q = "agency='" & fixTic(AgencyName.Text) & "'"

            If requestNo.Text <> "" Then
                q = q & ", requestNo='" & fixTic(requestNo.Text) & "'"
            Else
                q = q & ", requestNo=NULL"
            End If

            q = q & ", contact='" & fixTic(ContactName.Text) & "'"
            q = q & ", phone='" & fixTic(ContactPhone.Text) & "'"

            If SortieNo.Text <> "" Then
                q = q & ", assignedToSortie='" & fixTic(SortieNo.Text) & "'"
            Else
                q = q & ", assignedToSortie=NULL"
            End If

            q = q & ", description='" & fixTic(taskDescription.Text) & "'"
            q = q & ", deliverables='" & fixTic(taskDeliverables.Text) & "'"
            q = q & ", preparedBy='" & fixTic(preparedBy.Text) & "'"
            q = q & ", `position`='" & fixTic(position.Text) & "'"
            q = q & ", phoneNumber='" & fixTic(phone.Text) & "'"
            q = q & ", safetyName='" & fixTic(safetyName.Text) & "'"
            q = q & ", reqType='Basic'"

            Dim myDat As String = Format(CDate(RequestDTG.Text), "ddMMMyyyyHHmm")
            ' The due time is written only when it parses as a date, so a blank field keeps the
            ' stored value.
            If IsDate(durDTG.Text) Then q = q & ", dueDTG='" & Format(CDate(durDTG.Text), "ddMMMyyyyHHmm") & "'"
            ' CDate throws on a blank or invalid safety time, and the catch then leaves safetyDTG
            ' out of the update.
            Try
                q = q & ", safetyDTG='" & Format(CDate(safetyTime.Text), "ddMMMyyyyHHmm") & "'"
            Catch ex As Exception

            End Try

            SQLexecute("UPDATE TaskRequests SET " & q & " WHERE id=" & ID.Text)
        Else  'add new
            ' Builds the column list and the value list in step, so each optional field adds its
            ' column name and its value together.
            Dim temp As DataSet = Nothing

            Dim c1 As String = "incident"
            Dim q As String = "'" & fixTic(MissionNumber.Text) & "'"
            Dim incident_TNum As Integer = 1

            ' The next task number is one more than the highest in this incident. For example, an
            ' empty incident gives MAX 0, so task 1, and a highest of 4 gives 5.
            temp = SQLquery("SELECT IFNULL(MAX(taskno), 0) AS tcnt FROM TaskRequests Where incident='" & fixTic(MissionNumber.Text) & "'")

            If dataEOF(temp) = False Then 'should never be eof
                incident_TNum = temp.Tables(0).Rows(0)(0)
                If incident_TNum = 0 Then
                    incident_TNum = 1
                Else
                    incident_TNum += 1
                End If
            End If

            c1 = c1 & ", taskNo"
            q = q & ", " & incident_TNum


            c1 = c1 & ", shortName"
            q = q & ", '" & fixTic(RequestNames.Text) & "'"

            If requestNo.Text <> "" Then
                c1 = c1 & ", requestNo"
                q = q & ", '" & fixTic(requestNo.Text) & "'"
            End If


            If AgencyName.Text <> "" Then
                c1 = c1 & ", agency"
                q = q & ", '" & fixTic(AgencyName.Text) & "'"
            End If

            If ContactName.Text <> "" Then
                c1 = c1 & ", contact"
                q = q & ", '" & fixTic(ContactName.Text) & "'"
            End If

            If ContactPhone.Text <> "" Then
                c1 = c1 & ", phone"
                q = q & ", '" & fixTic(ContactPhone.Text) & "'"
            End If

            If SortieNo.Text <> "" Then
                c1 = c1 & ", assignedToSortie"
                q = q & ", '" & fixTic(SortieNo.Text) & "'"
            End If

            If taskDescription.Text <> "" Then
                c1 = c1 & ", description"
                q = q & ", '" & fixTic(taskDescription.Text) & "'"
            End If

            If taskDeliverables.Text <> "" Then
                c1 = c1 & ", deliverables"
                q = q & ", '" & fixTic(taskDeliverables.Text) & "'"
            End If

            If preparedBy.Text <> "" Then
                c1 = c1 & ", preparedBy"
                q = q & ", '" & fixTic(preparedBy.Text) & "'"
            End If

            If position.Text <> "" Then
                c1 = c1 & ", `position`"
                q = q & ", '" & fixTic(position.Text) & "'"
            End If

            If phone.Text <> "" Then
                c1 = c1 & ", phoneNumber"
                q = q & ", '" & fixTic(phone.Text) & "'"
            End If

            If safetyName.Text <> "" Then
                c1 = c1 & ", safetyName"
                q = q & ", '" & fixTic(safetyName.Text) & "'"
            End If

            ' The request time is written as ddMMMyyyyHHmm, so 14:30 becomes "1430" at the end of
            ' the string.
            Dim myDate As String = Format(CDate(RequestDTG.Text), "ddMMMyyyyHHmm")
            If IsDate(RequestDTG.Text) = True Then
                c1 = c1 & ", reqstDTG"
                q = q & ", '" & myDate & "'"
            End If

            If IsDate(durDTG.Text) = True Then
                myDate = Format(CDate(durDTG.Text), "ddMMMyyyyHHmm")
                c1 = c1 & ", dueDTG"
                q = q & ", '" & myDate & "'"
            End If

            If IsDate(safetyTime.Text) = True Then
                myDate = Format(CDate(safetyTime.Text), "ddMMMyyyyHHmm")
                c1 = c1 & ", safetyDTG"
                q = q & ", '" & myDate & "'"
            End If

            c1 = c1 & ", reqType"
            q = q & ", 'Basic'"


            SQLexecute("INSERT INTO TaskRequests (" & c1 & ") VALUES (" & q & ")")
            ' The list is reloaded to include the new name, then the name is put back. The
            ' resulting selection change reloads the stored row, so ID takes the new key and later
            ' saves update it.
            Dim crsn As String = RequestNames.Text
            fillShortNames()
            RequestNames.Text = crsn
        End If


        Dim myMsg As New myMessageBox
        myMsg.Text = "ICS Toolbox"
        myMsg.Label1.Text = "Request has been saved."
        myMsg.Button1.Text = "OK"
        ' The confirmation box opens 100 pixels right of and below this form's top-left corner.
        myMsg.Top = 100 + Me.Top
        myMsg.Left = 100 + Me.Left

        myMsg.ShowDialog()


    End Sub

    Private Sub safetyName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles safetyName.GotFocus
        lastEntry = sender.text
    End Sub

    ''' <summary>
    ''' A changed safety name stamps safetyTime with the current UTC time. Leaving the field without
    ''' editing it keeps the existing time.
    ''' </summary>
    Private Sub safetyName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles safetyName.LostFocus
        If lastEntry <> safetyName.Text Then
            safetyTime.Text = Format(Now.ToUniversalTime, "MM/dd/yyyy HH:mm")

        End If
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        ' Keys are the field names in the PDF template, and values are the text filled into them.
        Dim itextFieldNames As New System.Collections.Hashtable
        Dim PDFform As String

        itextFieldNames.Clear()

        itextFieldNames.Add("1 INCIDENT NO", incident_Number)
        itextFieldNames.Add("2 REQST DTG", Format(CDate(RequestDTG.Text), "ddMMMyyyyHHmm"))
        ' A blank or invalid due time prints as empty, while the request time must parse or CDate
        ' throws.
        itextFieldNames.Add("3 DUE DTG", If(IsDate(durDTG.Text), Format(CDate(durDTG.Text), "ddMMMyyyyHHmm"), ""))
        itextFieldNames.Add("4 Task No", taskNo.Text)
        itextFieldNames.Add("5 Short Name", RequestNames.Text)
        itextFieldNames.Add("6 Agency", AgencyName.Text)
        itextFieldNames.Add("7 Request No", requestNo.Text)
        itextFieldNames.Add("8 Contact NamePhone", ContactName.Text & vbCrLf & ContactPhone.Text)
        itextFieldNames.Add("9 Task Description", taskDescription.Text)
        itextFieldNames.Add("10 Deliverables", taskDeliverables.Text)
        itextFieldNames.Add("NameRow1", preparedBy.Text)
        itextFieldNames.Add("PositionRow1", position.Text)
        itextFieldNames.Add("Phone NumberRow1", phone.Text)


        Dim fill_form As New FillinForm
        PDFform = "Task Request Form.pdf"

        ' Fills the template from the application folder into "Tasking _<short name>.pdf" in the
        ' common output folder. The file is then opened and its path copied to the clipboard.
        fill_form.Main1(itextFieldNames, Application.StartupPath & "\" & PDFform, BuildTargetPDFfolder("common") & "\Tasking _" & RequestNames.Text & ".pdf")
        Process.Start(BuildTargetPDFfolder("common") & "\Tasking _" & RequestNames.Text & ".pdf")
        Clipboard.Clear()
        Clipboard.SetText(BuildTargetPDFfolder("common") & "\Tasking _" & RequestNames.Text & ".pdf")

    End Sub

    Private Sub AgencyName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AgencyName.SelectedIndexChanged
        If AgencyName.Text <> "New ..." Then Exit Sub
        Dim q As String

        q = InputBox("Enter the name for the new Agency.")
        If q = "" Then Exit Sub
        q = UCase(q)
        ' The new agency is stored in upper case under the current incident, so fillAgency lists
        ' it again later.
        SQLexecute("INSERT INTO Customers (incident, title) VALUES ('" & fixTic(MissionNumber.Text) & "', '" & fixTic(q) & "')")

        AgencyName.Items.Add(q)
        AgencyName.Text = q
    End Sub

    ''' <summary>
    ''' Opens the GetDate picker preset to the current due time, or to today at the start of the
    ''' current UTC hour, so 14:37 shows as 14:00.
    ''' </summary>
    Private Sub durDTG_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles durDTG.Click
        Dim myForm As New GetDate
        Dim q As String

        myForm.Text = "Select time due (GMT)."

        If IsDate(durDTG.Text) = True Then
            myForm.SelDate.SetDate(CDate(Format(CDate(durDTG.Text), "MM/dd/yyyy")))
            myForm.SelTime.Text = Format(CDate(durDTG.Text), "HH:mm")
        Else
            myForm.SelDate.SetDate(CDate(Format(Now.ToUniversalTime, "MM/dd/yyyy")))
            myForm.SelTime.Text = Format(Now.ToUniversalTime, "HH:00")
        End If

        If myForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            q = Format(myForm.SelDate.SelectionStart, "MM/dd/yyyy") & " " & myForm.SelTime.Text
            ' The picked date and the typed time are joined, then passed through CDate, so they
            ' are stored in the field as MM/dd/yyyy HH:mm.
            durDTG.Text = Format(CDate(q), "MM/dd/yyyy HH:mm")
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as durDTG_Click, but for the safety approval time.
    ''' </summary>
    Private Sub safetyTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles safetyTime.Click
        Dim myForm As New GetDate
        Dim q As String

        myForm.Text = "Select Approval Time (GMT)."

        If IsDate(safetyTime.Text) = True Then
            myForm.SelDate.SetDate(CDate(Format(CDate(safetyTime.Text), "MM/dd/yyyy")))
            myForm.SelTime.Text = Format(CDate(safetyTime.Text), "HH:mm")
        Else
            myForm.SelDate.SetDate(CDate(Format(Now.ToUniversalTime, "MM/dd/yyyy")))
            myForm.SelTime.Text = Format(Now.ToUniversalTime, "HH:00")
        End If

        If myForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            q = Format(myForm.SelDate.SelectionStart, "MM/dd/yyyy") & " " & myForm.SelTime.Text
            safetyTime.Text = Format(CDate(q), "MM/dd/yyyy HH:mm")
        End If
    End Sub

    Private Sub MissionNumber_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MissionNumber.SelectedIndexChanged
        ' Both lists depend on the incident, so they are rebuilt whenever the selection changes.
        fillAgency()

        If MissionNumber.Items.Count = 1 Then
            MissionNumber.SelectedIndex = 0
        End If

        fillShortNames()
    End Sub
End Class
