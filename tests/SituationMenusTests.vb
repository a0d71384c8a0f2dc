Imports System.IO
Imports iTextSharp.text.pdf

Public Class SituationMenusTests
    <Fact>
    Public Sub PodGridsFillTheSummaryPageWithCombinedPods()
        Dim console = SituationTests.OpenConsole()
        ' Section A gets two searches, with PODs of 50 and then 40 a day later. Section B gets one
        ' search of 30.
        For Each row In {"'A', 50, '2026-12-13'", "'A', 40, '2026-12-14'", "'B', 30, '2026-12-14'"}
            SQLexecute("INSERT INTO Grid (incident, chart, grid, sectionID, pod, incidentDate) VALUES ('" & myMissionName & "', 'SLC', '010', " & row & ")")
        Next
        ' The delay global is zeroed so that no delay is applied while the handler runs.
        GoogleDelayTime = 0
        ' A search mission's boxes are coloured by their combined POD.
        SQLexecute("INSERT INTO mission_info (mission, mission_type) VALUES ('99M0001', 'SAR')")
        ' The SAR row is removed in Finally, even if the handler throws, so later tests on the
        ' same mission number never see it.
        Try
            CallPrivate(console, "ShowPODGridsToolStripMenuItem_Click")
        Finally
            SQLexecute("DELETE FROM mission_info WHERE mission='99M0001' AND mission_type='SAR'")
        End Try
        ' The handler fills the form fields of the first summary page in the incident's folder,
        ' with rows 2 and 3 carrying sections A and B. Section A shows its latest POD, 40, and a
        ' combined 70, which is 1 − (1 − 0.5)(1 − 0.4) rather than a sum. Section B, searched
        ' once, keeps 30.
        Dim fields = New PdfReader(BuildTargetPDFfolder(Incident_Date) & "/POD_Page 1.pdf").AcroFields
        Assert.Equal({"SLC", "010", "A", "40", "70", "30"}, {fields.GetField("CHARTRow2"), fields.GetField("GridRow2"), fields.GetField("SECTIONRow2"), fields.GetField("PODRow2"), fields.GetField("CUM PODRow2"), fields.GetField("CUM PODRow3")})
        ' Each section gets its own file, named from chart, grid and section, holding the combined
        ' POD and the colour value derived from it.
        Assert.Contains("POD = 70", File.ReadAllText(DropBoxPath & "/POD - SLC-010 (A).kml"))
        Assert.Contains("503cff14", File.ReadAllText(DropBoxPath & "/POD - SLC-010 (A).kml"))
        console.Close()
    End Sub

    <Fact>
    Public Sub RouteSearchGridsAreCreatedAlongTheRouteBetweenAirports()
        Dim console = SituationTests.OpenConsole()
        ' AnswerDialog fills the route dialog when the menu handler opens it. Each airport box
        ' gets its focus-loss and leave events as typing would, and then Button1_Click builds the
        ' grids.
        AnswerDialog(Of RouteSeachGrids)(Sub(f)
                                             f.w1Apt.Text = "SLC" : CallPrivate(f, "w1Apt_LostFocus") : CallPrivate(f, "w1_Leave")
                                             f.w2Apt.Text = "OGD" : CallPrivate(f, "w2Apt_LostFocus") : CallPrivate(f, "w2_Leave")
                                             CallPrivate(f, "Button1_Click")
                                         End Sub, Sub() CallPrivate(console, "RouteSerchGridsToolStripMenuItem_Click"))
        ' Each route grid is read as chart, grid number and section joined, limited to rows tagged
        ' Route in V03 for this mission. Sorting makes the comparison independent of insertion
        ' order.
        Dim grids = SQLquery("SELECT CONCAT(V00, V01, V02) FROM SituationObjects WHERE objType='Grid' AND V03='Route' AND incidentName='" & myMissionName & "'").Tables(0).Rows.Cast(Of DataRow).Select(Function(g) CStr(g(0)))
        Assert.Equal({"SLC436B", "SLC436D", "SLC437C", "SLC469A", "SLC469C"}, grids.OrderBy(Function(g) g))
        console.Close()
    End Sub

    <Fact>
    Public Sub ClearAllObjectsRemovesTheMissionsObjectsAndFiles()
        Dim console = SituationTests.OpenConsole()
        ' The pin is stored directly, and turning on the situation layer writes its KML file, so
        ' the clear has both a row and a file to remove.
        SQLexecute("INSERT INTO SituationObjects (incidentName, objType, `group`, V00, V03, V05) VALUES ('" & myMissionName & "', 'Pin', 'Situation', 'Camp', '39', '119')")
        console.showSituation.Checked = True
        Assert.True(File.Exists(DropBoxPath & "/Pin - Camp.kml"))
        ' The handler shows one message about the display program and deletes every object of the
        ' mission. It also removes all KML files except viewpoint.kml and disposes the console, so
        ' the test doesn't close it.
        Using w As New DialogWatcher()
            CallPrivate(console, "ClearAllObjectsToolStripMenuItem_Click")
            Assert.Contains("Google Earth does not seem to be installed", w.Messages.Single)
        End Using
        Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM SituationObjects WHERE incidentName='" & myMissionName & "'"))
        Assert.Equal({"viewpoint.kml"}, Directory.GetFiles(DropBoxPath, "*.kml").Select(Function(f) Path.GetFileName(f)))
        Assert.True(console.IsDisposed)
    End Sub

    <Fact>
    Public Sub ConfigurationKeepsTheCloudFolderAndGoogleDelay()
        Dim console = SituationTests.OpenConsole()
        ' The queued "0" answers the delay prompt, and the menu label then shows it as seconds.
        Using w As New DialogWatcher()
            w.Inputs.Enqueue("0")
            CallPrivate(console, "GooglePause_Click")
        End Using
        ' The answerer reads the shown dialog's private owner field and sets SelectedPath on that
        ' object late-bound. This chooses the program folder as the cloud location.
        Using New FormAnswerer(Sub(d) CObj(d.GetType.GetField("owner", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(d)).SelectedPath = Application.StartupPath)
            CallPrivate(console, "UpdateCloudLocationToolStripMenuItem_Click")
        End Using
        Assert.Equal({"0", Application.StartupPath}, {r.GetSetting("SituationUnit", "Values", "GoogleDelay", ""), r.GetSetting("SituationUnit", "Values", "Cloud", "")})
        Assert.Equal("Delay Time (0 sec)", console.GooglePause.Text)
        console.Close()
        ' The cloud setting now points at the program folder, so SituationData restores the
        ' temporary folder for the tests that follow.
        SituationData()
    End Sub

    <Fact>
    Public Sub CapGridsAndManualOpenTheirFilesBesideTheProgram()
        Dim console = SituationTests.OpenConsole()
        ' The reflective call wraps the handler's exception, which is why the Win32 error is
        ' checked as the inner exception.
        For Each item In {"InstallCAPGridsToolStripMenuItem_Click", "AboutToolStripMenuItem_Click"}
            ' Process.Start of a document throws here (no viewer), once the file is found.
            Assert.IsType(Of ComponentModel.Win32Exception)(Assert.ThrowsAny(Of Exception)(Sub() CallPrivate(console, item)).InnerException)
        Next
        Assert.True(File.Exists(Application.StartupPath & "/CAP Grids.kmz") And File.Exists(Application.StartupPath & "/Google Earth Situation Display.pdf"))
        console.Close()
    End Sub
End Class
