Imports iTextSharp.text.pdf

''' <summary>
''' The ICS form editors (ICS201, 202, 205, 206, 207, 209, 302) through their own handlers, on a
''' mission with one command post whose first period is 12/14/26 06:00 to 12/14/26 18:00.
''' </summary>
Public Class ICSFormsTests
    ''' <summary>
    ''' Matches the selector item for the first period: Incident_Date 06:00 plus opPeriodHours 12
    ''' ends at 18:00 the same day.
    ''' </summary>
    Const Period As String = "12/14/26 06:00 to 12/14/26 18:00"

    ''' <summary>
    ''' Each test starts here; the forms read the globals set below, and TEST ICP is added as a
    ''' command post of the new mission.
    ''' </summary>
    Private Function OpenTestMission(Optional incident As String = "99M0001") As String
        Dim name As String = NewMission(incident)
        Incident_Date = #12/14/2026 6:00:00 AM#
        opPeriodHours = 12
        ICPoffset = 0
        user_name = "DOE, J"
        SQLexecute("INSERT INTO Facilities (facilityName, facilityType, incident) VALUES ('TEST ICP', 'ICP', '" & name & "')")
        Return name
    End Function

    ''' <summary>
    ''' Closes the reader in Finally, so the PDF is released even when reading the field throws.
    ''' </summary>
    Private Shared Function PdfField(path As String, field As String) As String
        Dim reader As New PdfReader(path)
        Try
            Return reader.AcroFields.GetField(field)
        Finally
            reader.Close()
        End Try
    End Function

    ''' <summary>Runs a handler that ends by opening its PDF, which Process.Start refuses here (README).</summary>
    Private Shared Sub Opening(action As Action)
        ' CallPrivate surfaces the handler's failure wrapped in a TargetInvocationException; only
        ' a wrapped Win32Exception is swallowed, so any other failure still fails the test, and
        ' the PDF written before the open is still checked afterwards.
        Try
            action()
        Catch ex As Reflection.TargetInvocationException When TypeOf ex.InnerException Is ComponentModel.Win32Exception
        End Try
    End Sub

    <Fact>
    Public Sub ICS205_EnterStoresThePlanThatThePeriodLoadsBackAndPrints()
        Dim mission = OpenTestMission()
        Using f As New ICS205, w As New DialogWatcher()
            f.Show()
            f.Facility.Text = "TEST ICP"
            f.PeriodSelector.Text = Period
            f.ICS205Author.Text = "DOE"
            f.FunctionRow1.Text = "COMMAND"
            f.frequency1.Text = "155.160"
            f.GeoAreaRow1.Text = "NORTH"
            f.AssignmentRow1.Text = "ALL"
            f.frequency2.Text = "155.175"
            ' Saved on a machine east of Greenwich, the time prepared is still stored as UTC.
            Dim zone As String = Environment.GetEnvironmentVariable("TZ")
            ' On Unix .NET takes the local zone from TZ; ClearCachedData makes TimeZoneInfo read
            ' it again, and the Finally restores the old zone even if the click throws.
            Environment.SetEnvironmentVariable("TZ", "Asia/Tokyo") : TimeZoneInfo.ClearCachedData()
            Try
                CallPrivate(f, "ICS205Enter_Click")
            Finally
                Environment.SetEnvironmentVariable("TZ", zone) : TimeZoneInfo.ClearCachedData()
            End Try
            ' Holds only if the stored value is UTC: a Tokyo local time would be about 540 minutes
            ' off and fall outside the two-minute window.
            Assert.InRange((CDate(Scalar("SELECT timePrepared FROM ICS205 WHERE incident='" & mission & "'")) - Date.UtcNow).TotalMinutes, -2, 2)
            Assert.Contains(w.Messages, Function(m) m.Contains("The ICS 205 has been updated"))
            Assert.Equal("NORTH", Scalar("SELECT GeoAreaRow FROM ICS205detail WHERE incident='" & mission & "' AND FunctionRow='COMMAND'"))
            Dim pdf As String = BuildTargetPDFfolder("2026-12-14 06:00:00") & "\ICS205-TEST ICP.pdf"
            Assert.Equal("NORTH", PdfField(pdf, "GeoAreaRow1"))
            ' The period ends at 18:00, but the form prints its last minute, 17:59.
            Assert.Equal("17:59", PdfField(pdf, "3 Operational Period Time To"))
        End Using
        Using f As New ICS205
            f.Show()
            f.Facility.Text = "TEST ICP"
            f.PeriodSelector.Text = Period
            Assert.Equal("155.160", f.frequency1.Text)
            Assert.Equal("ALL", f.AssignmentRow1.Text)
            ' Choosing the facility again shows its plan, every row and its id.
            Dim planId As String = f.id.Text
            ' Clearing the selection first makes choosing the same item a real change, so the plan
            ' is loaded again; an unchanged id shows the stored plan was reloaded, not a new one
            ' made.
            f.Facility.SelectedIndex = -1
            f.Facility.SelectedItem = "TEST ICP"
            Assert.Equal({"155.160", "155.175", planId}, {f.frequency1.Text, f.frequency2.Text, f.id.Text})
        End Using
    End Sub

    <Fact>
    Public Sub ICS205_EnterWithoutFacilityAsksForOne()
        OpenTestMission()
        Using f As New ICS205, w As New DialogWatcher()
            f.Show()
            f.Facility.Text = ""
            CallPrivate(f, "ICS205Enter_Click")
            ' Single fails unless this is the only message shown.
            Assert.Contains("You must select a Facility", w.Messages.Single())
        End Using
    End Sub

    <Fact>
    Public Sub ICS201_FieldsSavedOnLeavingLoadBackForTheCommandPostAndPeriod()
        Dim mission = OpenTestMission()
        Using f As New ICS201
            f.Show()
            f.ICPname.Text = "TEST ICP"
            f.PeriodSelector.Text = Period
            ' The tab pages are enabled once a command post and a period are chosen.
            Assert.True(f.TabControl1.Enabled)
            f.Situation.Text = "AIRCRAFT OVERDUE"
            CallPrivate(f, "Situation_LostFocus", f.Situation, EventArgs.Empty)
            f.ICname.Text = "SMITH"
            ' Other fields share fields_lostfocus, which takes the edited box as sender.
            CallPrivate(f, "fields_lostfocus", f.ICname, EventArgs.Empty)
            ' A resource cell is stored when it is left, and removed when it is left cleared.
            For Each cell In {"ENGINE 3", ""}
                ' The DataGridView indexer takes the column first, so this is column 1 of row 0,
                ' stored under type RESC_L00C1; moving to column 2 ends the edit and the value is
                ' then found stored.
                f.ResourceGrid.CurrentCell = f.ResourceGrid(1, 0)
                f.ResourceGrid.BeginEdit(True)
                f.ResourceGrid.EditingControl.Text = cell
                f.ResourceGrid.CurrentCell = f.ResourceGrid(2, 0)
                ' A cleared cell deletes its row, so the query then returns Nothing.
                Assert.Equal(If(cell = "", Nothing, cell), Scalar("SELECT value1 FROM ICS201 WHERE incident='" & mission & "' AND type='RESC_L00C1'"))
            Next
        End Using
        ' Rows are stored with the command post as facility.
        Assert.Equal("TEST ICP", Scalar("SELECT facility FROM ICS201 WHERE incident='" & mission & "' AND type='IC'"))
        Using f As New ICS201
            f.Show()
            f.ICPname.Text = "TEST ICP"
            f.PeriodSelector.Text = Period
            Assert.Equal("AIRCRAFT OVERDUE", f.Situation.Text)
            Assert.Equal("SMITH", f.ICname.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ICS201_ExitPrintsTheBriefing()
        OpenTestMission()
        Dim f As New ICS201
        f.Show()
        f.ICPname.Text = "TEST ICP"
        f.PeriodSelector.Text = Period
        f.Objectives.Text = "SEARCH GRID 12"
        CallPrivate(f, "Objectives_LostFocus", f.Objectives, EventArgs.Empty)
        ' Exit writes the briefing PDF and disposes the window.
        CallPrivate(f, "ExitToolStripMenuItem_Click")
        Assert.True(f.IsDisposed)
        ' The folder is built from the period start given in the selector's format.
        Dim pdf As String = BuildTargetPDFfolder("12/14/26 06:00") & "\ICS201.pdf"
        Assert.Equal("SEARCH GRID 12", PdfField(pdf, "ActionsRow"))
    End Sub

    <Fact>
    Public Sub ICS201_GoogleMapGivesTheInstructionsAndStoresTheSavedImage()
        Dim mission = OpenTestMission()
        ' A GUID in the folder name keeps each run's cloud folder apart; the setting pointing at
        ' it is cleared again in the Finally.
        Dim cloud As String = IO.Path.Combine(IO.Path.GetTempPath, "cloud-" & Guid.NewGuid.ToString("N"))
        r.SaveSetting("SituationUnit", "Values", "Cloud", cloud)
        ' The file name is the period with slashes turned into underscores and colons dropped:
        ' 12/14/26 06:00 to 12/14/26 18:00 becomes 12_14_26 0600 to 12_14_26 1800.
        Dim image As String = cloud & "\" & mission & "\ICS201 Map 12_14_26 0600 to 12_14_26 1800.jpg"
        IO.Directory.CreateDirectory(cloud & "\" & mission)
        Using bmp As New Bitmap(30, 20)
            IO.File.WriteAllBytes(image, ImageBytes(bmp, Imaging.ImageFormat.Jpeg))
        End Using
        Dim shown As String = ""
        Try
            Using f As New ICS201
                f.Show()
                f.ICPname.Text = "TEST ICP"
                f.PeriodSelector.Text = Period
                ' Both answerers are armed before the click runs: a TaskingObjects dialog is
                ' cancelled and the instructions dialog's label is kept for the check below.
                AnswerDialog(Of TaskingObjects)(Sub(d) d.DialogResult = DialogResult.Cancel,
                    Sub() AnswerDialog(Of instructions)(Sub(d) shown = d.Label1.Text, Sub() CallPrivate(f, "MenuItem2_Click")))
            End Using
        Finally
            r.SaveSetting("SituationUnit", "Values", "Cloud", "")
        End Try
        Assert.Contains(image, shown)
        ' The SKETCH row's fid fetches the stored image; a width of 30 shows it is the image
        ' written into the cloud folder.
        Using picture = Drawing.Image.FromStream(getImageFromFTP(Scalar("SELECT fid FROM ICS201 WHERE incident='" & mission & "' AND type='SKETCH'")))
            Assert.Equal(30, picture.Width)
        End Using
    End Sub

    <Fact>
    Public Sub ICS201_SituationObjectsOpenTheObjectsEditor()
        OpenTestMission()
        Dim caption As String = ""
        Using f As New ICS201
            f.Show()
            AnswerDialog(Of TaskingObjects)(Sub(d) caption = d.tasking.Text, Sub() CallPrivate(f, "CreateSituationObjectsToolStripMenuItem_Click"))
        End Using
        ' The objects editor opens with this caption even though no post or period was chosen.
        Assert.Equal("SITUATION OBJECTS", caption)
    End Sub

    Private Function NewICS202() As ICS202
        Dim f As New ICS202
        f.Show()
        f.ICPname.Text = "TEST ICP"
        f.PeriodSelector.Text = Period
        Return f
    End Function

    <Fact>
    Public Sub ICS202_EnterStoresThe202ThatThePeriodLoadsAndAnUpdateKeepsTheTicks()
        Dim mission = OpenTestMission()
        Using f = NewICS202()
            f.ICS202Objective.Text = "LOCATE THE AIRCRAFT"
            f.F012.Checked = True
            ' Two saves in one sitting leave one row, as the count of two at the end shows once a
            ' second 202 is started.
            CallPrivate(f, "ICS202Enter_Click")
            ' Saved again in the same sitting, it updates the row it stored.
            CallPrivate(f, "ICS202Enter_Click")
        End Using
        ' The 202's start time is the period start.
        Assert.Equal(#12/14/2026 6:00:00 AM#, CDate(Scalar("SELECT startTime FROM ICS202 WHERE incident='" & mission & "'")))
        Using f = NewICS202()
            Assert.Equal("LOCATE THE AIRCRAFT", f.ICS202Objective.Text)
            Assert.True(f.F012.Checked)
            ' An update on a reloaded 202 keeps the F012 tick it had and adds F013.
            f.ICS202Control.Text = "GRID 12"
            f.F013.Checked = True
            CallPrivate(f, "ICS202Enter_Click")
        End Using
        Using f = NewICS202()
            Assert.Equal("GRID 12", f.ICS202Control.Text)
            Assert.True(f.F012.Checked AndAlso f.F013.Checked)
            ' Starting a new 202 makes the next Enter insert a second row rather than update.
            CallPrivate(f, "ICS202new_Click")
            f.ICS202Weather.Text = "CLEAR"
            CallPrivate(f, "ICS202Enter_Click")
        End Using
        Assert.Equal(2L, Scalar("SELECT COUNT(*) FROM ICS202 WHERE incident='" & mission & "'"))
    End Sub

    <Fact>
    Public Sub ICS202_ApprovedPrintAndDelete()
        Dim mission = OpenTestMission()
        Using f = NewICS202()
            f.ICS202Objective.Text = "LOCATE THE AIRCRAFT"
            f.ICApproval.Checked = True
            ' Ticking the approval fills F016 with user_name, set to DOE, J by OpenTestMission.
            Assert.Equal(user_name, f.F016.Text)
            f.F026.Checked = True
            f.F019.Text = "ICE ON THE RIDGE"
            CallPrivate(f, "ICS202Enter_Click")
        End Using
        Using f = NewICS202()
            ' Printing is offered once the loaded period has a stored 202.
            Assert.True(f.MenuItem4.Enabled)
            Opening(Sub() CallPrivate(f, "MenuItem4_Click"))
            Dim pdf As String = BuildTargetPDFfolder("12/14/26 06:00") & "\ICS202.pdf"
            Assert.Equal("LOCATE THE AIRCRAFT", PdfField(pdf, "F006"))
            Assert.True(f.F026.Checked)
            ' This handler deletes the loaded 202, clearing its ticks and text and removing the
            ' row queried after the block.
            CallPrivate(f, "MenuItem2_Click")
            ' Nothing of the deleted 202 stays to be saved into the next one.
            Assert.False(f.F026.Checked)
            Assert.Equal("", f.F019.Text)
        End Using
        Assert.Null(Scalar("SELECT fid FROM ICS202 WHERE incident='" & mission & "'"))
    End Sub

    <Fact>
    Public Sub ICS202_ShowLoadsTheArchived202Chosen()
        OpenTestMission()
        Using f = NewICS202()
            f.ICS202Objective.Text = "LOCATE THE AIRCRAFT"
            CallPrivate(f, "ICS202Enter_Click")
        End Using
        Using f As New ICS202
            f.Show()
            f.ICPname.Text = "TEST ICP"
            ' The first selector entry loads the stored 202 even though no period was picked in
            ' this window.
            AnswerDialog(Of ICS202Selector)(Sub(d) d.ListBox1.SelectedIndex = 0, Sub() CallPrivate(f, "MenuItem3_Click"))
            Assert.Equal("LOCATE THE AIRCRAFT", f.ICS202Objective.Text)
        End Using
    End Sub

    Private Function NewICS206(medFacility As String) As ICS206
        Dim f As New ICS206
        f.Show()
        f.baseName.Text = "TEST ICP"
        f.medFacilityName.Text = medFacility
        Return f
    End Function

    <Fact>
    Public Sub ICS206_NewMedicalFacilityIsAddedForTheBase()
        Dim mission = OpenTestMission()
        Using f = NewICS206("New ...")
            ' With the New ... entry chosen the plan fields stay disabled until a facility is
            ' named.
            Assert.False(f.GroupBox1.Enabled)
            ' Types into the dialog's first text box and presses its accept button; the name comes
            ' back upper-cased and is stored as an ICS206Alias row for the base.
            Using New FormAnswerer(Sub(d)
                                       d.Controls.OfType(Of TextBox).First.Text = "Aid tent " & mission
                                       d.AcceptButton.PerformClick()
                                   End Sub)
                CallPrivate(f, "medFacilityName_Click")
            End Using
            Assert.Equal(UCase("Aid tent " & mission), f.medFacilityName.Text)
            Assert.True(f.GroupBox1.Enabled)
        End Using
        Assert.Equal(UCase("Aid tent " & mission), Scalar("SELECT MedName FROM ICS206Alias WHERE incident='" & mission & "' AND facility='TEST ICP'"))
    End Sub

    <Fact>
    Public Sub ICS206_PlanFieldsSavedOnLeavingShowForTheFacilityAndPrintOnExit()
        Dim mission = OpenTestMission()
        Dim medical As String = "MED " & mission
        Using f = NewICS206("New ...")
            ' Added straight to the list, so no naming dialog is involved.
            f.medFacilityName.Items.Add(medical)
            f.medFacilityName.Text = medical
            f.AidName1.Text = "FIRST AID TENT"
            CallPrivate(f, "AidName1_LostFocus", f.AidName1, EventArgs.Empty)
            f.HosName1.Text = "ST MARY"
            ' The hospital box shares the AidName1 handler, which saves whichever box is the
            ' sender.
            CallPrivate(f, "AidName1_LostFocus", f.HosName1, EventArgs.Empty)
            f.HosBurn1.Checked = True
            CallPrivate(f, "Checkboxes_LostFocus", f.HosBurn1, EventArgs.Empty)
        End Using
        ' A new window for the same base and facility reloads the saved fields.
        Dim g = NewICS206(medical)
        Assert.Equal("FIRST AID TENT", g.AidName1.Text)
        Assert.True(g.HosBurn1.Checked)
        CallPrivate(g, "ExitToolStripMenuItem_Click")
        ' Medical plans go to the Generic folder, named after the medical facility; a ticked box
        ' prints as X.
        Dim pdf As String = BuildTargetPDFfolder("Generic") & "\ICS206 - " & medical & ".pdf"
        Assert.Equal("ST MARY", PdfField(pdf, "HosName1"))
        Assert.Equal("FIRST AID TENT", PdfField(pdf, "AidName1"))
        Assert.Equal("X", PdfField(pdf, "HosBurn1"))
    End Sub

    <Fact>
    Public Sub ICS206_TypedBaseIsAddedToTheList()
        OpenTestMission()
        Using f As New ICS206
            f.Show()
            ' The GotFocus call comes first; then a typed base is upper-cased and added to the
            ' list on leaving.
            CallPrivate(f, "ComboBox1_GotFocus", f.baseName, EventArgs.Empty)
            f.baseName.Text = "new base"
            CallPrivate(f, "baseName_LostFocus")
            Assert.Contains("NEW BASE", f.baseName.Items.Cast(Of Object).Select(Function(i) i.ToString))
        End Using
    End Sub

    <Fact>
    Public Sub ICS207_PrintsTheChartFromTheICS203Assignments()
        Dim mission = OpenTestMission()
        ' A leader under section osc is printed as the first Operations Section Chief row of the
        ' chart.
        SQLexecute("INSERT INTO ICS203 (facility, incident, incidentDate, leader, mySection, unitType) VALUES ('TEST ICP', '" & mission & "', '2026-12-14 06:00:00', 'JONES', 'osc', 'ICS203')")
        Using f As New ICS207
            f.Show()
            f.baseName.Text = "TEST ICP"
            Opening(Sub() CallPrivate(f, "Button2_Click"))
        End Using
        Assert.Equal("JONES", PdfField(BuildTargetPDFfolder(Incident_Date) & "\ICS207.pdf", "Operations Section ChiefRow1"))
    End Sub

    <Fact>
    Public Sub ICS209_NewReportIsSavedListedLoadedAndPrinted()
        Dim mission = OpenTestMission()
        ' The period's 202 supplies the weather shown on a new 209.
        SQLexecute("INSERT INTO ICS202 (facility, incident, incidentDate, weather, objectives) VALUES ('TEST ICP', '" & mission & "', '2026-12-14 06:00:00', 'CLEAR', 'FIND')")
        Using w As New DialogWatcher(), f As New ICS209
            f.Show()
            f.ICPName.Text = "TEST ICP"
            f.beginningOpPeriod.Text = Period
            Assert.Equal("New ...", f.currentForms.Text)
            Assert.Equal("CLEAR", f.i_35.Text)
            f.i_25.Text = "NORTH RIDGE"
            f.RichTextBox7.Text = "CONTAIN"
            CallPrivate(f, "SaveToolStripMenuItem_Click")
            ' Joining the messages gives an empty string only when the save showed none.
            Assert.Equal("", String.Join(";", w.Messages))
        End Using
        Assert.Equal("TEST ICP", Scalar("SELECT facility FROM ICS209 WHERE incident='" & mission & "' AND incidentDate='2026-12-14 06:00:00'"))
        Using f As New ICS209
            f.Show()
            f.ICPName.Text = "TEST ICP"
            f.beginningOpPeriod.Text = Period
            ' The saved 209 is listed as entry 1 and loaded with the fields typed before.
            Assert.StartsWith("1 - ", f.currentForms.Text)
            Assert.Equal("NORTH RIDGE", f.i_25.Text)
            Assert.Equal("CONTAIN", f.RichTextBox7.Text)
            Opening(Sub() CallPrivate(f, "PrintToolStripMenuItem_Click"))
        End Using
        Dim pdf As String = BuildTargetPDFfolder("12/14/26 06:00") & "\ICS209_1.pdf"
        ' This remark is printed without being typed in the test; Box40 carries the RichTextBox7
        ' text.
        Assert.Equal("Our first priority is the safety of our Personnel and resources.", PdfField(pdf, "33 Life Safety And Health StatusThreat Remarks"))
        Assert.Equal("CONTAIN", PdfField(pdf, "Box40"))
    End Sub

    ''' <summary>
    ''' Selects New ..., sets the type and saves; the save opens the lead PDF, and the list then
    ''' shows the saved file name, which is returned.
    ''' </summary>
    Private Function SaveLead(f As ICS302, type As String) As String
        f.leads.Text = "New ..."
        f.LeadType.Text = type
        Opening(Sub() CallPrivate(f, "Button1_Click"))
        Return f.leads.Text
    End Function

    <Fact>
    Public Sub ICS302_NewLeadIsStoredAndPrintedThenClosedAndListed()
        ' A new incident number each run, so lead numbering starts at 1.
        Dim incident As String = "98M" & (Now.Ticks Mod 100000)
        OpenTestMission(incident)
        ' Exit colours callButton, so a button must be supplied; it ends up lime.
        Dim f As New ICS302 With {.callButton = New Button}
        f.Show()
        Assert.Equal("ICS302_1_Smoke.pdf", SaveLead(f, "Smoke"))
        Assert.Equal(incident, PdfField(BuildTargetPDFfolder("common") & "\ICS302_1_Smoke.pdf", "V001"))
        Assert.Equal("1", f.LeadNum.Text)
        ' The next lead of the same sitting takes the next number.
        Assert.Equal("ICS302_2_Sound.pdf", SaveLead(f, "Sound"))
        ' Choosing a saved lead opens its PDF, which throws here; the lead stays selected for
        ' closing.
        Try
            f.leads.Text = "ICS302_1_Smoke.pdf"
        Catch ex As ComponentModel.Win32Exception
        End Try
        ' The date dialog answered with 07:00 sets the closing time, and the save then records a
        ' date for lead 1 only.
        AnswerDialog(Of GetDate)(Sub(d) d.SelTime.Text = "07:00", Sub() CallPrivate(f, "Label6_Click"))
        CallPrivate(f, "Button1_Click")
        Assert.True(IsDate(Scalar("SELECT leadclosed FROM leads WHERE incident='" & incident & "' AND leadName='ICS302_1_Smoke.pdf'")))
        Assert.True(IsDBNull(Scalar("SELECT leadclosed FROM leads WHERE incident='" & incident & "' AND leadName='ICS302_2_Sound.pdf'")))
        ' Each filter lists the matching leads followed by New ....
        f.showClosed.Checked = True
        Assert.Equal({"ICS302_1_Smoke.pdf", "New ..."}, f.leads.Items.Cast(Of String))
        f.showOpen.Checked = True
        Assert.Equal({"ICS302_2_Sound.pdf", "New ..."}, f.leads.Items.Cast(Of String))
        ' A new lead saved after viewing a closed one is stored open.
        f.showAll.Checked = True
        Try
            f.leads.Text = "ICS302_1_Smoke.pdf"
        Catch ex As ComponentModel.Win32Exception
        End Try
        SaveLead(f, "Sound")
        Assert.True(IsDBNull(Scalar("SELECT leadclosed FROM leads WHERE incident='" & incident & "' AND leadNumber=3")))
        CallPrivate(f, "ExitToolStripMenuItem_Click")
        Assert.Equal(Color.Lime, CType(f.callButton, Button).BackColor)
    End Sub

    <Fact>
    Public Sub ICS302_SaveWithoutTypeAsksForTypeAndDate()
        OpenTestMission()
        Using f As New ICS302 With {.callButton = New Button}, w As New DialogWatcher()
            f.Show()
            f.leads.Text = "New ..."
            CallPrivate(f, "Button1_Click")
            Assert.Contains("You must enter a Lead Type and Date Received", w.Messages.Single())
        End Using
    End Sub

    <Fact>
    Public Sub ICS201_SketchIsUploadedUnderItsRowAndPrinted()
        Dim mission = OpenTestMission()
        Dim sketch As String = IO.Path.Combine(IO.Path.GetTempPath, "sketch " & mission & ".jpg")
        Using bmp As New Bitmap(20, 20)
            bmp.Save(sketch, Imaging.ImageFormat.Jpeg)
        End Using
        Using f As New ICS201
            f.Show()
            f.ICPname.Text = "TEST ICP"
            f.PeriodSelector.Text = Period
            ' PickFile answers the file dialog with the sketch path; only the file name is shown
            ' in ImageURL.
            Using New FormAnswerer(Sub(d) FormAnswerer.PickFile(d, sketch))
                CallPrivate(f, "ImageURL_Click")
            End Using
            Assert.Equal(IO.Path.GetFileName(sketch), f.ImageURL.Text)
            Opening(Sub() CallPrivate(f, "MenuItem3_Click"))
        End Using
        ' After printing, the SKETCH row's fid fetches an image 20 wide, the size of the sketch
        ' chosen.
        Dim fid = Scalar("SELECT fid FROM ICS201 WHERE incident='" & mission & "' AND type='SKETCH'")
        Using picture = Image.FromStream(getImageFromFTP(fid))
            Assert.Equal(20, picture.Width)
        End Using
        Assert.True(IO.File.Exists(BuildTargetPDFfolder("12/14/26 06:00") & "\ICS201.pdf"))
    End Sub
End Class
