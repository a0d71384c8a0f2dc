Imports System.IO
Imports iTextSharp.text.pdf

''' <summary>
''' Each test drives a TaskBuilder window against real database rows, the file server and PDF
''' output. The tests then check the stored rows and the written files.
''' </summary>
Public Class TaskBuilderTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test works in its own incident, "99K"
    ''' followed by five hex characters. Rows left by other tests or earlier runs cannot match its
    ''' queries.
    ''' </summary>
    Private ReadOnly incident As String = "99K" & Guid.NewGuid.ToString("N").Substring(0, 5)

    ''' <summary>A queued photo target of the customer, as the target request window stores it, with its image on the file server.</summary>
    Private Sub StoreTarget(name As String, priority As String)
        ' The current UTC file time is the fid that ties the Targets row, the SituationObjects row
        ' and the uploaded image together.
        Dim fid As String = Now.ToFileTimeUtc.ToString
        SQLexecute("INSERT INTO Targets (incident, targetName, fid, type, resource, organization, contact, priority, latitude, longitude, received, desired, objective) VALUES ('" & incident & "', '" & name & "', '" & fid & "', 'Photo', 'Air', 'Red Cross', 'Lee', '" & priority & "', 38.5, 77.25, '2026-12-15 08:00:00', '2026-12-20 10:00:00', 'Photograph " & name & "')")
        ' The situation copy stores the same place as degrees and minutes: 38° 30' is the 38.5
        ' latitude above, and 77° 15' is the 77.25 longitude. Its status column v02 starts as
        ' 'Queued'.
        SQLexecute("INSERT INTO SituationObjects (incident, wing, objType, objName, v00, v01, v02, v03, v04, v05, v06, agency, priority, tasking, fid) VALUES ('" & incident & "', '" & WingID & "', 'Photo', '" & name & "', '" & name & "', '1.0', 'Queued', '38', '30', '77', '15', 'Red Cross', '" & priority & "', 'Photograph', '" & fid & "')")
        Dim jpg As String = Path.Combine(Path.GetTempPath, fid & ".jpg")
        ' A blank 64×48 JPEG is saved under the fid, so the upload gives the target an image under
        ' that name.
        Call New Bitmap(64, 48).Save(jpg, Imaging.ImageFormat.Jpeg)
        UploadFTPFiles(jpg, fid)
    End Sub

    ''' <summary>
    ''' Builds the fixture every test starts from: a mission holding the incident, one customer 'Red
    ''' Cross' with phone 555-0100, and the targets Levee (High) and School (Low). It then shows the
    ''' window while a DialogWatcher closes any message box with OK.
    ''' </summary>
    Private Function OpenBuilder() As TaskBuilder
        NewMission(incident)
        SQLexecute("INSERT INTO Customers (incident, title, org, contact, phone) VALUES ('" & incident & "', 'Red Cross', 'Red Cross', 'Lee', '555-0100')")
        StoreTarget("Levee", "High")
        StoreTarget("School", "Low")
        Dim f As New TaskBuilder
        Using New DialogWatcher()
            f.Show()
        End Using
        Return f
    End Function

    ''' <summary>
    ''' Answers a GetDate dialog with 20 Dec 2026 13:00; FormAnswerer closes it and any other window
    ''' with OK.
    ''' </summary>
    Private Shared Sub PickDate(d As Form)
        If TypeOf d Is GetDate Then CType(d, GetDate).SelDate.SetDate(#12/20/2026#) : CType(d, GetDate).SelTime.Text = "13:00"
    End Sub

    <Fact>
    Public Sub OpeningListsTheIncidentItsCustomersAndTheArchivedGroups()
        SQLexecute("INSERT INTO TaskRequests (pgroup, shortName, reqType) VALUES ('" & incident & "G', 'OLD TASK', 'Photo')")
        Dim f = OpenBuilder()
        ' The incident is listed upper-cased, and later queries compare against UCase(incident).
        Assert.Equal(UCase(incident), f.MissionNumber.Text)
        Assert.Contains("Red Cross", f.Agency.Items.Cast(Of String))
        f.MissionNumber.Text = "[Archive] - " & UCase(incident) & "G"
        Assert.Contains("OLD TASK", f.shortName.Items.Cast(Of String))
        f.Close()
    End Sub

    <Fact>
    Public Sub ANewCustomerIsStoredAndAChosenOneListsItsTargetsByPriority()
        Dim f = OpenBuilder()
        ' Choosing "New ..." opens a newTarget dialog; the answer fills it, and FormAnswerer then
        ' closes it with OK so the customer is stored.
        Using New FormAnswerer(Sub(d)
                                   CType(d, newTarget).NewName.Text = "Fire Dept"
                                   CType(d, newTarget).phone.Text = "555-0199"
                               End Sub)
            f.Agency.Text = "New ..."
        End Using
        Assert.Equal("555-0199", Scalar("SELECT phone FROM Customers WHERE incident='" & UCase(incident) & "' AND title='Fire Dept'"))
        f.Agency.Text = "Red Cross"
        Assert.Equal("555-0100", f.Phone.Text)
        ' With no priority chosen, both targets are listed; choosing High leaves only Levee.
        Assert.Equal({"Levee", "School"}, f.targetList.Items.Cast(Of String))
        f.priority.Text = "High"
        Assert.Equal({"Levee"}, f.targetList.Items.Cast(Of String))
        f.Close()
    End Sub

    <Fact>
    Public Sub ATaskRequestIsBuiltFromItsTargetsAndItsPdfMerged()
        Dim f = OpenBuilder()
        SQLexecute("UPDATE Targets SET desired='2026-12-19 09:00:00' WHERE incident='" & incident & "' AND targetName='School'")
        ' The incident's task 1 was deleted; task 2 remains.
        SQLexecute("INSERT INTO TaskRequests (incident, shortName, taskNo) VALUES ('" & incident & "', 'KEPT RUN', 2)")
        myDocumentFolder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath, incident)).FullName
        f.Agency.Text = "Red Cross"
        f.shortName.Text = "New ..."
        Assert.True(f.newShortName.Visible)
        f.newShortName.Text = "LEVEE RUN"
        ' The handler is called directly because no focus change happens in the test.
        CallPrivate(f, "newShortName_LostFocus")
        ' The first call takes Levee, the first listed target, into the grid; the repeated call
        ' then takes School, which has moved to index 0. A target taken into a task is marked
        ' Purple.
        f.targetList.SelectedIndex = 0
        f.targetList.SelectedIndex = 0
        Assert.Equal("19DEC20260900", f.dueDTG.Text) ' the earlier of the two targets' due times
        Assert.Equal("Purple", Scalar("SELECT v02 FROM SituationObjects WHERE incident='" & UCase(incident) & "' AND v00='School'"))
        CallPrivate(f, "Grid_CellMouseUp", f.Grid, New DataGridViewCellMouseEventArgs(0, 1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
        Assert.Equal("Queued", Scalar("SELECT v02 FROM SituationObjects WHERE incident='" & UCase(incident) & "' AND v00='School'"))
        Using New FormAnswerer(AddressOf PickDate)
            CallPrivate(f, "dueDTG_Click")
        End Using
        Assert.Equal("20DEC20261300", f.dueDTG.Text)
        f.sortieType.Text = "Photo"
        Dim incidents As Integer = f.MissionNumber.Items.Count
        Using New DialogWatcher()
            f.Button1.PerformClick()
        End Using
        Dim taskNo = Scalar("SELECT taskNo FROM TaskRequests WHERE incident='" & UCase(incident) & "' AND shortName='LEVEE RUN' AND dueDTG='20DEC20261300' AND agency='Red Cross'")
        ' The new task gets 3, one above the kept task 2, not the free number 1.
        Assert.Equal(3, taskNo)
        Assert.Equal("Levee", Scalar("SELECT targetName FROM TaskRequestNames WHERE taskNo=" & taskNo & " AND incident='" & UCase(incident) & "'"))
        Assert.Equal("Scheduled", Scalar("SELECT v02 FROM SituationObjects WHERE incident='" & UCase(incident) & "' AND v00='Levee'"))
        Dim form As New PdfReader(BuildTargetPDFfolder("common") & "\Task Request Form.pdf")
        Assert.Equal("LEVEE RUN", form.AcroFields.GetField("5 Short Name"))
        Assert.Contains("Levee - Photograph Levee", form.AcroFields.GetField("9 Task Description"))
        Assert.Equal(3, New PdfReader(myDocumentFolder & "\Tasking _LEVEE RUN.pdf").NumberOfPages)
        Assert.Equal(incidents, f.MissionNumber.Items.Count)
        f.Close()
    End Sub

    ''' <summary>
    ''' Stores a finished task and its single target directly, with request and due times in
    ''' day-month-year-time form.
    ''' </summary>
    Private Sub StoreTask(shortName As String, taskNo As Integer, target As String)
        SQLexecute("INSERT INTO TaskRequests (incident, shortName, taskNo, reqType, agency, reqstDTG, dueDTG) VALUES ('" & incident & "', '" & shortName & "', " & taskNo & ", 'Photo', 'Red Cross', '15DEC20260800', '20DEC20261000')")
        SQLexecute("INSERT INTO TaskRequestNames (incident, targetName, taskNo, agency) VALUES ('" & incident & "', '" & target & "', " & taskNo & ", 'Red Cross')")
    End Sub

    <Fact>
    Public Sub AnExistingTaskOpensWithItsTargetFilesPrintsAndIsDeleted()
        Dim f = OpenBuilder()
        StoreTask("OLD RUN", 7, "Levee")
        f.Agency.Text = "Red Cross"
        f.shortName.Text = "OLD RUN"
        ' Choosing a stored short name loads its task number and puts its targets in the grid.
        Assert.Equal("7", f.TaskNo.Text)
        Assert.Equal({"Levee"}, f.Grid.Rows.Cast(Of DataGridViewRow).Select(Function(g) CStr(g.Cells(0).Value)))
        ' Opening the task writes a KML file for each of its targets, named by type and target
        ' name.
        Assert.Contains("Levee", File.ReadAllText(BuildTargetPDFfolder("common") & "\GoogleEarth\Photo - Levee.kml"))
        ' The PDFs are written before the document is opened, so they can be checked even when
        ' opening fails.
        Try
            f.PrintTaskRequestToolStripMenuItem.PerformClick()
        Catch ex As ComponentModel.Win32Exception ' Mono here opens no document
        End Try
        ' The printed files are named from this prefix: "Task7_OLD RUN.pdf" has one page, and
        ' "Task72.pdf" carries the filled form.
        Dim folder As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\ICS Toolbox\cap\" & UCase(incident) & "\Mission Common\Task7"
        Assert.Equal(1, New PdfReader(folder & "_OLD RUN.pdf").NumberOfPages)
        Assert.Equal("OLD RUN", New PdfReader(folder & "2.pdf").AcroFields.GetField("5 Short Name"))
        ' The delete confirmation is answered Yes.
        Using New DialogWatcher(DialogResult.Yes)
            f.DeleteToolStripMenuItem.PerformClick()
        End Using
        ' Scalar gives Nothing when no row is left.
        Assert.Null(Scalar("SELECT id FROM TaskRequests WHERE incident='" & incident & "' AND shortName='OLD RUN'"))
        Assert.Null(Scalar("SELECT taskNo FROM TaskRequestNames WHERE incident='" & incident & "' AND taskNo=7"))
        f.Close()
    End Sub

    <Fact>
    Public Sub TheSummaryListsEachTaskWithItsTimesAndSortieStatus()
        Dim f = OpenBuilder()
        StoreTask("SUMMARY RUN", 8, "School")
        Dim rows As String() = Nothing
        ' Each summary row is read as its cell texts joined by "|".
        Using New FormAnswerer(Sub(d) rows = CType(d, Taskingsummary).Grid.Rows.Cast(Of DataGridViewRow).Select(Function(g) String.Join("|", g.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)))).ToArray)
            f.TaskingstatusSummaryToolStripMenuItem.PerformClick()
        End Using
        ' The row holds task number, short name, agency, request time, an empty column, due time
        ' and sortie status. The stored times appear converted to local time in "MM/dd/yyy HH:mm"
        ' form.
        Assert.Equal("8|SUMMARY RUN|Red Cross|" & Format(#12/15/2026 08:00:00 AM#.ToLocalTime, "MM/dd/yyy HH:mm") & "||" & Format(#12/20/2026 10:00:00 AM#.ToLocalTime, "MM/dd/yyy HH:mm") & "|Not Assigned", rows.Single)
        f.Close()
    End Sub

    <Fact>
    Public Sub ClosingPutsTargetsLeftInATaskBackInTheQueue()
        Dim f = OpenBuilder()
        f.Agency.Text = "Red Cross"
        f.targetList.SelectedIndex = 0
        ' Taking Levee into the unsaved task marks it Purple; exiting puts it back to Queued.
        Assert.Equal("Purple", Scalar("SELECT v02 FROM SituationObjects WHERE incident='" & incident & "' AND v00='Levee'"))
        f.SyncToolStripMenuItem.PerformClick()
        f.ExitToolStripMenuItem.PerformClick()
        Assert.Equal("Queued", Scalar("SELECT v02 FROM SituationObjects WHERE incident='" & incident & "' AND v00='Levee'"))
        Assert.True(EnableSync)
    End Sub

    <Fact>
    Public Sub TheBasicTaskingBuilderSavesAndPrintsARequest()
        SQLexecute("INSERT INTO ICS202 (incident, incidentDate, objectives) VALUES ('" & NewMission(incident) & "', '" & MYSQLdate(Incident_Date) & "', 'Photograph the bridges')")
        SQLexecute("INSERT INTO TaskRequests (incident, shortName, taskNo) VALUES ('" & incident & "', 'KEPT RUN', 2)")
        Dim f As New TaskingBuilder
        f.Show()
        Assert.Equal("Photograph the bridges", f.ICS202Objectives.Text)
        Assert.Equal({UCase(incident)}, f.MissionNumber.Items.Cast(Of String).Select(Function(i) UCase(i)))
        ' The InputBoxes take the queued texts in order: "bridge run" for the short name and
        ' "county em" for the agency. Both are stored upper-cased.
        Using w As New DialogWatcher()
            w.Inputs.Enqueue("bridge run")
            w.Inputs.Enqueue("county em")
            f.RequestNames.Text = "New ..."
            f.AgencyName.Text = "New ..."
        End Using
        Assert.NotNull(Scalar("SELECT id FROM Customers WHERE incident='" & incident & "' AND title='COUNTY EM'"))
        f.taskDescription.Text = "Photograph the bridge"
        Using New FormAnswerer(AddressOf PickDate)
            ' The first click enters the request; the second updates it. PickDate answers any date
            ' dialog opened inside this block.
            f.btnEnterUpdate.PerformClick()
            f.btnEnterUpdate.PerformClick() ' the update, still without a due time
            Try
                f.PrintToolStripMenuItem.PerformClick()
            Catch ex As ComponentModel.Win32Exception ' Mono here opens no document
            End Try
            ' Both date dialogs get 20 Dec 2026 13:00. The basic builder stores that as
            ' "20Dec20261300", mixed case, unlike TaskBuilder's upper-case form.
            CallPrivate(f, "durDTG_Click")
            CallPrivate(f, "safetyTime_Click")
            f.btnEnterUpdate.PerformClick()
        End Using
        Assert.Equal("20Dec20261300", Scalar("SELECT safetyDTG FROM TaskRequests WHERE dueDTG='20Dec20261300' AND incident='" & incident & "' AND shortName='BRIDGE RUN' AND reqType='Basic' AND agency='COUNTY EM'"))
        Assert.Equal(3, Scalar("SELECT taskNo FROM TaskRequests WHERE incident='" & incident & "' AND shortName='BRIDGE RUN'"))
        Try
            f.PrintToolStripMenuItem.PerformClick()
        Catch ex As ComponentModel.Win32Exception ' Mono here opens no document
        End Try
        Dim pdf As New PdfReader(BuildTargetPDFfolder("common") & "\Tasking _BRIDGE RUN.pdf")
        Assert.Equal("Photograph the bridge", pdf.AcroFields.GetField("9 Task Description"))
        Assert.Equal("20Dec20261300", pdf.AcroFields.GetField("3 DUE DTG"))
        ' Exit disposes the window, not just hides it.
        f.ExitToolStripMenuItem.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub
End Class
