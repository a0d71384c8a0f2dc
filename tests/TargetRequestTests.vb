Imports System.IO
Imports System.Reflection

Public Class TargetRequestTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own incident code and sees
    ''' only the rows it adds.
    ''' </summary>
    Private ReadOnly incident As String = "99T" & Guid.NewGuid.ToString("N").Substring(0, 5)

    ''' <summary>Opens the window for a new mission of this test's incident, as the program does.</summary>
    Private Function OpenRequests() As TargetRequest
        NewMission(incident)
        ' When NewMission leaves no incident date, today with a 12-hour period is used.
        If Incident_Date = Date.MinValue Then Incident_Date = Today : opPeriodHours = 12
        Dim f As New TargetRequest
        ' The answerer handles any dialogs that the form's load opens.
        Using New FormAnswerer()
            f.Show()
        End Using
        Return f
    End Function

    Private Sub NameTarget(f As TargetRequest, name As String)
        ' Typing New ... opens the newTarget dialog, and the answerer gives it the target name.
        Using New FormAnswerer(Sub(d) CType(d, newTarget).NewName.Text = name)
            f.TargetSelector.Text = "New ..."
        End Using
    End Sub

    <Fact>
    Public Sub OpeningListsTheMissionsTargetsInstructionsCustomersTemplatesAndCharts()
        SQLexecute("INSERT INTO Targets (incident, targetName) VALUES ('" & incident & "', 'Old bridge')")
        SQLexecute("INSERT INTO Instructions (incident, title, Instructions) VALUES ('" & incident & "', 'Email', 'Mail the photos')")
        SQLexecute("INSERT INTO Customers (incident, title, org) VALUES ('" & incident & "', 'County EM', 'County EM')")
        SQLexecute("INSERT INTO targetTemplate (resource, type, title) VALUES ('Air', 'Photo', 'Levee survey')")
        ' The chart is added only if it is missing.
        SQLexecute("INSERT INTO CHARTS (chart, ident, maxLat, minLat, maxLong, minLong) SELECT 'Test TQA', 'TQA', 40, 39, 120, 119 FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM CHARTS WHERE ident='TQA')")
        Dim f = OpenRequests()
        ' The mission list holds just this incident, in upper case.
        Assert.Equal({UCase(incident)}, f.MissionNumber.Items.Cast(Of String))
        Assert.Contains("Old bridge", f.TargetSelector.Items.Cast(Of String))
        Assert.Contains("Email", f.deliverySelector.Items.Cast(Of String))
        Assert.Contains("County EM", f.Customerselector.Items.Cast(Of String))
        Assert.Contains("Levee survey", f.objectiveSelector.Items.Cast(Of String))
        Assert.Contains("TQA", f.GridChart.Items.Cast(Of String))
        f.Close()
    End Sub

    <Fact>
    Public Sub SavingStoresTheTargetItsPhotoObjectItsImageAndTheCustomer()
        SQLexecute("INSERT INTO Customers (incident, title, org) VALUES ('" & incident & "', 'Red Cross', 'Red Cross')")
        Dim f = OpenRequests()
        NameTarget(f, "Water tower")
        ' Save stays disabled until a location is given, and leaving the latitude box checks
        ' again.
        Assert.False(f.Button1.Enabled)
        f.latDegrees.Text = "38.5" : f.longDegrees.Text = "77.25"
        CallPrivate(f, "latDegrees_LostFocus")
        Assert.True(f.Button1.Enabled)
        f.Customerselector.Text = "Red Cross" : f.Contact.Text = "Lee" : f.Desired.Text = "12/20/2026 10:00"
        Using New FormAnswerer()
            f.Button1.PerformClick()
        End Using
        ' Coordinates are stored as typed, with west positive, and the customer is stored as the
        ' organization.
        Dim fid As String = Scalar("SELECT fid FROM Targets WHERE incident='" & incident & "' AND targetName='Water tower' AND latitude=38.5 AND longitude=77.25 AND organization='Red Cross'")
        ' The photo object keeps degrees and minutes, so 38.5 becomes 38 and 30.0000.
        Assert.Equal("Photo", Scalar("SELECT objType FROM SituationObjects WHERE fid='" & fid & "' AND v02='Queued' AND v03='38' AND v04='30.0000'"))
        Assert.Equal("Lee", Scalar("SELECT contact FROM Customers WHERE incident='" & incident & "' AND title='Red Cross'"))
        ' The saved image is stored on FTP under the target's fid and is 640 pixels wide.
        Using s = getImageFromFTP(fid)
            Assert.Equal(640, Image.FromStream(s).Width)
        End Using
        ' Choosing the saved target and saving again updates the same fid row, with the new
        ' contact and a NULL received time.
        f.TargetSelector.Text = "Water tower"
        f.Received.Text = "" : f.Contact.Text = "Kim"
        Using New FormAnswerer()
            f.Button1.PerformClick()
        End Using
        Assert.Equal("Kim", Scalar("SELECT contact FROM Targets WHERE fid='" & fid & "' AND received IS NULL"))
        f.Close()
    End Sub

    <Fact>
    Public Sub AnAddressWithoutCoordinatesIsGeocoded()
        Dim f = OpenRequests()
        NameTarget(f, "City hall")
        f.Address.Text = "1 Main St" : f.City.Text = "Carson City" : f.State.Text = "NV" : f.Desired.Text = "12/20/2026 10:00"
        Using New FormAnswerer()
            CallPrivate(f, "Button1_Click", f.Button1, EventArgs.Empty, True)
        End Using
        ' Only address fields are given. The save looks the address up and stores a nonzero
        ' latitude and a full address.
        Assert.NotEqual(0.0, CDbl(Scalar("SELECT latitude FROM Targets WHERE incident='" & incident & "' AND targetName='City hall' AND fulladdressval<>''")))
        f.Close()
    End Sub

    <Fact>
    Public Sub SaveChecksTheNameTheDesiredTimeAndTheLocation()
        Dim f = OpenRequests()
        f.Desired.Text = "12/20/2026 10:00"
        ' With no target name, nothing is saved.
        CallPrivate(f, "Button1_Click", Nothing, EventArgs.Empty, True)
        Assert.Null(Scalar("SELECT id FROM Targets WHERE incident='" & incident & "'"))
        NameTarget(f, "Barn")
        ' An unparseable desired time is replaced by a date and the save stops. The next save has
        ' a name, but its address gives no position, so it reports the missing location.
        f.Address.Text = "Somewhere" : f.Desired.Text = "soon"
        CallPrivate(f, "Button1_Click", f.Button1, EventArgs.Empty, True)
        Assert.True(IsDate(f.Desired.Text))
        Assert.Null(Scalar("SELECT id FROM Targets WHERE incident='" & incident & "'"))
        Using w As New FormAnswerer()
            CallPrivate(f, "Button1_Click", f.Button1, EventArgs.Empty, True)
            Assert.Contains(w.Seen, Function(s) s.Contains("Target Barn does not have enought inforamtion to identify its location"))
        End Using
        f.Close()
    End Sub

    <Fact>
    Public Sub NewDeliveryInstructionsAreStoredAndChosenOnesFillTheForm()
        Dim f = OpenRequests()
        f.Address.Text = "2001 E Plumb Ln"
        Using New FormAnswerer(Sub(d)
                                   CType(d, newTarget).NewName.Text = "Drop box"
                                   CType(d, newTarget).instructions.Text = "Upload to the drop box"
                               End Sub)
            ' New ... on the delivery list opens the same newTarget dialog, here with a name and
            ' instructions. These are stored for the incident and copied into the form, leaving
            ' the address untouched.
            f.deliverySelector.Text = "New ..."
        End Using
        Assert.Equal("Upload to the drop box", Scalar("SELECT Instructions FROM Instructions WHERE incident='" & incident & "' AND title='Drop box'"))
        Assert.Equal("2001 E Plumb Ln", f.Address.Text)
        Assert.Equal("Upload to the drop box", f.Deliveryinstructions.Text)
        ' Clearing both the choice and the text, then picking the title again, reloads the stored
        ' instructions.
        f.deliverySelector.SelectedIndex = -1
        f.Deliveryinstructions.Text = ""
        f.deliverySelector.Text = "Drop box"
        Assert.Equal("Upload to the drop box", f.Deliveryinstructions.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub AGridCellOrTypedCoordinatesLocateTheTarget()
        SQLexecute("INSERT INTO CHARTS (chart, ident, maxLat, minLat, maxLong, minLong) SELECT 'Test TQB', 'TQB', 40, 39, 120, 119 FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM CHARTS WHERE ident='TQB')")
        Dim f = OpenRequests()
        NameTarget(f, "Grid six")
        f.SAR.Checked = True
        ' Checking SAR shows the grid box.
        Assert.True(f.GroupBox7.Visible)
        f.GridChart.Text = "TQB"
        ' TQB spans one degree each way, 40 to 39 north and 120 to 119 west, so 15-minute grids
        ' give 4 × 4 = 16 grid numbers.
        Assert.Equal(16, f.GridNumber.Items.Count)
        f.GridSection.Text = "A"
        ' Grid 006 is in the second row, 39.75 to 39.5, whose middle 39.625 is 39° 37.5′.
        f.GridNumber.Text = "006"
        Assert.Equal("39", f.latDegrees.Text)
        Assert.Equal("37.5000", f.latMinutes.Text)
        ' Grid 004 ends the first row, 119.25 to 119, whose middle 119.125 is 119° 07.5′.
        f.GridNumber.Text = "004"
        Assert.Equal("119", f.longDegrees.Text)
        Assert.Equal("07.5000", f.longMinutes.Text)
        Assert.True(f.Button1.Enabled)
        f.SAR.Checked = False : f.Photo.Checked = True
        ' Decimal degrees with blank minutes are split on focus loss. 0.75 × 60 gives 45 minutes,
        ' and the display text adds N and W.
        f.latDegrees.Text = "38.75" : f.latMinutes.Text = "" : f.longDegrees.Text = "77.5" : f.longMinutes.Text = ""
        CallPrivate(f, "latDegrees_LostFocus")
        Assert.Equal("38.75N 77.5W", f.coordinates.Text)
        Assert.Equal("45.0000", f.latMinutes.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub ChoosingATargetLoadsItAndATemplateFillsTheObjective()
        ' The target is stored with a type, resource and position, and selecting it loads these
        ' back into radio buttons and fields.
        SQLexecute("INSERT INTO Targets (incident, targetName, type, resource, address, priority, latitude, longitude, desired) VALUES ('" & incident & "', 'Dam', 'ImpactAssessment', 'Ground', '5 Lake Rd', 'High', 39.25, 119.5, '2026-12-20 10:00:00')")
        SQLexecute("INSERT INTO targetTemplate (resource, type, title, objective) VALUES ('Air', 'Photo', 'Dam check', 'Photograph the spillway')")
        Dim f = OpenRequests()
        f.TargetSelector.Text = "Dam"
        Assert.True(f.impactAssesssment.Checked And f.GroundResource.Checked)
        Assert.Equal("5 Lake Rd", f.Address.Text)
        Assert.Equal("High", f.Priority.Text)
        Assert.Equal("12/20/2026 10:00", f.Desired.Text)
        ' Latitude 39.25 gives 15 minutes. The desired time is shown as month/day/year and
        ' hours:minutes.
        Assert.Equal("15.0000", f.latMinutes.Text)
        f.objectiveSelector.Text = "Dam check"
        Assert.Equal("Photograph the spillway", f.objective.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub ASpreadsheetSavedAsCsvIsImportedAndTheResultsWritten()
        Dim sheet As String = Path.Combine(Path.GetTempPath, incident & ".xlsx")
        Dim results As String = Path.Combine(Path.GetTempPath, incident & "-out.csv")
        File.WriteAllText(sheet, "")
        ' The picked file is an empty .xlsx, and its CSV twin beside it holds a header and two
        ' rows. One row has N/W suffixes and a # in its name; the other uses signed numbers.
        File.WriteAllText(Path.ChangeExtension(sheet, ".csv"), "Name,Latitude,Longitude,Priority,Expected,Notes" & vbCrLf & "Bridge #4,38.5N,77.25W,High,,x" & vbCrLf & "Pier,38.6,-77.3,Low,12/20/2026 11:00,y" & vbCrLf)
        Dim f = OpenRequests()
        ' Turning on this option makes the import write a results CSV at the end.
        f.ShowUpdateCSVAtEndToolStripMenuItem.PerformClick()
        ' Save dialogs get the results path, and open dialogs get the sheet.
        Using w As New FormAnswerer(Sub(d) FormAnswerer.PickFile(d, If(d.Text.StartsWith("Save"), results, sheet)))
            Try
                f.CreateFromCSVListToolStripMenuItem.PerformClick()
            Catch ex As ComponentModel.Win32Exception ' the results file, written, is opened last: Mono here opens none
            End Try
            Assert.Contains(w.Seen, Function(t) t.StartsWith("fieldMapper"))
        End Using
        ' The # is dropped from the name, 77.25W becomes 77.25, and the signed -77.3 is stored as
        ' 77.3.
        Assert.Equal(77.25, CDbl(Scalar("SELECT longitude FROM Targets WHERE incident='" & incident & "' AND targetName='Bridge 4' AND priority='High'")))
        Assert.NotNull(Scalar("SELECT id FROM Targets WHERE incident='" & incident & "' AND targetName='Pier' AND ROUND(latitude, 2)=38.6 AND ROUND(longitude, 2)=77.3"))
        Dim lines = File.ReadAllLines(results)
        ' The results file holds a header and one line per imported row, with Pier last.
        Assert.Equal(3, lines.Length)
        Assert.StartsWith("Pier,", lines(2))
        f.Close()
    End Sub

    <Fact>
    Public Sub MenuJobsListClearWriteExplainAndCarryTheContact()
        Dim sheet As String = Path.Combine(Path.GetTempPath, incident & "-current.csv")
        SQLexecute("INSERT INTO Targets (incident, targetName) VALUES ('" & incident & "', 'Old mill')")
        Dim f = OpenRequests()
        ' Every file dialog is given the current-targets path.
        Using w As New FormAnswerer(Sub(d) FormAnswerer.PickFile(d, sheet))
            f.ShowExistingTargetsToolStripMenuItem.PerformClick()
            f.SpreadsheetRequirementsToolStripMenuItem.PerformClick()
            f.ClearActiveTargetListToolStripMenuItem.PerformClick()
            ' Because the list was cleared, the written spreadsheet holds only the header line.
            f.CreateSpreadsheetFormCurrentTargetsToolStripMenuItem.PerformClick()
            Assert.Contains(w.Seen, Function(t) t.Contains("Old mill"))
            Assert.Contains(w.Seen, Function(t) t.Contains("NAME, AIR/GND"))
        End Using
        Assert.Equal({"NAME,AIR/GND,TYPE,ADDRESS,CITY,STATE,CUSTOMER,PRIORITY,LATITUDE,LONGITUDE,SECTOR,OBJECTIVE,ACCURACY,DESIRED"}, File.ReadAllLines(sheet))
        ' The contact given between the focus events survives Clear Form, which empties the
        ' address.
        CallPrivate(f, "Contact_GotFocus", f.Contact, EventArgs.Empty)
        f.Contact.Text = "Kim"
        CallPrivate(f, "contact_LostFocus", f.Contact, EventArgs.Empty)
        f.Address.Text = "2 Elm St"
        f.ClearFormToolStripMenuItem.PerformClick()
        Assert.Equal("", f.Address.Text)
        Assert.Equal("Kim", f.Contact.Text)
        ' Exit disposes the form.
        f.ExitToolStripMenuItem.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub TheSortieBoardListsAndShowsSortiesChecksInTheCrewAndOpensTheTaskingOrder()
        NewMission(incident)
        Incident_Date = #12/15/2026 06:00:00 AM# : opPeriodHours = 12
        ' S-1 has a release status, a pilot and a crew, while S-2 has only a number.
        SQLexecute("INSERT INTO sorties (wing, mission, opPeriod, sortie, etd, asset, pilotName, pilotID, crew, departure, status) VALUES ('" & WingID & "', '" & incident & "', '" & CStr(Incident_Date) & "', 'S-1', '12/15/2026 08:30', 'N123CP', 'Smith, John A', '123456', 'Doe, Jane B (234567)', 'KCXP', 'Released')")
        SQLexecute("INSERT INTO sorties (wing, mission, opPeriod, sortie) VALUES ('" & WingID & "', '" & incident & "', '" & CStr(Incident_Date) & "', 'S-2')") ' no ETD yet
        ' This asset has no sortie, so the location tool opens the sortie board.
        SQLexecute("INSERT INTO Assets (organization, assetCallSign, assetID) VALUES ('" & myOrganization & "', 'CAP" & incident & "', 'N" & incident & "')")
        Dim report As New AssetLocationTool
        report.AssetID.Text = "CAP" & incident
        Using w As New FormAnswerer()
            CallPrivate(report, "AssetID_LostFocus")
            Assert.Contains(w.Seen, Function(t) t.StartsWith("SortieManager"))
        End Using
        Dim f As New SortieManager
        f.Show()
        ' Sorties are listed in order, with a New... entry last.
        Assert.Equal({"S-1", "S-2", "New..."}, f.sortieList.Items.Cast(Of String))
        f.sortieList.SelectedIndex = 0
        ' Selecting S-1 shows the crew text and enters the pilot and crew in ICS211. Each name is
        ' split from the number in parentheses, and the pilot gets a Pilot qualification.
        Assert.Equal("Doe, Jane B (234567)", f.Crew.Text)
        Assert.Equal("Smith, John A", Scalar("SELECT name FROM ICS211 WHERE capid=123456 AND incident='" & incident & "' AND qualification LIKE 'Pilot%'"))
        Assert.Equal("Doe, Jane B", Scalar("SELECT name FROM ICS211 WHERE capid=234567 AND incident='" & incident & "'"))
        f.ShowLocalSortieManagerToolStripMenuItem.PerformClick()
        ' The local manager option hides Panel2.
        Assert.False(f.Panel2.Visible)
        Using w As New FormAnswerer()
            ' The tasking order opens the target request window.
            f.TaskingOrderToolStripMenuItem.PerformClick()
            Assert.Contains(w.Seen, Function(t) t.StartsWith("TargetRequest"))
        End Using
        f.MinimizeToolStripMenuItem.PerformClick() ' no window manager under Xvfb keeps it minimised
        f.ExitToolStripMenuItem.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub
End Class
