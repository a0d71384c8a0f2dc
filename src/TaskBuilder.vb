Imports System.Threading


''' <summary>
''' Form that builds task requests. Queued targets from SituationObjects are moved into Grid, saved
''' as a TaskRequests row with TaskRequestNames links, and then published as one merged PDF. A
''' target's status is kept in v02: picking it marks it Purple, saving the task marks it Scheduled,
''' and returning or abandoning it sets it back to Queued. The lock flags below stop handlers that
''' the code fires itself from rerunning their queries.
''' </summary>
Public Class TaskBuilder
    ''' <summary>
    ''' When True, the next call to Agency_SelectedIndexChanged only clears the flag and returns. It
    ''' is set just before Agency.Text is changed from code after a new customer is created, so that
    ''' change does not reload the lists.
    ''' </summary>
    Public TargetselectorLock As Boolean = False
    ''' <summary>
    ''' Only the key "dev" is ever added. A second Add for the same key throws and the exception is
    ''' swallowed, so the first delivery value read since the form was created stays in place;
    ''' clearForm does not reset this dictionary.
    ''' </summary>
    Dim delivList As New Dictionary(Of String, String)
    ''' <summary>
    ''' Only the key "org" is ever added. Later Adds throw and fall into the catch in
    ''' TargetList_ItemCheck, so the first organization read stays stored.
    ''' </summary>
    Dim agencyList As New Dictionary(Of String, String)
    ''' <summary>
    ''' Holds at most one entry, the key "due". It is overwritten each time a target's desired time
    ''' is read, and it is emptied by clearForm.
    ''' </summary>
    Dim dueList As New Dictionary(Of String, Date)
    ''' <summary>
    ''' Earliest due time seen so far, starting one month after now. A desired time later than this
    ''' starting value never reaches dueDTG. clearForm resets it to the same starting value.
    ''' </summary>
    Dim earlyDate As Date = DateAdd(DateInterval.Month, 1, Now)
    ''' <summary>
    ''' Bounds filled by areaOfInterest. smallLat and smallLong start at -200 and only grow, to the
    ''' largest value seen. bigLat and bigLong start at 200 and only shrink, to the smallest. If no
    ''' object contributes, they stay at their starting magnitudes of 200.
    ''' </summary>
    Dim smallLat As Double = -200
    Dim bigLat As Double = 200
    Dim smallLong As Double = -200
    Dim bigLong As Double = 200
    ''' <summary>
    ''' Set True once a target has been moved into or out of Grid and reset after a save.
    ''' TaskBuilder_FormClosing reads it to decide whether Purple objects must be returned to
    ''' Queued.
    ''' </summary>
    Dim taskingBusy As Boolean = False
    ''' <summary>
    ''' Raised while code writes "All" into priority, so that priority_SelectedIndexChanged does not
    ''' rerun the agency refresh in the middle of fillTargets or Agency_SelectedIndexChanged.
    ''' </summary>
    Dim priorityLock As Boolean = False
    ''' <summary>
    ''' Also called directly at the end of Button1_Click with Nothing arguments, to rebuild the
    ''' incident list and reset every control after a task is saved.
    ''' </summary>
    Private Sub TaskBuilder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' When set to True, the form closes itself as soon as loading has finished.
        Dim testMode As Boolean = False

        'ACTION: Initialize page variables and form controls  
        EnableSync = False

        ' Live incidents are those in IncidentComplex under the current mission name. They are
        ' upper-cased and listed first.
        Dim rsTemp As DataSet = SQLquery("SELECT incident FROM IncidentComplex WHERE name='" & fixTic(myMissionName) & "' order by incident")
        MissionNumber.Items.Clear()
        If Not dataEOF(rsTemp) Then
            For Each r As DataRow In rsTemp.Tables(0).Rows
                MissionNumber.Items.Add(UCase(r("incident")))
            Next
        End If

        ' Auto-selection happens only when exactly one live incident exists, and the count is
        ' taken before the archive entries are appended. Setting SelectedIndex raises
        ' MissionNumber_SelectedIndexChanged, which checks for targets and fills customers.
        If MissionNumber.Items.Count = 1 Then MissionNumber.SelectedIndex = 0
        ' Each distinct pgroup in TaskRequests becomes an entry prefixed "[Archive] - ". Other
        ' handlers recognise archive entries by searching for "] - " and take the text after it as
        ' the group.
        rsTemp = SQLquery("SELECT pgroup FROM TaskRequests GROUP BY pgroup")
        If Not dataEOF(rsTemp) Then
            For Each r As DataRow In rsTemp.Tables(0).Rows
                MissionNumber.Items.Add("[Archive] - " & UCase(r("pgroup").ToString))
            Next
        End If


        ' Shown without blocking while the globe interface and the situation layer load, and
        ' disposed once the lists are filled.
        Dim pauseForm As New waitForm
        pauseForm.Label1.Text = "Please wait while we initialize all the objects. It may take a minute or so..."
        pauseForm.Show()


        ' The shared ge object is created only when it does not exist yet. If creation throws,
        ' messages are pumped and creation is attempted once more, and that second attempt is not
        ' guarded.
        Try
            If ge Is Nothing Then
                ge = New GE_Interaction.GE_Interaction
            End If

        Catch ex As Exception
            Application.DoEvents()
            ge = New GE_Interaction.GE_Interaction
        End Try
        ge.Snip_Delay = 200
        ge.Delete_Delay = geDeleteDelay

        ' These flags select the situation layer rather than the master layer before
        ' showAssetLocation draws asset positions.
        displaySituation = True
        displayMaster = False
        showAssetLocation(True)
        Application.DoEvents()

        Text = "Task Request Form"

        ' Order matters here. Customers and tasks are loaded for the selected incident first, then
        ' clearForm disables the detail fields, then fillTargets resyncs target status and lists
        ' queued targets for the agency text.
        fillCustomers()
        fillTasks()
        clearForm()
        fillTargets(Agency.Text)
        pauseForm.Dispose()
        ' Re-enables the fields that clearForm just disabled, so the user can start entering a
        ' task straight away.
        reqstDTG.Enabled = True
        dueDTG.Enabled = True
        Agency.Enabled = True
        Contact.Enabled = True
        Phone.Enabled = True
        Grid.Enabled = True
        TaskNo.Enabled = True
        Agency.SelectedIndex = -1
        ' Recomputes the latitude and longitude bounds of this incident's situation objects into
        ' the class-level bound fields.
        areaOfInterest()
        Me.BringToFront()

        If testMode Then Me.Close()
    End Sub
    ''' <summary>
    ''' Resets the four bound fields to ±200 and then widens them from every SituationObjects row of
    ''' this wing and incident. Rows whose values cannot be converted throw inside the Try and are
    ''' skipped, so one bad row does not stop the scan.
    ''' </summary>
    Public Sub areaOfInterest()
        smallLat = -200
        bigLat = 200
        smallLong = -200
        bigLong = 200

        Dim rsTemp = SQLquery("SELECT * FROM SituationObjects WHERE wing='" & WingID & "' AND incident='" & fixTic(MissionNumber.Text) & "'")
        If Not dataEOF(rsTemp) Then
            For Each r As DataRow In rsTemp.Tables(0).Rows
                Try
                    Select Case LCase(r("objType"))
                        ' A Photo position is kept as a pair of columns per axis: the first column
                        ' plus the second divided by 60. For example, V03=38 with V04=30 gives a
                        ' latitude of 38.5.
                        Case "photo"
                            'set map location
                            Dim strLat As Double = CDbl(r("V03")) + (CDbl(r("V04")) / 60)
                            Dim strLong As Double = CDbl(r("V05")) + (CDbl(r("V06")) / 60)

                            ' smallLat keeps the largest latitude and bigLat the smallest;
                            ' smallLong keeps the largest longitude and bigLong the smallest.
                            If strLat > smallLat Then smallLat = strLat
                            If strLat < bigLat Then bigLat = strLat
                            If strLong < bigLong Then bigLong = strLong
                            If strLong > smallLong Then smallLong = strLong
                        ' A Grid object starts from the corner returned by GetGridLatLong for its
                        ' v00 and v01 pair. It is then offset by one eighth of a degree according
                        ' to the section letter in v11.
                        Case "Grid"
                            ' set map location 
                            Dim toppLeftLatLon As SystemCommon1.Lat_Long = SystemCommon1.GetGridLatLong(r("v00") & " " & r("v01"))

                            Dim northWestLat As Double = toppLeftLatLon.latitude
                            Dim northWestLong As Double = toppLeftLatLon.longitude

                            Dim northEastLat As Double = northWestLat
                            Dim northEastLong As Double = northWestLong

                            Dim southEastLat As Double
                            Dim southEastLong As Double
                            Dim southWestLat As Double
                            Dim southWestLong As Double

                            ' Each section letter fixes which two corners sit one eighth of a
                            ' degree away from the start point. For example, a corner at 38.0 and
                            ' 77.0 with section "A" gives a southeast corner of 38.125, 77.125 and
                            ' a southwest corner of 38.0, 77.0. Any other letter leaves all four
                            ' values at 0.
                            Select Case r("v11")
                                Case "A"
                                    southEastLat = northEastLat + (1 / 8)
                                    southEastLong = northEastLong + (1 / 8)
                                    southWestLat = northEastLat
                                    southWestLong = northEastLong
                                Case "B"
                                    southEastLat = northEastLat + (1 / 8)
                                    southEastLong = northEastLong
                                    southWestLat = northEastLat
                                    southWestLong = northEastLong - (1 / 8)
                                Case "C"
                                    southEastLat = northEastLat
                                    southEastLong = northEastLong + (1 / 8)
                                    southWestLat = northEastLat - (1 / 8)
                                    southWestLong = northEastLong
                                Case "D"
                                    southEastLat = northEastLat
                                    southEastLong = northEastLong
                                    southWestLat = northEastLat - (1 / 8)
                                    southWestLong = northEastLong - (1 / 8)
                            End Select

                            ' Only the southwest latitude and longitude can raise the large
                            ' bounds, and only the southeast pair can lower the small bounds.
                            If southWestLat > smallLat Then smallLat = southWestLat
                            If southEastLat < bigLat Then bigLat = southEastLat
                            If southEastLong < bigLong Then bigLong = southEastLong
                            If southWestLong > smallLong Then smallLong = southWestLong
                    End Select


                Catch ex As Exception
                End Try
            Next
        End If
    End Sub
    ''' <summary>
    ''' Also resets the earliest-due tracking. Passing False keeps the shortName selection, which
    ''' the shortName handler needs so that it does not clear the combo it is reacting to.
    ''' </summary>
    Public Sub clearForm(Optional includeShortName As Boolean = True)
        ' initialialize the form. only call this on a new tasking. fill all fields with existing task data if a 
        ' a task is being modified.
        If includeShortName Then shortName.SelectedIndex = -1
        TaskNo.Text = ""
        RequestNo.Text = ""
        reqstDTG.Text = ""
        dueDTG.Text = ""
        sortieType.SelectedIndex = -1
        Grid.Rows.Clear()
        reqstDTG.Enabled = False
        dueDTG.Enabled = False
        Contact.Enabled = False
        Phone.Enabled = False
        Grid.Enabled = False
        sortieType.Enabled = False
        ' Restarting the due-time tracking here lets the next task compute its own earliest
        ' desired time instead of inheriting the previous task's.
        earlyDate = DateAdd(DateInterval.Month, 1, Now)
        dueList.Clear()
        PrintToolStripMenuItem.Visible = False
    End Sub
    ''' <summary>
    ''' "New ..." is always the first Agency entry. After it come the distinct organizations from
    ''' Targets and the customer titles from Customers for the selected incident, merged and sorted.
    ''' </summary>
    Public Sub fillCustomers()
        Dim rsTemp As DataSet
        Dim r As DataRow = Nothing

        Agency.Items.Clear()
        Agency.Items.Add("New ...")

        ' Add organizations from the history of the incident
        Dim hashIt As New Hashtable
        ' A name present in both queries makes the second Add throw; the catch skips it, so each
        ' name appears once. The SortedList then returns its keys in sorted order.
        Dim sortList As New SortedList
        rsTemp = SQLquery("SELECT organization FROM Targets WHERE incident='" & fixTic(MissionNumber.Text) & "' GROUP BY organization ORDER BY organization")
        If Not dataEOF(rsTemp) Then
            r = rsTemp.Tables(0).Rows(0)
            For Each r In rsTemp.Tables(0).Rows
                Try
                    hashIt.Add(r("Organization"), 1)
                    sortList.Add(r("organization"), 1)
                Catch ex As Exception
                End Try
            Next
        End If

        ' Add Recorded customers for this incident
        rsTemp = SQLquery("SELECT title FROM Customers WHERE incident='" & fixTic(MissionNumber.Text) & "' GROUP BY title ORDER BY title")
        If Not dataEOF(rsTemp) Then
            r = rsTemp.Tables(0).Rows(0)
            For Each r In rsTemp.Tables(0).Rows
                Try
                    hashIt.Add(r("title"), 1)
                    sortList.Add(r("title"), 1)
                Catch ex As Exception
                End Try
            Next
        End If

        ' sort the list 
        Dim versDest As IDictionaryEnumerator
        ' The enumerator walks the SortedList keys in order, so the combined list comes out
        ' alphabetical no matter which query supplied each name.
        versDest = sortList.GetEnumerator
        Do While versDest.MoveNext
            Application.DoEvents()
            Agency.Items.Add(versDest.Current.key)
        Loop
    End Sub
    ''' <summary>
    ''' Lists the short names of Photo, Grid and Recon requests for the current agency and incident.
    ''' "New ..." is appended after them as the last entry.
    ''' </summary>
    Public Sub fillTasks()
        Dim rsTemp As DataSet
        Dim r As DataRow = Nothing

        shortName.Items.Clear()

        ' add task name controls 
        rsTemp = SQLquery("SELECT shortname FROM TaskRequests WHERE  (reqtype='Photo' OR reqtype='Grid' OR reqtype='Recon') AND agency='" & fixTic(Agency.Text) & "' AND incident='" & fixTic(MissionNumber.Text) & "' ORDER BY shortName")

        If Not dataEOF(rsTemp) Then
            For Each r In rsTemp.Tables(0).Rows
                shortName.Items.Add(r("shortname"))
            Next
        End If

        shortName.Items.Add("New ...")
    End Sub
    ''' <summary>
    ''' Works in two steps. First it rewrites v02 in SituationObjects from the TaskRequestNames
    ''' links, then it lists the objects that are still Queued. customerName, when given, limits the
    ''' list to that agency.
    ''' </summary>
    Public Sub fillTargets(Optional customerName As String = "")
        Dim rsTemp As DataSet
        Dim r As DataRow = Nothing

        Dim strSQL As String
        Dim strTemp As String

        targetList.Items.Clear()

        ' Load the tasking targets 
        strSQL = "SELECT * FROM TaskRequestNames WHERE incident='" & fixTic(MissionNumber.Text) & "'"
        rsTemp = SQLquery(strSQL)
        ' A link whose taskno is numeric marks the matching object Scheduled; any other link marks
        ' it Queued. If there are no links at all, every Photo or Grid object of the incident
        ' whose v02 is not 'purple' is put back to Queued.
        If Not dataEOF(rsTemp) Then
            For Each r In rsTemp.Tables(0).Rows
                If IsNumeric(r("taskno")) Then
                    strSQL = "UPDATE SituationObjects SET v02='Scheduled' WHERE incident='" & fixTic(MissionNumber.Text) & "' AND v00='" & fixTic(r("targetName")) & "'"
                Else
                    strSQL = "UPDATE SituationObjects SET v02='Queued' WHERE incident='" & fixTic(MissionNumber.Text) & "' AND v00='" & fixTic(r("targetName")) & "'"
                End If
                SQLexecute(strSQL)
            Next
        Else
            strSQL = "UPDATE SituationObjects SET v02='Queued' WHERE v02<>'purple' AND incident='" & fixTic(MissionNumber.Text) & "' AND (objType='Photo' OR objType='Grid')"
            SQLexecute(strSQL)
        End If

        ' build target list specific to this agency. If PGROUP matches CURRENT PGROUP, they have the same tasking group and archive details
        strTemp = ""
        ' The agency filter is built as a prefix that ends in " AND ", so it slots in directly in
        ' front of the incident condition.
        If customerName <> "" Then
            strTemp = "agency='" & fixTic(customerName) & "' AND "
        End If

        ' An empty priority is treated as "All", and the write is wrapped in priorityLock so the
        ' change does not call back into the agency refresh.
        If priority.Text = "" Then
            priorityLock = True
            priority.Text = "All"
            priorityLock = False
        End If
        ' Only Queued objects are offered as targets. High, Medium and Low add a priority
        ' condition, "All" adds none, and every branch sorts by objname.
        Select Case priority.Text
            Case "High"
                strSQL = "SELECT * FROM SituationObjects where " & strTemp & "incident ='" & fixTic(MissionNumber.Text) & "' AND v02='Queued' AND priority='High' ORDER BY objname"
            Case "Medium"
                strSQL = "SELECT * FROM SituationObjects where " & strTemp & "incident ='" & fixTic(MissionNumber.Text) & "' AND v02='Queued' AND priority='Medium' ORDER BY objname"
            Case "Low"
                strSQL = "SELECT * FROM SituationObjects where " & strTemp & "incident ='" & fixTic(MissionNumber.Text) & "' AND v02='Queued' AND priority='Low' ORDER BY objname"
            Case "All"
                strSQL = "SELECT * FROM SituationObjects where " & strTemp & "incident ='" & fixTic(MissionNumber.Text) & "' AND v02='Queued' ORDER BY objname"
        End Select

        rsTemp = SQLquery(strSQL)
        targetList.Items.Clear()
        If Not dataEOF(rsTemp) Then
            For Each r In rsTemp.Tables(0).Rows
                targetList.Items.Add(r("objname"))
            Next
        End If
    End Sub
    ''' <summary>
    ''' Runs on each selection change in targetList. The chosen target is appended to Grid, its
    ''' situation object is marked Purple, and its desired time is folded into dueDTG. Selecting
    ''' nothing (index -1) does nothing.
    ''' </summary>
    Private Sub TargetList_ItemCheck(sender As Object, e As System.EventArgs) Handles targetList.SelectedIndexChanged
        'When an item is selected in the Unused targets list, Move the item to the selected task list.
        ' Remove the target from the possibles list
        If targetList.SelectedIndex = -1 Then Exit Sub
        taskingBusy = True
        Dim targetName As String = targetList.Items(targetList.SelectedIndex)
        ' Raising RowCount by one adds an empty row at the end, and the target name is written
        ' into its first cell.
        Grid.RowCount = Grid.Rows.Count + 1
        Grid(0, Grid.Rows.Count - 1).Value = targetName

        Dim TargetInSection As Boolean = False
        ' A SAR row in Targets means the target is a section of a chart. Its situation object is
        ' then matched on chart, grid and section (v00, v01, v11) rather than on the target name.
        Dim totalSQL As String = "SELECT type, chart, Grid, section FROM Targets WHERE incident='" & fixTic(MissionNumber.Text) & "' AND targetName='" & fixTic(targetName) & "' AND type='SAR'"
        Dim targetDataset As DataSet = SQLquery(totalSQL)
        If Not dataEOF(targetDataset) Then
            TargetInSection = True
        End If

        If Not TargetInSection Then
            totalSQL = "SELECT * FROM SituationObjects WHERE incident='" & fixTic(MissionNumber.Text) & "' AND v00='" & fixTic(targetName) & "'"
        Else
            Dim targetRecord As DataRow = targetDataset.Tables(0).Rows(0)
            totalSQL = "SELECT * FROM SituationObjects WHERE incident='" _
                                       & fixTic(MissionNumber.Text) & "' AND v00='" _
                                        & fixTic(targetRecord("chart")) & "' AND v01='" _
                                        & fixTic(targetRecord("Grid")) & "' AND v11='" _
                                        & fixTic(targetRecord("section")) & "'"
        End If

        targetDataset = SQLquery(totalSQL)
        ' The first matching situation object supplies the id to update and, for sections, the
        ' chart, grid and section values.
        Dim r As DataRow = targetDataset.Tables(0).Rows(0)

        Dim v00 As String = r("V00")
        Dim v01 As String = r("V01")
        Dim v02 As String          'taskStatus

        Application.DoEvents()
        Thread.Sleep(100)
        Application.DoEvents()
        Try
            'Delay this a bit to allow the database to complete any pending operations
            targetList.Items.RemoveAt(targetList.SelectedIndex)
        Catch ex As Exception
        End Try
        Application.DoEvents()
        'update the tasking status and database record ID
        totalSQL = "UPDATE SituationObjects SET v02='Purple' WHERE id=" & r("id")
        ' Purple marks a target that has been picked but not yet saved. Grid_CellMouseUp and
        ' TaskBuilder_FormClosing put it back to Queued, and Button1_Click changes it to
        ' Scheduled.
        SQLexecute(totalSQL)

        If TargetInSection Then
            v02 = r("v00") & "-" & r("v01") & " (" & r("v11") & ")"

        End If
        Application.DoEvents()
        Thread.Sleep(100)
        ' Timer1 is one-shot: its Tick handler only disables it again.
        Timer1.Enabled = True

        ' Clears the grid's selection so that the newly added row is not left highlighted.
        If Grid.Rows.Count > 0 Then
            Dim atr As Integer
            For atr = 0 To Grid.Rows.Count - 1

                Grid.Rows(atr).Selected = False
            Next atr
        End If

        ' The delivery, organization and desired time of the picked target feed the task header.
        ' Only the first value ever stored under each dictionary key is kept.
        totalSQL = "Select delivery, organization, desired FROM Targets WHERE incident='" & fixTic(MissionNumber.Text) & "' AND targetName='" & fixTic(targetName) & "'"
        targetDataset = SQLquery(totalSQL)

        If Not dataEOF(targetDataset) Then
            r = targetDataset.Tables(0).Rows(0)
            Try
                delivList.Add("dev", r("delivery").ToString)
            Catch ex As Exception
            End Try

            Try
                agencyList.Add("org", r("organization").ToString)
            Catch ex As Exception
                'more than one customer for this task. ignore it.
                Try
                    ' Reached when "org" is already present in the dictionary, which is the normal
                    ' case after the first target has been picked.
                    If agencyList.Count > 1 Then
                        MsgBox("There are more than one customer selected for this tasking!")
                    End If
                Catch ex2 As Exception
                End Try
            End Try

            Try
                ' Overwrites the single "due" entry with this target's desired time. A value that
                ' cannot be stored is ignored.
                dueList("due") = r("desired")
            Catch ex As Exception

            End Try

            ' get the most specific desired DTG. This should be the earliest due time. 
            For Each br In dueList
                ' dueDTG changes only when the new time is earlier than everything seen so far.
                ' For example, with earlyDate a month ahead, a target due tomorrow sets dueDTG,
                ' and a target due in two days after that leaves it unchanged. The text is day,
                ' upper-cased month abbreviation, year, then hour and minute.
                If br.Value < earlyDate Then
                    earlyDate = br.Value
                    dueDTG.Text = UCase(Format(earlyDate, "ddMMMyyyyHHmm"))
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Saves the task and produces the tasking document. It writes or updates the TaskRequests row,
    ''' relinks the grid targets, and builds one PDF sheet per target, an overview sheet and the
    ''' Task Request Form. It merges them, opens the result and then reloads the form.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' A sortie type is the only field checked before saving.
        If sortieType.SelectedIndex = -1 Then
            MsgBox("You must select a Sortie Type")
            Exit Sub
        End If

        Dim rsTemp As DataSet
        Dim r As DataRow = Nothing

        Dim strSQL As String
        Dim strTemp As String
        Dim blnTargetInSection As Boolean

        ' update the Target request database
        'Change all current open targets back to Queued
        Button1.Enabled = False
        ' The whole form stays disabled until the save has finished, and the message box is shown
        ' on top meanwhile.
        Me.Enabled = False

        Dim taskingMessage As New myMessageBox
        taskingMessage.Label1.Text = "Please Wait While the Tasking Order is Prepared..."
        taskingMessage.Top = 100
        taskingMessage.Left = 100
        taskingMessage.TopMost = True
        taskingMessage.Button1.Visible = False
        taskingMessage.Text = "Tasking ORDER PREPARATION"
        taskingMessage.Show()

        ' A task is identified by incident plus the short name typed into newShortName. A matching
        ' row is updated; otherwise a new row is inserted.
        strSQL = "SELECT id FROM TaskRequests Where incident='" & fixTic(MissionNumber.Text) & "' AND shortName='" & fixTic(newShortName.Text) & "'"

        rsTemp = SQLquery(strSQL)
        ' When updating an existing row, every editable column is written again. Empty text is
        ' stored as NULL, so a field cleared on screen is also cleared in the database.
        If Not dataEOF(rsTemp) Then
            ' update existing Task Request
            strTemp = "Taskno='" & fixTic(TaskNo.Text) & "'"
            If RequestNo.Text <> "" Then
                strTemp = strTemp & ", requestNo='" & fixTic(RequestNo.Text) & "'"
            Else
                strTemp = strTemp & ", requestNo=NULL"
            End If

            If reqstDTG.Text <> "" Then
                strTemp = strTemp & ", reqstDTG='" & fixTic(reqstDTG.Text) & "'"
            Else
                strTemp = strTemp & ", reqstDTG=NULL"
            End If

            If dueDTG.Text <> "" Then
                strTemp = strTemp & ", dueDTG='" & fixTic(dueDTG.Text) & "'"
            Else
                strTemp = strTemp & ", dueDTG=NULL"
            End If

            If Agency.Text <> "" Then
                strTemp = strTemp & ", Agency='" & fixTic(Agency.Text) & "'"
            Else
                strTemp = strTemp & ", Agency=NULL"
            End If

            If Contact.Text <> "" Then
                strTemp = strTemp & ", Contact='" & fixTic(Contact.Text) & "'"
            Else
                strTemp = strTemp & ", Contact=NULL"
            End If

            If Phone.Text <> "" Then
                strTemp = strTemp & ", Phone='" & fixTic(Phone.Text) & "'"
            Else
                strTemp = strTemp & ", Phone=NULL"
            End If

            If email.Text <> "" Then
                strTemp = strTemp & ", eMail='" & fixTic(email.Text) & "'"
            Else
                strTemp = strTemp & ", eMail=NULL"
            End If

            If assignedToSortie.Text <> "" Then
                strTemp = strTemp & ", assignedToSortie='" & fixTic(assignedToSortie.Text) & "'"
            Else
                strTemp = strTemp & ", assignedToSortie=NULL"
            End If
            strTemp = strTemp & ", reqType='" & fixTic(sortieType.Text) & "'"

            strSQL = "UPDATE TaskRequests SET " & strTemp & " WHERE incident='" & fixTic(MissionNumber.Text) & "' AND shortName='" & fixTic(newShortName.Text) & "'"
            SQLexecute(strSQL)
        Else
            'add new Task Request
            Dim taskCount As Integer = 1
            ' The new task number is the incident's highest taskno plus one; IFNULL makes an
            ' incident without tasks report 0, which becomes 1. For example, existing tasks
            ' numbered 3 and 7 give 8.
            strSQL = "SELECT IFNULL(MAX(taskno), 0) AS tcnt FROM TaskRequests Where incident='" & fixTic(MissionNumber.Text) & "'"
            rsTemp = SQLquery(strSQL)
            If Not dataEOF(rsTemp) Then
                taskCount = rsTemp.Tables(0).Rows(0).Item(0)
                If taskCount = 0 Then
                    taskCount = 1
                Else
                    taskCount += 1
                End If
            End If

            ' Column names and values are built as two parallel comma lists. Empty fields are left
            ' out entirely, so the database default applies to them.
            Dim columnDef As String = "incident"
            Dim valueDef As String = "'" & fixTic(MissionNumber.Text) & "'"

            columnDef = columnDef & ", shortName"
            valueDef = valueDef & ", '" & fixTic(newShortName.Text) & "'"

            columnDef = columnDef & ", taskno"
            valueDef = valueDef & ", " & taskCount
            If RequestNo.Text <> "" Then
                columnDef = columnDef & ", requestNo"
                valueDef = valueDef & ", '" & fixTic(RequestNo.Text) & "'"
            End If

            If reqstDTG.Text <> "" Then
                columnDef = columnDef & ", reqstDTG"
                valueDef = valueDef & ", '" & fixTic(reqstDTG.Text) & "'"
            End If

            If dueDTG.Text <> "" Then
                columnDef = columnDef & ", dueDTG"
                valueDef = valueDef & ", '" & fixTic(dueDTG.Text) & "'"
            End If

            If Agency.Text <> "" Then
                columnDef = columnDef & ", agency"
                valueDef = valueDef & ", '" & fixTic(Agency.Text) & "'"
            End If

            If Contact.Text <> "" Then
                columnDef = columnDef & ", contact"
                valueDef = valueDef & ", '" & fixTic(Contact.Text) & "'"
            End If

            If sortieType.Text <> "" Then
                columnDef = columnDef & ", reqType"
                valueDef = valueDef & ", '" & fixTic(sortieType.Text) & "'"
            End If

            If Phone.Text <> "" Then
                columnDef = columnDef & ", phone"
                valueDef = valueDef & ", '" & fixTic(Phone.Text) & "'"
            End If

            If assignedToSortie.Text <> "" Then
                columnDef = columnDef & ", assignedToSortie"
                valueDef = valueDef & ", '" & fixTic(assignedToSortie.Text) & "'"
            End If

            columnDef = columnDef & ", preparedBy"
            valueDef = valueDef & ", '" & fixTic(user_name) & "'"

            ' The preparer's position comes from the ICS207 row for this incident and the current
            ' user's ID, and it is added only when such a row exists.
            strSQL = "SELECT position FROM ICS207 WHERE incident='" & fixTic(MissionNumber.Text) & "' AND capid='" & userCAPID & "'"
            rsTemp = SQLquery(strSQL)
            If Not dataEOF(rsTemp) Then
                columnDef = columnDef & ", `position`"
                valueDef = valueDef & ", '" & fixTic(rsTemp.Tables(0).Rows(0).Item(0).ToString) & "'"
            End If


            strSQL = "INSERT INTO TaskRequests (" & columnDef & ") VALUES (" & valueDef & ")"
            SQLexecute(strSQL)

            ' The number of a new task is written back into TaskNo, because the link and status
            ' statements below read it from there.
            TaskNo.Text = taskCount
        End If

        ' All existing target links for the task are removed and then recreated from the grid
        ' rows. Rows removed from the grid therefore lose their link, and targets already in the
        ' list are not duplicated.
        SQLexecute("DELETE FROM TaskRequestNames WHERE incident='" & fixTic(MissionNumber.Text) & "' AND taskno=" & TaskNo.Text)


        blnTargetInSection = True
        For x = 0 To Grid.Rows.Count - 1
            strSQL = "INSERT INTO TaskRequestNames (targetName, taskNo, incident, agency) VALUES ('" & fixTic(Grid(0, x).Value) & "', " & TaskNo.Text & ", '" & fixTic(MissionNumber.Text) & "', '" & fixTic(Agency.Text) & "')"
            SQLexecute(strSQL)


            ' Decides, for each grid row, whether the target is a chart section (a SAR target) or
            ' a point, and therefore which situation object to mark Scheduled with this task
            ' number.
            strSQL = "SELECT Grid, chart, section FROM Targets WHERE targetName='" & fixTic(Grid(0, x).Value) & "' AND type='SAR'"
            rsTemp = SQLquery(strSQL)
            If Not dataEOF(rsTemp) Then
                blnTargetInSection = True
                r = rsTemp.Tables(0).Rows(0)
            Else
                blnTargetInSection = False
            End If

            If blnTargetInSection = False Then
                strSQL = "UPDATE SituationObjects SET objName='" & fixTic(Grid(0, x).Value) & "', v02='Scheduled', taskNo=" & TaskNo.Text & " WHERE incident='" & fixTic(MissionNumber.Text) & "' AND v00='" & fixTic(Grid(0, x).Value) & "'"
                strTemp = " incident='" & fixTic(MissionNumber.Text) & "' AND v00='" & fixTic(Grid(0, x).Value) & "'"
            Else
                strSQL = "UPDATE SituationObjects SET objName='" & fixTic(Grid(0, x).Value) & "', v02='Scheduled', taskno=" & TaskNo.Text & " WHERE incident='" _
                                            & fixTic(MissionNumber.Text) & "' AND v00='" _
                                            & fixTic(r("chart")) & "' AND v01='" _
                                            & fixTic(r("Grid")) & "' AND v11='" _
                                            & fixTic(r("section")) & "'"
                strTemp = " incident='" & fixTic(MissionNumber.Text) & "' AND v00='" _
                                            & fixTic(r("chart")) & "' AND v01='" _
                                            & fixTic(r("Grid")) & "' AND v11='" _
                                            & fixTic(r("section")) & "'"
            End If

            ' After this loop, every grid target's situation object carries v02 Scheduled and the
            ' task number, and buildSituationFiles is then given that task number as its filter.
            SQLexecute(strSQL)
        Next
        'this will update the current targets table.
        buildSituationFiles("taskno=" & TaskNo.Text & " AND")
        ' Now Prepare the frag Form
        Dim pdfFrmFlds As Hashtable = New Hashtable
        Dim pdfStuffer As FillinForm = New FillinForm()
        Dim results As Boolean
        Dim x1 As String
        Dim i As Integer

        ' First complete the Task Request Form
        Dim taskDesc As String = "Complete the following:" & vbCrLf & vbCrLf
        ' Prepare the Target packets.
        ' First prepare the targets (only the Grid targets)
        Dim targetField As Hashtable = New Hashtable
        Dim pdfTargetList As New FillinForm()

        targetField.Clear()
        ' Bounds for the overview picture, which work like areaOfInterest. lat_S grows to the
        ' largest latitude, lat_N shrinks to the smallest, long_W shrinks to the smallest
        ' longitude and long_E grows to the largest.
        Dim lat_S As Double = -200
        Dim lat_N As Double = 200
        Dim long_W As Double = 200
        Dim long_E As Double = -200

        Dim targetPDFs As New List(Of String)
        Dim targetMemStreamA As New IO.MemoryStream
        Dim targetMemStream As New IO.MemoryStream
        ' Every Targets row matching a grid name produces one detail sheet and one line of the
        ' task description.
        For x = 0 To Grid.Rows.Count - 1
            ' get the target information
            strSQL = "SELECT * FROM Targets WHERE incident='" & fixTic(MissionNumber.Text) & "' AND targetName='" & fixTic(Grid(0, x).Value) & "'"
            rsTemp = SQLquery(strSQL)
            If Not dataEOF(rsTemp) Then
                For Each r In rsTemp.Tables(0).Rows
                    targetField.Clear()
                    taskDesc = taskDesc & r("targetname") & " - " & r("objective") & "." & vbCrLf & "     See attached target detail." & vbCrLf & vbCrLf
                    targetField.Add("incidentName", myMissionName & " - " & MissionNumber.Text)
                    targetField.Add("received", Format(CDate(r("received")), "dd MMM yyyy HH:mm"))
                    targetField.Add("shortTitle", r("targetName"))
                    ' Longitudes are kept as positive numbers and labelled W. The text shows both
                    ' decimal degrees and the toDegrees form with 3 as its second argument.
                    Dim location As String = Format(CDbl(r("latitude")), "00.00000") & "N " _
                                        & Format(CDbl(r("longitude")), "000.00000") & "W" & "  /  " _
                                        & toDegrees(CDbl(r("latitude")), 3) & "N " _
                                        & toDegrees(CDbl(r("longitude")), 3) & "W" & vbCrLf
                    targetField.Add("location", location)
                    targetField.Add("expected", Format(CDate(r("desired")), "dd MMM yyyy HH:mm"))
                    Dim customer As String = r("organization").ToString & vbCrLf & r("contact").ToString & vbCrLf & r("email").ToString & vbCrLf & r("phone").ToString
                    targetField.Add("customer", customer)
                    targetField.Add("description", r("objective").ToString)
                    targetField.Add("delivery", r("delivery").ToString)
                    targetField.Add("priority", r("priority").ToString)
                    ' Each target is written twice: first the filled template as "<name>1.pdf",
                    ' then "<name>.pdf", made by AddgoogleToPDF from that file and the target's
                    ' stored image fetched by fid.
                    Dim targetPDFtext As String = BuildTargetPDFfolder("common") & "\" & r("targetName") & "1.pdf"
                    pdfStuffer.Main1(targetField, Application.StartupPath & "\TargetTemplate.pdf", targetPDFtext)
                    Dim targetImage As Image = System.Drawing.Image.FromStream(getImageFromFTP(r("fid")))
                    Dim targetPDF As String = BuildTargetPDFfolder("common") & "\" & r("targetName") & ".pdf"
                    AddgoogleToPDF(targetPDFtext, targetImage, targetPDF)

                    targetPDFs.Add(targetPDF)
                    ' A SAR target is widened to its section box; any other type adds only its
                    ' single point to the bounds.
                    If r("type") = "SAR" Then
                        blnTargetInSection = True
                    Else
                        blnTargetInSection = False
                    End If

                    'prepare the lat lon boundaries for the overview pic.
                    Dim v03 As Double = r("latitude")
                    Dim v05 As Double = r("longitude")
                    Dim upperLeftLat As Double
                    Dim upperLeftLon As Double
                    Dim southEastLat As Double
                    Dim southEastLong As Double
                    Dim southWestLat As Double
                    Dim southWestLong As Double

                    upperLeftLat = v03
                    upperLeftLon = v05

                    If blnTargetInSection = False Then
                        If v03 > lat_S Then lat_S = v03
                        If v03 < lat_N Then lat_N = v03
                        If v05 < long_W Then long_W = v05
                        If v05 > long_E Then long_E = v05
                    Else
                        ' Uses the same section offsets as areaOfInterest, with the target's
                        ' stored latitude and longitude as the starting corner. For example,
                        ' section "D" at 38.0, 77.0 gives a southwest corner of 37.875, 76.875.
                        Select Case r("section")
                            Case "A"
                                southEastLat = upperLeftLat + (1 / 8)
                                southEastLong = upperLeftLon + (1 / 8)
                                southWestLat = upperLeftLat
                                southWestLong = upperLeftLon
                            Case "B"
                                southEastLat = upperLeftLat + (1 / 8)
                                southEastLong = upperLeftLon
                                southWestLat = upperLeftLat
                                southWestLong = upperLeftLon - (1 / 8)
                            Case "C"
                                southEastLat = upperLeftLat
                                southEastLong = upperLeftLon + (1 / 8)
                                southWestLat = upperLeftLat - (1 / 8)
                                southWestLong = upperLeftLon
                            Case "D"
                                southEastLat = upperLeftLat
                                southEastLong = upperLeftLon
                                southWestLat = upperLeftLat - (1 / 8)
                                southWestLong = upperLeftLon - (1 / 8)
                        End Select
                        If southWestLat > lat_S Then lat_S = southWestLat
                        If southEastLat < lat_N Then lat_N = southEastLat
                        If southEastLong < long_W Then long_W = southEastLong
                        If southWestLong > long_E Then long_E = southWestLong
                    End If
                Next
                Try
                    ' r here is the last Targets row of this grid name, so its desired time is
                    ' what gets folded into dueDTG.
                    dueList("due") = r("desired")
                Catch ex As Exception

                End Try

                ' get the most specific desired DTG. This should be the earliest due time. 
                For Each br In dueList
                    If br.Value < earlyDate Then
                        earlyDate = br.Value
                        dueDTG.Text = UCase(Format(earlyDate, "ddMMMyyyyHHmm"))
                    End If
                Next

            End If
        Next

        'prepare the targets overview
        Dim overviewLocation As String = "Area bounded by " & Format(lat_N, "00.000") & "N, " & Format(long_E, "000.000") & "E, " & Format(lat_S, "00.000") & "S, " & Format(long_W, "000.000") & "W"
        ' The overview sheet reuses the target template with the "OVERVIEW" field set, and
        ' describes the area using the bounds collected above.
        targetField.Clear()
        targetField.Add("Target", "OVERVIEW")
        targetField.Add("incidentName", myMissionName & " - " & incident_Number)
        targetField.Add("received", reqstDTG.Text)
        targetField.Add("shortTitle", "Google Earth Overview of Task Targets")
        targetField.Add("location", overviewLocation)
        targetField.Add("expected", dueDTG.Text)
        Dim ovCustomer As String = Contact.Text + vbCrLf + email.Text + vbCrLf + Phone.Text
        targetField.Add("customer", ovCustomer)
        targetField.Add("description", "Google Earth overview to show the general area of the assigned Targets and their relationship with ech other.")
        targetField.Add("delivery", "Refer to the delivery details for each target.")
        ' r is whichever row was read last. The Try keeps the overview going when no row is
        ' available or the row has no priority column.
        Try
            targetField.Add("priority", r("priority").ToString)
        Catch ex As Exception
        End Try
        'create the overview PDF
        Dim targetPDFtext2 As String = BuildTargetPDFfolder("common") & "\Overview1.pdf"
        pdfStuffer.Main1(targetField, Application.StartupPath & "\TargetTemplate.pdf", targetPDFtext2)

        ' Create an Image to represent the overview
        Dim bColorFromGE As Boolean
        ' The positive west longitudes are negated before being passed to SeeAll, so the globe
        ' receives signed coordinates.
        Dim overviewimage As Image = ge.SeeAll(lat_S, lat_N, -long_W, -long_E)
        Dim overviewPDF As String = BuildTargetPDFfolder("common") & "\Overview.pdf"
        AddgoogleToPDF(targetPDFtext2, overviewimage, overviewPDF)

        targetPDFs.Add(overviewPDF)

        ' Second, complete the task request form
        Dim tardue As String = Mid(dueDTG.Text, 1, 9) & vbCrLf & Mid(dueDTG.Text, 10, 4)
        Dim rqstdte As String = Mid(reqstDTG.Text, 1, 9) & vbCrLf & Mid(reqstDTG.Text, 10, 4)
        pdfFrmFlds.Clear()
        pdfFrmFlds.Add("1 INCIDENT NO", incident_Number)
        pdfFrmFlds.Add("2 REQST DTG", rqstdte)
        pdfFrmFlds.Add("3 DUE DTG", tardue)
        pdfFrmFlds.Add("4 Task No", TaskNo.Text)
        pdfFrmFlds.Add("5 Short Name", newShortName.Text)
        pdfFrmFlds.Add("6 Agency", Agency.Text)
        pdfFrmFlds.Add("7 Request No", RequestNo.Text)
        pdfFrmFlds.Add("8 Contact NamePhone", ovCustomer)
        pdfFrmFlds.Add("9 Task Description", taskDesc)
        pdfFrmFlds.Add("10 Deliverables", "See attached target detailsheets for detailed deliverables.")
        pdfFrmFlds.Add("NameRow1", user_name)

        ' The user's ID comes from mbrCAPIDs. It is used to find the user's section in ICS203 and
        ' to look up their phone in mbrPhones.
        i = mbrCAPIDs.Item(UCase(user_name))
        x1 = ""

        strSQL = "SELECT mySection FROM ICS203 WHERE incident='" & fixTic(MissionNumber.Text) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' AND leadercapid=" & i
        rsTemp = SQLquery(strSQL)
        If Not dataEOF(rsTemp) Then
            r = rsTemp.Tables(0).Rows(0)
            x1 = pAlias.Item(r("mysection"))
        End If
        ' When no alias is found, the position falls back to "Planning Staff", and a missing phone
        ' is written as "Not Available".
        If x1 <> "" Then
            pdfFrmFlds.Add("PositionRow1", x1)
        Else
            pdfFrmFlds.Add("PositionRow1", "Planning Staff")
        End If
        x1 = mbrPhones.Item(i)
        If x1 <> "" Then
            pdfFrmFlds.Add("Phone NumberRow1", x1)
        Else
            pdfFrmFlds.Add("Phone NumberRow1", "Not Available")
        End If

        ' The description, deliverables and preparer details placed on the form are also saved to
        ' the TaskRequests row, so later reads match the printed document.
        Dim descriptor As String = "description='" & fixTic(taskDesc) & "', deliverables='See attached target detailsheets for detailed deliverables.', preparedBy='" & fixTic(pdfFrmFlds("NameRow1")) & "', position='" & fixTic(pdfFrmFlds("PositionRow1")) & "', phoneNumber='" & fixTic(pdfFrmFlds("Phone NumberRow1")) & "'"

        SQLexecute("UPDATE TaskRequests SET " & descriptor & " WHERE incident='" & fixTic(MissionNumber.Text) & "' AND shortName='" & fixTic(newShortName.Text) & "'")

        Dim strTRName As String = BuildTargetPDFfolder("common") & "\Task Request Form.pdf"
        pdfStuffer.Main1(pdfFrmFlds, Application.StartupPath & "\Task Request Form.pdf", strTRName)
        targetPDFs.Add(strTRName)
        Dim blnSame As Boolean = False
        ' A newly created short name is added to the shortName list and selected, unless the list
        ' already contains it.
        For i1 As Integer = 0 To shortName.Items.Count - 1
            If shortName.Items(i1) = newShortName.Text Then
                blnSame = True
                Exit For
            End If
        Next i1
        If Not blnSame Then
            shortName.Items.Add(newShortName.Text)
            shortName.Text = newShortName.Text
        End If

        Dim individualsPDf As New List(Of String)
        ' targetPDFs holds the detail sheets, then the overview, then the form. This step reorders
        ' them to form, overview, then sheets. For example, three targets give [t1,t2,t3,ov,trf],
        ' which becomes [trf,ov,t1,t2,t3].
        Dim tempstr As String = targetPDFs(targetPDFs.Count - 1)
        individualsPDf.Add(tempstr) ' the tasking Request Form (TRF))
        tempstr = targetPDFs(targetPDFs.Count - 2)
        individualsPDf.Add(tempstr) ' the overview picture
        individualsPDf.AddRange(targetPDFs.GetRange(0, targetPDFs.Count - 2)) ' the target detail sheets

        Dim hh(individualsPDf.Count - 1) As String
        For dd = 0 To individualsPDf.Count - 1
            hh(dd) = individualsPDf(dd)
        Next

        ' The merged file is named "Tasking _" plus the selected short name and is written to the
        ' common target folder.
        BuildMultiPagePDF(hh, BuildTargetPDFfolder("common") & "\Tasking _" & shortName.Text & ".pdf")

        ' The merged file is copied into the user's document folder, opened from there, and then
        ' deleted from the common folder. If any of these steps throws, the user is told that the
        ' document is already open.
        Try
            System.IO.File.Copy(BuildTargetPDFfolder("common") & "\Tasking _" & shortName.Text & ".pdf", myDocumentFolder & "\Tasking _" & shortName.Text & ".pdf", True)
            System.Diagnostics.Process.Start(myDocumentFolder & "\Tasking _" & shortName.Text & ".pdf")
            System.IO.File.Delete(BuildTargetPDFfolder("common") & "\Tasking _" & shortName.Text & ".pdf")
        Catch ex As Exception
            MsgBox("The Tasking Order document is alreadybeing viewed. Close the document and save the task again. ")
        End Try

        ' Deletes only the detail sheets; the overview and form files, the last two entries in the
        ' list, are left in place. Files that cannot be deleted are ignored.
        For jj As Integer = 0 To targetPDFs.Count - 3
            Try
                System.IO.File.Delete(targetPDFs(jj))
            Catch ex As Exception
            End Try

        Next

        clearForm()
        newShortName.Text = ""
        newShortName.Visible = False
        Button1.Enabled = False
        targetMemStreamA.Dispose()
        targetMemStream.Dispose()


        taskingBusy = False
        ' Reloading rebuilds the incident, customer, task and target lists, so the saved task and
        ' its now-Scheduled targets show their new state.
        TaskBuilder_Load(Nothing, Nothing)
        Application.DoEvents()
        Me.Enabled = True
        taskingMessage.Dispose()

    End Sub
    ''' <summary>
    ''' Returns the globe view of the given box as JPEG bytes. As in the overview, the east and west
    ''' values are negated before SeeAll receives them.
    ''' </summary>
    Public Function PrepareTaskPhoto(ByVal n As Double, ByVal s As Double, ByVal e As Double, ByVal w As Double) As Byte()
        Dim targetImageStream As IO.MemoryStream
        Dim targetImage As Image = ge.SeeAll(s, n, -w, -e)
        targetImageStream = New IO.MemoryStream
        targetImage.Save(targetImageStream, Imaging.ImageFormat.Jpeg)
        Return targetImageStream.ToArray

    End Function

    ''' <summary>
    ''' One-shot timer: each tick only switches the timer off.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
    End Sub
    ''' <summary>
    ''' Any mouse-up on a grid cell sends that row's target back. The target returns to targetList,
    ''' its situation object is set back to Queued, the row is removed, and the situation files are
    ''' rebuilt.
    ''' </summary>
    Private Sub Grid_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Grid.CellMouseUp
        ' Removal method #1 Allow the users to remove tasks component
        Dim strSQL As String
        targetList.Items.Add(Grid(0, e.RowIndex).Value)
        Dim v00 As String = Grid(0, e.RowIndex).Value
        taskingBusy = True
        Dim TargetInSection As Boolean = False
        Dim rsTemp As DataSet
        Dim r As DataRow
        ' Chart-section targets are matched through their chart, grid and section; other targets
        ' are matched on v00 by name, as in TargetList_ItemCheck.
        strSQL = "SELECT Grid, chart, section FROM Targets WHERE targetName='" & fixTic(Grid(0, e.RowIndex).Value) & "' AND type='SAR'"
        rsTemp = SQLquery(strSQL)
        If Not dataEOF(rsTemp) Then
            TargetInSection = True
            r = rsTemp.Tables(0).Rows(0)
        End If

        If Not TargetInSection Then
            strSQL = "SELECT id FROM SituationObjects WHERE incident='" & fixTic(MissionNumber.Text) & "' AND v00='" & fixTic(Grid(0, e.RowIndex).Value) & "'"
            rsTemp = SQLquery(strSQL)
            r = rsTemp.Tables(0).Rows(0)
            strSQL = "UPDATE SituationObjects SET v02='Queued' WHERE id=" & r("id")
        Else
            strSQL = "SELECT id FROM SituationObjects WHERE incident='" _
                                       & fixTic(MissionNumber.Text) & "' AND v00='" _
                                        & fixTic(r("chart")) & "' AND v01='" _
                                        & fixTic(r("Grid")) & "' AND v11='" _
                                        & fixTic(r("section")) & "'"


            rsTemp = SQLquery(strSQL)
            r = rsTemp.Tables(0).Rows(0)
            strSQL = "UPDATE SituationObjects SET v02='Queued' WHERE id=" & r("id")
        End If

        SQLexecute(strSQL)

        Application.DoEvents()
        Thread.Sleep(100)

        ' Now remove the current row
        Grid.Rows.RemoveAt(e.RowIndex)
        ' Clears any selection left in the grid after the row was removed.
        If Grid.Rows.Count > 0 Then
            Dim atr As Integer
            For atr = 0 To Grid.Rows.Count - 1
                Grid.Rows(atr).Selected = False
            Next atr
        End If

        'Update the situation file detailsheets to include the target returned to the situation database
        'rehit the situationObjects database to repopulate the Task targets selection box
        If priority.Text = "All" Then
            ' When a single priority is selected, the filter also keeps Purple objects, so targets
            ' picked into other rows stay in the rebuilt files.
            buildSituationFiles("(objType='Photo' OR objtype='Grid') And incident='" & fixTic(MissionNumber.Text) & "' And Agency='" & fixTic(Agency.Text) & "'")
        Else
            buildSituationFiles("(objType='Photo' OR objtype='Grid') And incident='" & fixTic(MissionNumber.Text) & "' And Agency='" & fixTic(Agency.Text) & "' AND (priority='" & priority.Text & "' OR v02='purple') AND ")
        End If

        Application.DoEvents()
        Thread.Sleep(100)

    End Sub
    ''' <summary>
    ''' Either prepares a blank new task or loads an existing one. Loading fills the header fields,
    ''' rebuilds Grid from TaskRequestNames, writes a KML file for each target and recomputes the
    ''' earliest due time.
    ''' </summary>
    Private Sub shortName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shortName.SelectedIndexChanged
        Dim rsTemp As DataSet
        Dim r As DataRow = Nothing

        Dim strSQL As String


        ' first disply an existing task or create new task entries
        If shortName.Text = "" Then Exit Sub
        ' The grid is emptied and the delete entry hidden before either branch runs. The delete
        ' entry is shown again only for a loaded task that has not been assigned to a sortie.
        Grid.Rows.Clear()
        DeleteSelectedTaskingToolStripMenuItem.Visible = False
        ' For "New ...", newShortName is placed over the combo so a name can be typed. The request
        ' time defaults to now, and priority is set to "All".
        If shortName.Text = "New ..." Then
            clearForm()
            newShortName.Text = ""
            newShortName.Visible = True
            newShortName.BringToFront()
            reqstDTG.Enabled = True
            dueDTG.Enabled = True
            Agency.Enabled = True
            sortieType.Enabled = True
            Contact.Enabled = True
            Phone.Enabled = True
            Grid.Enabled = True
            TaskNo.Enabled = True
            reqstDTG.Text = Format(Now, "ddMMMyyyyHHmm")
            priority.Text = "All"
        Else

            newShortName.Text = shortName.Text
            ' False keeps the current shortName selection while the rest of the form is reset.
            clearForm(False)

            reqstDTG.Enabled = True
            dueDTG.Enabled = True
            Agency.Enabled = True
            Contact.Enabled = True
            Phone.Enabled = True
            Grid.Enabled = True
            TaskNo.Enabled = True
            sortieType.Enabled = True
            Button1.Enabled = True
            ' The archive group is the text after "] - ". For "[Archive] - ABC", InStr returns 9,
            ' and Mid starting at 13 yields "ABC". Archived requests are found by pGroup with a
            ' NULL incident.
            If InStr(MissionNumber.Text, "[Archive]") > 0 Then
                Dim firsthalf As Integer = InStr(MissionNumber.Text, "] - ")
                Dim newIncident As String = Mid(MissionNumber.Text, firsthalf + 4, Len(MissionNumber.Text) - firsthalf)
                strSQL = "SELECT * FROM TaskRequests WHERE incident IS NULL AND pGroup='" & fixTic(newIncident) & "' AND shortname='" & fixTic(shortName.Text) & "'"
            Else
                strSQL = "SELECT * FROM TaskRequests WHERE incident='" & fixTic(MissionNumber.Text) & "' AND shortname='" & fixTic(shortName.Text) & "'"
            End If
            rsTemp = SQLquery(strSQL)
            ' If no row matches, the else branch at the end only stamps the request time.
            If Not dataEOF(rsTemp) Then
                PrintToolStripMenuItem.Visible = True
                r = rsTemp.Tables(0).Rows(0)

                TaskNo.Text = r("taskNo").ToString
                RequestNo.Text = r("requestNo").ToString
                reqstDTG.Text = r("reqstDTG").ToString
                dueDTG.Text = r("dueDTG").ToString
                Agency.Text = r("agency").ToString
                Contact.Text = r("contact").ToString
                Phone.Text = r("phone").ToString
                assignedToSortie.Text = r("assignedToSortie").ToString
                email.Text = r("email").ToString
                sortieType.Text = r("reqType").ToString
                Dim v00 As String = ""

                ' Get the list of targets.
                'if archive select pgroup = pgroup (requested pgroup) + incident = NULL
                If InStr(MissionNumber.Text, "[Archive]") > 0 Then
                    Dim firsthalf As Integer = InStr(MissionNumber.Text, "] - ")
                    Dim newIncident As String = Mid(MissionNumber.Text, firsthalf + 4, Len(MissionNumber.Text) - firsthalf)
                    strSQL = "SELECT * FROM TaskRequestNames WHERE pgroup='" & fixTic(newIncident) & "' AND taskNo=" & TaskNo.Text
                Else
                    strSQL = "SELECT * FROM TaskRequestNames WHERE incident='" & fixTic(MissionNumber.Text) & "' AND taskNo=" & TaskNo.Text
                End If
                rsTemp = SQLquery(strSQL)
                If Not dataEOF(rsTemp) Then
                    ' For each linked target, a grid row is added and a KML file for the globe is
                    ' written from a template. Chart sections get a box and other targets a photo
                    ' point.
                    For Each r In rsTemp.Tables(0).Rows
                        Grid.Rows.Add()
                        Grid(0, Grid.Rows.Count - 1).Value = r("targetName")
                        v00 = r("targetName")


                        Dim TargetInSection As Boolean = False
                        strSQL = "SELECT Grid, chart, section FROM Targets WHERE targetName='" & fixTic(v00) & "' AND type='SAR'"
                        Dim rt3 As DataSet = SQLquery(strSQL)
                        If Not dataEOF(rt3) Then
                            TargetInSection = True
                            r = rt3.Tables(0).Rows(0)
                        End If

                        ' A target without a SAR record is drawn as a photo point from the
                        ' matching situation object.
                        If Not TargetInSection Then
                            strSQL = "SELECT * FROM SituationObjects WHERE incident='" & fixTic(MissionNumber.Text) & "' AND v00='" & fixTic(r("targetName")) & "'"
                            rsTemp = SQLquery(strSQL)
                            r = rsTemp.Tables(0).Rows(0)

                            Dim objV00 As String = r("V00")
                            Dim V01 As String = ""
                            Dim V02 As String = r("V01")      'taskStatus
                            ' Decimal degrees are the first column plus the second divided by 60,
                            ' rounded to 4 places with digit grouping. For example, 38 and 15 give
                            ' 38.2500.
                            Dim latitude As String = FormatNumber(((r("V04") / 60) + r("V03")), 4, True,)            'latitude
                            Dim longitude As String = FormatNumber(((r("V06") / 60) + r("V05")), 4, True,)           ' longitude
                            ' Create the KML file
                            Dim a3 As String = "ff800080"
                            ' If the template cannot be read, the whole handler returns at once,
                            ' so no further targets or fields are processed.
                            Try
                                Using reader As New System.IO.StreamReader(Application.StartupPath & "\Photo-Template.kml")
                                    KMLworkspace = reader.ReadToEnd()
                                End Using
                            Catch ex As Exception
                                Exit Sub
                            End Try
                            ' Each Replace swaps a fixed placeholder word in the template for this
                            ' target's value.
                            KMLworkspace = KMLworkspace.Replace("PhotoID", objV00)
                            KMLworkspace = KMLworkspace.Replace("PhotoStatus", a3)
                            KMLworkspace = KMLworkspace.Replace("PhotoScale", "1.0")
                            KMLworkspace = KMLworkspace.Replace("Longitude", longitude)
                            KMLworkspace = KMLworkspace.Replace("Latitude", latitude)
                            KMLworkspace = KMLworkspace.Replace("Objective", "Customer: " & r("agency") & vbCrLf & vbCrLf & r("tasking"))
                            KMLworkspace = KMLworkspace.Replace("kmlIcon", "camera.png")
                            ' The file is named "Photo - " plus v00 and overwrites any earlier
                            ' file of the same name.
                            Dim sw As New System.IO.StreamWriter(BuildTargetPDFfolder("common") & "\GoogleEarth\" & "Photo - " & objV00 & ".kml", False)
                            sw.Write(KMLworkspace)
                            sw.Close()
                            ' load the due date time into the Tasking form.
                            strSQL = "SELECT desired FROM Targets WHERE incident='" & fixTic(MissionNumber.Text) & "' AND targetName='" & fixTic(r("v00")) & "'"
                            Dim desiredRow As DataRow = SQLquery(strSQL).Tables(0).Rows(0)
                            Try
                                dueList("due") = desiredRow("desired")
                            Catch ex As Exception
                            End Try

                        Else
                            'the target is in a section of a chart 
                            ' create the KML file
                            Dim pChart As String = r("chart")
                            ' Chart, grid and section come from the SAR row of Targets and select
                            ' the situation object that describes the box.
                            Dim pGrid As String = r("Grid")
                            Dim pSection As String = r("section")

                            strSQL = "SELECT * FROM SituationObjects WHERE incident='" & fixTic(MissionNumber.Text) & "' AND  v00='" & fixTic(pChart) & "' AND v01='" & fixTic(pGrid) & "' AND v11='" & fixTic(pSection) & "'"
                            rsTemp = SQLquery(strSQL)
                            r = rsTemp.Tables(0).Rows(0)
                            Dim objV00 As String = r("V00")
                            Dim V01 As String = r("V01")
                            Dim latitude As String = FormatNumber(((r("V04") / 60) + r("V03")), 4, True,)            'latitude
                            Dim longitude As String = FormatNumber(((r("V06") / 60) + r("V05")), 4, True,)           ' longitude
                            latitude = FormatNumber(((r("V04") / 60) + r("V03")), 4, True,)            'latitude
                            longitude = FormatNumber(((r("V06") / 60) + r("V05")), 4, True,)           ' longitude
                            Dim CR As SystemCommon1.Lat_Long
                            CR.latitude = latitude
                            CR.longitude = longitude
                            ' The slots hold latitude, longitude pairs in the order NW, SW, NE,
                            ' SE. Each section letter picks which corners sit 0.125 away from the
                            ' stored point. For example, section "B" at 38.0, 77.0 gives NW
                            ' 38.125, 77.0 and SE 38.0, 76.875.
                            Dim myBoxCoordinates(8) As String   ' the lat/lon of the box specified
                            Select Case r("v11")
                                Case "A"
                                    myBoxCoordinates(0) = CR.latitude + 0.125        'N.W. 
                                    myBoxCoordinates(1) = CR.longitude + 0.125       'N.W.
                                    myBoxCoordinates(2) = CR.latitude              'S.W.
                                    myBoxCoordinates(3) = CR.longitude + 0.125       'S.W.
                                    myBoxCoordinates(4) = CR.latitude + 0.125       'N.E.
                                    myBoxCoordinates(5) = CR.longitude             'N.E.
                                    myBoxCoordinates(6) = CR.latitude              'S.E.
                                    myBoxCoordinates(7) = CR.longitude             'S.E.
                                Case "B"
                                    myBoxCoordinates(0) = CR.latitude + 0.125        'N.W. 
                                    myBoxCoordinates(1) = CR.longitude             'N.W.
                                    myBoxCoordinates(2) = CR.latitude              'S.W.
                                    myBoxCoordinates(3) = CR.longitude             'S.W.
                                    myBoxCoordinates(4) = CR.latitude + 0.125       'N.E.
                                    myBoxCoordinates(5) = CR.longitude - 0.125     'N.E.
                                    myBoxCoordinates(6) = CR.latitude              'S.E.
                                    myBoxCoordinates(7) = CR.longitude - 0.125     'S.E.
                                Case "C"
                                    myBoxCoordinates(0) = CR.latitude              'N.W. 
                                    myBoxCoordinates(1) = CR.longitude + 0.125       'N.W.
                                    myBoxCoordinates(2) = CR.latitude - 0.125       'S.W.
                                    myBoxCoordinates(3) = CR.longitude + 0.125       'S.W.
                                    myBoxCoordinates(4) = CR.latitude              'N.E.
                                    myBoxCoordinates(5) = CR.longitude             'N.E.
                                    myBoxCoordinates(6) = CR.latitude - 0.125      'S.E.
                                    myBoxCoordinates(7) = CR.longitude             'S.E.
                                Case "D"
                                    myBoxCoordinates(0) = CR.latitude             'N.W. 
                                    myBoxCoordinates(1) = CR.longitude            'N.W.
                                    myBoxCoordinates(2) = CR.latitude - 0.125     'S.W.
                                    myBoxCoordinates(3) = CR.longitude            'S.W.
                                    myBoxCoordinates(4) = CR.latitude            'N.E.
                                    myBoxCoordinates(5) = CR.longitude - 0.125   'N.E.
                                    myBoxCoordinates(6) = CR.latitude - 0.125    'S.E.
                                    myBoxCoordinates(7) = CR.longitude - 0.125   'S.E.
                            End Select
                            Try
                                Using reader As New System.IO.StreamReader(Application.StartupPath & "\Box-Template.kml")
                                    KMLworkspace = reader.ReadToEnd()
                                End Using
                            Catch ex As Exception
                                Exit Sub
                            End Try
                            KMLworkspace = KMLworkspace.Replace("RouteName", r("v00") & "-" & r("v01") & " (" & r("v11") & ")")
                            KMLworkspace = KMLworkspace.Replace("RouteDescription", r("tasking").ToString)
                            KMLworkspace = KMLworkspace.Replace("RouteStatus", "ff800080")

                            ' KML coordinates are written longitude first, then latitude. The
                            ' corners are emitted in the order NW, SW, SE, NE.
                            KMLworkspace = KMLworkspace.Replace("Point1", myBoxCoordinates(1) & "," & myBoxCoordinates(0))       'N.W
                            KMLworkspace = KMLworkspace.Replace("Point2", myBoxCoordinates(3) & "," & myBoxCoordinates(2))       'S.W
                            KMLworkspace = KMLworkspace.Replace("Point3", myBoxCoordinates(7) & "," & myBoxCoordinates(6))       'S.E
                            KMLworkspace = KMLworkspace.Replace("Point4", myBoxCoordinates(5) & "," & myBoxCoordinates(4))       'N.E
                            KMLworkspace = KMLworkspace.Replace("RouteVal01", r("v00"))                                          'Quad Sheet
                            KMLworkspace = KMLworkspace.Replace("RouteVal02", r("v01"))
                            KMLworkspace = KMLworkspace.Replace("RouteVal03", r("v11"))
                            KMLworkspace = KMLworkspace.Replace("RouteVal04", "")
                            KMLworkspace = KMLworkspace.Replace("RouteVal05", "")

                            Application.DoEvents()
                            ' The file is named after the last grid row, which is the row just
                            ' added for this target.
                            Dim sw As New System.IO.StreamWriter(BuildTargetPDFfolder("common") & _
                                                                 "\GoogleEarth\" & "Grid - " & _
                                                                 Grid(0, Grid.Rows.Count - 1).Value & ".kml", False)
                            sw.Write(KMLworkspace)
                            sw.Close()

                            ' load the due date time into the Tasking form.
                            strSQL = "Select desired FROM Targets WHERE incident='" & fixTic(MissionNumber.Text) & "' AND targetName='" & fixTic(shortName.Text) & "'"
                            Dim desiredSet As DataSet = SQLquery(strSQL)
                            Try
                                Dim desiredRow As DataRow = desiredSet.Tables(0).Rows(0)
                                dueList("due") = desiredRow("desired")
                            Catch ex As Exception
                            End Try


                        End If
                        Application.DoEvents()
                        Thread.Sleep(100)
                        Try
                            ' A target already linked to this task is taken out of the available
                            ' targets list so that it cannot be picked twice.
                            targetList.Items.Remove(r("targetName"))
                        Catch ex As Exception
                        End Try


                        ' get the most specific desired DTG. This should be the earliest due time. 
                        For Each br In dueList
                            ' Same earliest-time merge as in TargetList_ItemCheck, so dueDTG ends
                            ' up showing the earliest desired time among the loaded targets.
                            If br.Value < earlyDate Then
                                earlyDate = br.Value
                                dueDTG.Text = UCase(Format(earlyDate, "ddMMMyyyyHHmm"))
                            End If
                        Next
                    Next
                End If
                If assignedToSortie.Text = "" Then DeleteSelectedTaskingToolStripMenuItem.Visible = True
            Else
                reqstDTG.Text = UCase(Format(Now, "ddMMMyyyyHHmm"))
            End If
        End If
        ' The panel, the target list and the grid are enabled for every non-empty selection,
        ' whichever branch ran.
        Panel1.Enabled = True
        targetList.Visible = True
        Grid.Enabled = True

    End Sub
    ''' <summary>
    ''' Either creates a customer through a dialog or loads the chosen customer's contact details,
    ''' then refreshes the targets, the task names and the situation files for that agency and
    ''' priority.
    ''' </summary>
    Private Sub Agency_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Agency.SelectedIndexChanged
        ' The flag is consumed here, so it suppresses exactly one selection change.
        If TargetselectorLock = True Then
            TargetselectorLock = False
            Exit Sub
        End If
        Dim rsTemp As DataSet = Nothing
        Dim r As DataRow = Nothing

        If Agency.Text = "New ..." Then
            Dim newSelect As New newTarget
            newSelect.Label1.Text = "Enter a descriptive short name for this customer. It should be discreptive enough to allow a specific customer detail to be unique to the name."
            newSelect.Text = "New Customer Name"
            newSelect.Panel1.Visible = True
            newSelect.Height = 392
            If newSelect.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Setting the lock first means the Agency.Text change below does not re-enter this
                ' handler.
                TargetselectorLock = True
                Agency.Items.Add(newSelect.NewName.Text)
                Agency.Text = newSelect.NewName.Text
                ' The new customer row always gets the incident and title. Organization, contact,
                ' email and phone are added only when they are non-empty.
                Dim fieldFlds As String = "Incident"
                Dim fieldVals As String = "'" & fixTic(MissionNumber.Text) & "'"
                fieldFlds = fieldFlds & ", title"
                fieldVals = fieldVals & ", '" & fixTic(newSelect.NewName.Text) & "'"
                If newSelect.NewName.Text <> "" Then
                    fieldFlds = fieldFlds & ", org"
                    fieldVals = fieldVals & ", '" & fixTic(newSelect.NewName.Text) & "'"
                End If
                If newSelect.contact.Text <> "" Then
                    fieldFlds = fieldFlds & ", contact"
                    fieldVals = fieldVals & ", '" & fixTic(newSelect.contact.Text) & "'"
                End If
                If newSelect.email.Text <> "" Then
                    fieldFlds = fieldFlds & ", email"
                    fieldVals = fieldVals & ", '" & fixTic(newSelect.email.Text) & "'"
                End If
                If newSelect.phone.Text <> "" Then
                    fieldFlds = fieldFlds & ", phone"
                    fieldVals = fieldVals & ", '" & fixTic(newSelect.phone.Text) & "'"
                End If
                SQLexecute("INSERT INTO Customers (" & fieldFlds & ") VALUES (" & fieldVals & ")")
            Else
                ' Cancelling the dialog clears the selection so that "New ..." does not stay
                ' selected.
                Agency.SelectedIndex = -1
            End If

            clearForm()
            newSelect.Dispose()
            Exit Sub
        Else
            ' Contact, email and phone are taken from the Customers row when one exists; otherwise
            ' the fields keep their current text.
            rsTemp = SQLquery("SELECT * FROM Customers WHERE incident='" & fixTic(MissionNumber.Text) & "' AND title='" & fixTic(Agency.Text) & "'")
            If Not dataEOF(rsTemp) Then
                r = rsTemp.Tables(0).Rows(0)
                Contact.Text = r("contact").ToString
                email.Text = r("email").ToString
                Phone.Text = r("phone").ToString
            End If
            fillTargets(Agency.Text)
            fillTasks()
            If priority.Text = "" Then
                priorityLock = True
                priority.Text = "All"
                priorityLock = False
            End If
            ' The same situation-file filter is used as in Grid_CellMouseUp: with a single
            ' priority, Purple objects are kept as well.
            If priority.Text = "All" Then
                buildSituationFiles("(objType='Photo' OR objtype='Grid') And Agency='" & fixTic(Agency.Text) & "' AND incident='" & fixTic(MissionNumber.Text) & "'")
            Else
                buildSituationFiles("(objType='Photo' OR objtype='Grid') And Agency='" & fixTic(Agency.Text) & "' AND (priority='" & priority.Text & "' OR v02='purple') AND  incident='" & fixTic(MissionNumber.Text) & "'")
            End If

            Application.DoEvents()
            Thread.Sleep(100)

        End If
    End Sub
    ''' <summary>
    ''' Builds a printable request from the grid without saving anything. The form page comes first,
    ''' followed by the stored "Target_&lt;name&gt;.pdf" sheets from the incident's mission common
    ''' folder.
    ''' </summary>
    Private Sub PrintTaskRequestToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles PrintTaskRequestToolStripMenuItem.Click
        Dim rsTemp As DataSet
        Dim r As DataRow

        ' count2 starts at 1 because slot 0 of afileNames is kept for the form page added later.
        Dim count2 As Integer = 1
        Dim afileNames() As String

        Dim pdfFrmFlds As Hashtable = New Hashtable
        Dim pdfStuffer As FillinForm = New FillinForm()

        ' First complete the Task Request Form
        Dim taskDesc As String = "Complete the following tasks:" & vbCrLf & vbCrLf
        For x = 0 To Grid.Rows.Count - 1
            rsTemp = SQLquery("SELECT targetName, organization, contact, phone,desired, delivery, objective FROM Targets WHERE incident='" & fixTic(MissionNumber.Text) & "' AND targetName='" & fixTic(Grid(0, x).Value) & "'")

            If Not dataEOF(rsTemp) Then
                For Each r In rsTemp.Tables(0).Rows
                    taskDesc = taskDesc & r("targetname") & " - " & r("objective") & "." & vbCrLf & "     See attached target detail." & vbCrLf & vbCrLf
                    ' The array is grown on each row, keeping earlier entries, and the sheet path
                    ' is stored at count2 before count2 is advanced.
                    ReDim Preserve afileNames(1 + count2)
                    afileNames(count2) = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\ICS Toolbox\cap\" & MissionNumber.Text & "\mission common\Target_" & r("targetName") & ".pdf"
                    count2 = count2 + 1
                Next

                Try
                    r = rsTemp.Tables(0).Rows(0)
                    dueList("due") = r("desired")
                Catch ex As Exception
                End Try

                ' get the earliest desired DTG. This should be the earliest due time. 
                For Each br In dueList
                    If br.Value < earlyDate Then
                        earlyDate = br.Value
                        dueDTG.Text = UCase(Format(earlyDate, "ddMMMyyyyHHmm"))
                    End If
                Next

            End If
        Next

        Dim rqstdte As String = reqstDTG.Text
        If rqstdte <> "" Then
            rqstdte = Mid(rqstdte, 1, 9) & vbCrLf & Mid(rqstdte, 10, 4)
        End If
        Dim tardue As String = dueDTG.Text
        If tardue <> "" Then
            tardue = Mid(tardue, 1, 9) & vbCrLf & Mid(tardue, 10, 4)
        End If
        pdfFrmFlds.Clear()
        pdfFrmFlds.Add("1 INCIDENT NO", incident_Number)
        pdfFrmFlds.Add("2 REQST DTG", rqstdte)
        pdfFrmFlds.Add("3 DUE DTG", tardue)
        pdfFrmFlds.Add("4 Task No", TaskNo.Text)
        pdfFrmFlds.Add("5 Short Name", shortName.Text)
        pdfFrmFlds.Add("6 Agency", Agency.Text)
        pdfFrmFlds.Add("7 Request No", RequestNo.Text)
        pdfFrmFlds.Add("8 Contact NamePhone", Contact.Text + vbCrLf + Phone.Text)
        pdfFrmFlds.Add("9 Task Description", taskDesc)
        pdfFrmFlds.Add("10 Deliverables", "See attached target detailsheets for detailed deliverables.")
        pdfFrmFlds.Add("NameRow1", user_name)


        Try
            ' Creates the mission common folder when it is missing. Failures are ignored, and the
            ' form is written there regardless.
            If Not System.IO.Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\ICS Toolbox\cap\" & MissionNumber.Text & "\Mission Common") Then
                System.IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\ICS Toolbox\cap\" & MissionNumber.Text & "\Mission Common")
            End If

        Catch ex As Exception
        End Try
        ' The form file name joins the task number and count2 directly. For example, task 4 with
        ' two sheets gives count2 = 3 and "Task43.pdf".
        pdfStuffer.Main1(pdfFrmFlds, Application.StartupPath & "\Task Request Form.pdf", Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\ICS Toolbox\cap\" & MissionNumber.Text & "\Mission Common\Task" & TaskNo.Text & CStr(count2) & ".pdf")



        ' After the final resize, slot 0 holds the form page and slots 1 to count2-1 hold the
        ' sheets. For example, two sheets give indices 0 to 4 with slots 3 and 4 empty.
        ReDim Preserve afileNames(1 + count2)
        afileNames(0) = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\ICS Toolbox\cap\" & MissionNumber.Text & "\Mission Common\Task" & TaskNo.Text & CStr(count2) & ".pdf"
        BuildMultiPagePDF(afileNames, Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\ICS Toolbox\cap\" & MissionNumber.Text & "\Mission Common\Task" & TaskNo.Text & "_" & shortName.Text & ".pdf")

        System.Diagnostics.Process.Start(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\ICS Toolbox\cap\" & MissionNumber.Text & "\Mission Common\Task" & TaskNo.Text & "_" & shortName.Text & ".pdf")

    End Sub

    ''' <summary>
    ''' Turns sync back on; TaskBuilder_Load switched it off while the form is open.
    ''' </summary>
    Private Sub TaskBuilder_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        EnableSync = True
    End Sub

    ''' <summary>
    ''' Saving becomes possible once a short name has been typed.
    ''' </summary>
    Private Sub newShortName_LostFocus(sender As Object, e As System.EventArgs) Handles newShortName.LostFocus
        If newShortName.Text <> "" Then Button1.Enabled = True
    End Sub

    Private Sub SyncToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles SyncToolStripMenuItem.Click
        syncTootlBox()
    End Sub

    ''' <summary>
    ''' Only when a target has been moved since the last save are all Purple objects of this wing
    ''' and incident put back to Queued, so unsaved picks do not stay locked.
    ''' </summary>
    Private Sub TaskBuilder_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' reset any targets still marked puurple due to a mission flow problem .
        'release the name from the work lock table
        If taskingBusy Then
            Dim rsTemp As DataSet
            Dim r As DataRow

            rsTemp = SQLquery("SELECT id, v00 FROM SituationObjects WHERE wing='" & WingID & "' AND incident='" & fixTic(MissionNumber.Text) & "' AND V02='Purple'")
            If Not dataEOF(rsTemp) Then
                For Each r In rsTemp.Tables(0).Rows
                    SQLexecute("UPDATE SituationObjects SET v02='Queued' WHERE id=" & r("id"))
                Next
            End If

        End If
    End Sub

    Private Sub TaskingstatusSummaryToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles TaskingstatusSummaryToolStripMenuItem.Click
        Dim tempreport As New Taskingsummary
        tempreport.ShowDialog()
        tempreport.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the date picker, prefilled from dueDTG when that text parses as a date. Otherwise it
    ''' shows today's UTC date at 00:00. OK stores the choice in the same upper-cased compact
    ''' format.
    ''' </summary>
    Private Sub dueDTG_Click(sender As Object, e As System.EventArgs) Handles dueDTG.Click
        Dim dt As New GetDate
        dt.TopMost = True
        If IsDate(dueDTG.Text) Then
            dt.SelDate.SetDate(Format(CDate(dueDTG.Text), "MM/dd/yyyy"))
            dt.SelTime.Text = Format(CDate(dueDTG.Text), "HH:mm")
        Else
            dt.SelDate.SetDate(Format(Now.ToUniversalTime, "MM/dd/yyyy"))
            dt.SelTime.Text = "00:00"
        End If
        If dt.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The picked date and the typed time are joined into text and parsed with CDate before
            ' being reformatted.
            Dim gg As String = Format(dt.SelDate.SelectionStart, "MM/dd/yyyy") & " " & dt.SelTime.Text
            dueDTG.Text = UCase(Format(CDate(gg), "ddMMMyyyyHHmm"))
        End If
        dt.Dispose()
    End Sub

    Private Sub MinimizeToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles MinimizeToolStripMenuItem.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Changing priority reruns the agency refresh, unless the change came from code under
    ''' priorityLock.
    ''' </summary>
    Private Sub priority_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles priority.SelectedIndexChanged
        If priorityLock = True Then Exit Sub
        Agency_SelectedIndexChanged(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Copies the path of the merged tasking PDF to the clipboard, then regenerates and opens the
    ''' document by running the full save in Button1_Click.
    ''' </summary>
    Private Sub PrintToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        Dim pdfPrinter As String = "Tasking _" & shortName.Text & ".pdf"
        Dim myPath As String = BuildTargetPDFfolder("common")

        Clipboard.Clear()
        Clipboard.SetText(myPath & "\" & pdfPrinter)

        Cursor.Current = Cursors.WaitCursor
        Button1_Click(Nothing, Nothing)
        Application.DoEvents()
        targetList.Items.Clear()
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Confirming deletes the task row and its target links and returns the task's targets to
    ''' Queued with no task number. Whether or not the user confirms, the form is cleared and the
    ''' agency view refreshed.
    ''' </summary>
    Private Sub DeleteSelectedTaskingToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles DeleteSelectedTaskingToolStripMenuItem.Click, DeleteToolStripMenuItem.Click
        If MsgBox("This operations is not recoverable. Are you sure that you want to delete this tasking?", vbYesNo, "VERIFY OPERATION") = vbYes Then
            SQLexecute("DELETE FROM TaskRequests WHERE incident='" & fixTic(MissionNumber.Text) & "' AND shortname='" & fixTic(shortName.Text) & "'")
            SQLexecute("DELETE FROM TaskRequestNames WHERE incident='" & fixTic(MissionNumber.Text) & "' AND taskNo='" & fixTic(TaskNo.Text) & "'")
            SQLexecute("UPDATE SituationObjects SET v02='Queued', taskNo=NULL WHERE incident='" & fixTic(MissionNumber.Text) & "' AND taskNo='" & fixTic(TaskNo.Text) & "'")
        End If
        ' The agency text is saved first because clearForm and fillTasks run before it is written
        ' back and the refresh is called.
        Dim q As String
        q = Agency.Text
        clearForm()
        fillTasks()
        Agency.Text = q
        Agency_SelectedIndexChanged(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' For a live incident, the selection is accepted only if the incident has a situation object
    ''' other than aircraft, vehicle or ground team. For an archive entry, the group's short names
    ''' are added to shortName.
    ''' </summary>
    Private Sub MissionNumber_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles MissionNumber.SelectedIndexChanged
        If MissionNumber.SelectedIndex = -1 Then Exit Sub
        Dim rst As DataSet = Nothing
        Dim qDate As Integer

        If InStr(UCase(MissionNumber.Text), "] - ") = 0 Then
            ' Real time incident
            rst = SQLquery("SELECT ID FROM SituationObjects WHERE incident='" & fixTic(MissionNumber.Text) & "' AND objType<>'aircraft' AND objType<>'Vehicle' AND objType<>'GndTeam'")
            If dataEOF(rst) Then
                MsgBox("There are no Targets defined. A target is required to create a Task Request")
                MissionNumber.SelectedIndex = -1
            Else
                fillCustomers()
            End If
        Else
            ' The group is the text after "] - "; for "[Archive] - ABC", Mid starts at 13 and
            ' yields "ABC".
            qDate = InStr(MissionNumber.Text, "] - ")
            Dim newIncident As String = Mid(MissionNumber.Text, qDate + 4, Len(MissionNumber.Text) - qDate)
            rst = SQLquery("SELECT shortname FROM TaskRequests WHERE pgroup='" & fixTic(newIncident) & "'")
            ' archive 
            If Not dataEOF(rst) Then
                For Each r As DataRow In rst.Tables(0).Rows
                    ' The names are appended without clearing shortName first, so they follow
                    ' whatever entries the list already contains.
                    shortName.Items.Add(r("shortname"))
                Next
            End If
        End If
    End Sub

End Class
