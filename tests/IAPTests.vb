Imports iTextSharp.text.pdf

''' <summary>
''' Each test opens the window through OpenIAP and calls its private handlers by name, so the
''' handler names passed as strings must match the form's methods.
''' </summary>
Public Class IAPTests
    ''' <summary>A mission with a command post, opened in the IAP window on its first 12-hour period.</summary>
    Private Function OpenIAP() As IAP
        ' Now.Ticks Mod 100000 gives each run its own mission, for example ticks ending in 04217
        ' give 99M4217, so rows left by earlier runs are not seen.
        Dim name = NewMission("99M" & Now.Ticks Mod 100000)
        Incident_Date = #12/14/2026 06:00#
        opPeriodHours = 12
        thisBaseName = "NORTH ICP"
        myDocumentFolder = IO.Path.Combine(IO.Path.GetTempPath(), name)
        IO.Directory.CreateDirectory(myDocumentFolder)
        SQLexecute("INSERT INTO Facilities (facilityName, facilityType, facilityLocation, incident) VALUES ('NORTH ICP', 'ICP', 'Reno', '" & name & "')")
        Dim f As New IAP
        f.Show()
        ' The item text follows from Incident_Date and opPeriodHours set above: 06:00 plus 12
        ' hours gives 18:00 on the same day.
        f.PeriodSelector.SelectedItem = "12/14/26 06:00 to 12/14/26 18:00"
        f.ICPName.SelectedItem = "NORTH ICP"
        Return f
    End Function

    ''' <summary>
    ''' Period folder for the first period, the same date OpenIAP sets, with a trailing backslash so
    ''' file names can be appended.
    ''' </summary>
    Private Shared Function Folder() As String
        Return BuildTargetPDFfolder(#12/14/2026 06:00#) & "\"
    End Function

    ''' <summary>
    ''' Raises GotFocus, sets the text, then raises LostFocus, as a user's edit would; the handler
    ''' prefix need not match the box, since IncludeDoc2 and Desc2 are saved through the IncludeDoc1
    ''' handlers.
    ''' </summary>
    Private Shared Sub Edit(f As IAP, box As TextBox, text As String, handler As String)
        CallPrivate(f, handler & "_GotFocus", box, EventArgs.Empty)
        box.Text = text
        CallPrivate(f, handler & "_LostFocus", box, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub OpenShowsTheListsAndTheSettingsSavedThere()
        Dim f = OpenIAP()
        Assert.Equal(159, f.RadarList.Items.Count)
        Assert.True(f.Panel1.Enabled)
        Assert.Equal({"NORTH ICP"}, f.supportBases)
        Edit(f, f.LocalICAO, "KRNO", "LocalICAO")
        Edit(f, f.IncludeDoc2, "/tmp/extra.pdf", "IncludeDoc1")
        Edit(f, f.Desc2, "Extra pages", "IncludeDoc1")
        f.Close()
        ' A fresh window with no period chosen starts with Panel1 disabled, and the three edited
        ' values come back, showing the LostFocus handlers saved them.
        f = New IAP
        f.Show()
        Assert.False(f.Panel1.Enabled)
        Assert.Equal({"KRNO", "/tmp/extra.pdf", "Extra pages"}, {f.LocalICAO.Text, f.IncludeDoc2.Text, f.Desc2.Text})
        f.Close()
    End Sub

    <Fact>
    Public Sub FormsArePrintedOrTheirWindowsOffered()
        Dim f = OpenIAP()
        ' With no internet the weather box cannot be filled, which gives the fourth message
        ' checked below.
        internetAvailable = False
        SQLexecute("INSERT INTO ICS206Alias (incident, facility, MedName) VALUES ('" & myMissionName & "', 'NORTH ICP', 'ST MARY')")
        Using w As New DialogWatcher(DialogResult.Cancel, DialogResult.Cancel, DialogResult.Cancel, DialogResult.OK)
            f.IncludeICS203.Checked = True
            f.IncludeICS207.Checked = True
            f.IncludeICS201.Checked = True
            f.IncludeICS205.Checked = True
            f.includeICS208.Checked = True
            f.IncludeWeather.Checked = True
            f.IncludeICS206.Checked = True
            ' Takes the three characters after "The is no ICS ", which is 14 characters long, so a
            ' message containing "The is no ICS 205" yields "ICS 205".
            Assert.Equal({"ICS 201", "ICS 205", "ICS 208"}, w.Messages.Take(3).Select(Function(m) m.Substring(m.IndexOf("The is no ICS ") + 14, 3)).Select(Function(n) "ICS " & n))
            Assert.Contains("internet connection is required", w.Messages(3))
        End Using
        Assert.True(IO.File.Exists(Folder() & "ICS203.pdf") AndAlso IO.File.Exists(Folder() & "ICS207.pdf"))
        ' The period's ICS 202, found in the archive, is printed for the plan.
        SQLexecute("INSERT INTO ICS202 (facility, incident, incidentDate, startTime, objectives, fid) VALUES ('NORTH ICP', '" & myMissionName & "', '2026-12-14 06:00:00', '2026-12-14 06:00:00', 'LOCATE THE AIRCRAFT', '" & myMissionName & "')")
        f.IncludeICS202.Checked = True
        Assert.True(f.IncludeICS202.Checked AndAlso IO.File.Exists(Folder() & "ICS202.pdf"))
        ' The three forms whose prompt was cancelled, and the weather box after its message, end
        ' up unchecked.
        Assert.False(f.IncludeICS201.Checked Or f.IncludeICS205.Checked Or f.includeICS208.Checked Or f.IncludeWeather.Checked)
        ' MedFacilities lists the ICS206Alias row inserted for this post.
        Assert.Equal({"ST MARY"}, f.MedFacilities.Items.Cast(Of Object))
        f.EditMedicalPlanICS206ToolStripMenuItem.PerformClick()
        Dim plan = Application.OpenForms.OfType(Of ICS206).Single()
        plan.Close()
        f.Close()
    End Sub

    <Fact>
    Public Sub TaskingsLeadsAndDebriefsArePrinted()
        Dim f = OpenIAP()
        Dim m = myMissionName
        SQLexecute("INSERT INTO taskRequests (facility, incident, shortName, dueDTG, TaskNo) VALUES ('NORTH ICP', '" & m & "', 'GRID7', '14DEC20261000', 7)")
        SQLexecute("INSERT INTO sorties (facility, incident, sortie, task, results, atd, ata) VALUES ('NORTH ICP', '" & m & "', '12', '7', 'Nothing seen', '2026-12-13 20:00:00', '2026-12-13 23:00:00')")
        Using w As New DialogWatcher()
            f.Leads.Checked = True
            ' The first check finds no open lead and shows a message; after this row is added the
            ' second check shows none, since only two messages arrive in all.
            SQLexecute("INSERT INTO leads (facility, incident, fid, closed) VALUES ('NORTH ICP', '" & incident_Numbers(0) & "', '" & m & "L1', 0)")
            f.Leads.Checked = True
            f.IncludeTaskings.Checked = True
            ' Unchecking taskings does not remove the TaskingOrder PDF already written, as the
            ' file check after the block shows.
            f.IncludeTaskings.Checked = False
            f.IncludeDebriefs.Checked = True
            Assert.Equal(2, w.Messages.Count)
            Assert.Contains("There are no open leads", w.Messages(0))
            Assert.Contains("1 Tasking Orders have been added", w.Messages(1))
        End Using
        Assert.True(IO.File.Exists(Folder() & "TaskingOrder_GRID7.pdf"))
        ' Lead forms go to the folder for an empty date, not to the period folder.
        Assert.NotEmpty(IO.Directory.GetFiles(BuildTargetPDFfolder(""), "ICS302L-*"))
        Dim debriefs As New PdfReader(Folder() & "SortieResults.pdf")
        ' Sortie 12 is printed zero-padded to four digits as 0012.
        Assert.Equal("0012", debriefs.AcroFields.GetField("SortieRow1"))
        debriefs.Close()
        f.Close()
    End Sub

    <Fact>
    Public Sub BuildMergesTheCoverTheIncludedPagesAndTheEnd()
        Dim f = OpenIAP()
        SQLexecute("INSERT INTO ICS203 (facility, incident, incidentDate, unitType, mySection, leader) VALUES ('NORTH ICP', '" & myMissionName & "', '2026-12-14 06:00:00', 'ICS203', 'IC', 'ADA ABLE')")
        ' A JPEG named Search area.jpg in the period folder gives the one map page counted below.
        Using map As New Bitmap(300, 200), jpg As New IO.FileStream(BuildTargetPDFfolder(Incident_Date) & "\Search area.jpg", IO.FileMode.Create)
            map.Save(jpg, Imaging.ImageFormat.Jpeg)
        End Using
        f.IncludeDoc1.Text = Application.StartupPath & "\END OF IAP.pdf"
        f.Desc1.Text = "Closing page"
        f.IncludeFile1.Checked = True
        f.IncludeICS203.Checked = True
        f.IncludeMap.Checked = True
        f.Bases.Checked = True
        ' The build handler writes IAP.pdf and the cover and closes the window.
        CallPrivate(f, "Button1_Click")
        Assert.True(f.IsDisposed)
        Dim iap As New PdfReader(myDocumentFolder & "\IAP.pdf")
        ' cover 1, ICS 203 4, map 1, facilities 3, attached 1, end 1
        Assert.Equal(11, iap.NumberOfPages)
        iap.Close()
        Dim cover As New PdfReader(Folder() & "IAPcover.pdf")
        Assert.Equal({myMissionName, "NORTH ICP", "06:00 12/14/2026", "18:00 12/14/2026", "Closing page"},
                     {"IncidentName", "IncidentType", "PeriodFrom", "PeriodTo", "Desc1"}.Select(Function(k) cover.AcroFields.GetField(k)))
        ' The cover's ICS203 field is filled because that form was included.
        Assert.NotEqual("", cover.AcroFields.GetField("ICS203"))
        cover.Close()
    End Sub
End Class
