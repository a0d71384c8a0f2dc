Imports iTextSharp.text.pdf

''' <summary>
''' Asset IDs and tail numbers are built from the end of the mission name that NewMission returns,
''' so each test's rows are tied to its own mission.
''' </summary>
Public Class AssetsTests
    ''' <summary>A mission of the database, opened as the main window does after Login, with a staging area.</summary>
    Private Shared Function OpenAssetsMission() As String
        ' The shared wing and organization are set before NewMission runs. Later asserts filter
        ' Assets, vehicles and iToolBoxAssets by wing or state NV.
        WingID = "NV" : myWing = "NV" : myOrganization = "CAP"
        ' The mission number is 99M followed by four hex characters from a new GUID, so each call
        ' asks for a different mission.
        Dim name As String = NewMission("99M" & Guid.NewGuid.ToString("N").Substring(0, 4))
        ' This seeds a staging facility of type SA named RENO STAGING, which OpenICS218 selects by
        ' name. The two cloud columns hold the coordinate pair; the new-staging-area test reads
        ' its latitude back from facilityCloudName.
        SQLexecute("INSERT INTO Facilities (incident, facilityName, facilityType, facilityCloudName, facilityCloudUserName) VALUES ('" & name & "', 'RENO STAGING', 'SA', '39.5', '-119.8')")
        Return name
    End Function

    ''' <summary>Opens ICS218 on the period that starts at Incident_Date.</summary>
    Private Shared Function OpenICS218() As ICS218
        Dim f As New ICS218
        f.Show()
        ' This builds the period text the selector lists: start and end in MM/dd/yyyy HH:mm,
        ' joined by " to ". For example, 12/14/2026 06:00 with 12 hours gives "12/14/2026 06:00 to
        ' 12/14/2026 18:00".
        Dim period As String = Format(Incident_Date, "MM/dd/yyyy HH:mm") & " to " & Format(DateAdd(DateInterval.Hour, opPeriodHours, Incident_Date), "MM/dd/yyyy HH:mm")
        f.PeriodSelector.SelectedItem = period
        ' Setting SelectedItem to a text the list lacks leaves the selection unchanged, so this
        ' assert stops the test before any check-in on a wrong period.
        Assert.Equal(period, f.PeriodSelector.Text)
        ' A staging area must be chosen, or check-in is refused, as
        ' ICS218StagingAreaChecksAndNewStagingArea shows.
        f.vehLocation.Text = "RENO STAGING"
        Return f
    End Function

    ''' <summary>
    ''' This fills the aircraft fields and runs the form's private Enter handler through
    ''' CallPrivate, the path a button click takes. Callers wrap it in a DialogWatcher when a prompt
    ''' or warning is expected.
    ''' </summary>
    Private Shared Sub CheckInAircraft(f As ICS218, tail As String)
        f.TailNumber.Text = tail
        f.ACtype.Text = "C182"
        f.ACseats.Text = "4"
        f.CAPflight.Text = "4521"
        f.ACbase.Text = "RTS"
        CallPrivate(f, "ACenter_Click")
    End Sub

    <Fact>
    Public Sub ICS218ChecksAnAircraftInListsItAndSignsItOut()
        Dim mission = OpenAssetsMission()
        Dim f = OpenICS218()
        Dim tail As String = "N" & Right(mission, 5)
        ' The new tail is not in the default asset listing, so the form asks exactly once.
        ' Answering Yes lets it add the aircraft, which the asserts below then find in
        ' iToolBoxAssets and Assets.
        Using w As New DialogWatcher(DialogResult.Yes)
            CheckInAircraft(f, tail)
            Assert.Contains("not currently in your default asset listing", w.Messages.Single())
        End Using
        ' The check-in row is keyed by mission, period start as MYSQLdate formats it, and the tail
        ' stored as number.
        Dim key = "incident='" & mission & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' AND number='" & tail & "'"
        ' aircraft is 1 for an aircraft row; the vehicle test expects 0 for a vehicle.
        Assert.Equal(1, CInt(Scalar("SELECT aircraft FROM ICS218 WHERE " & key)))
        Assert.Equal("RENO STAGING", Scalar("SELECT stagingArea FROM ICS218 WHERE " & key))
        ' The trailing % on assetID and on state or wing matches any characters after the stored
        ' values; Trim does the same for the returned model.
        Assert.NotNull(Scalar("SELECT id FROM iToolBoxAssets WHERE assetID LIKE '" & tail & "%' AND state LIKE 'NV%'"))
        Assert.Equal("C182", Trim(Scalar("SELECT model FROM Assets WHERE assetID LIKE '" & tail & "%' AND wing LIKE 'NV%'")))
        Assert.Contains(tail, f.CheckedIn.Text)

        ' Entering the checked-in aircraft again updates its row.
        f.TailNumber.Text = tail : f.ACtype.Text = "C182" : f.ACseats.Text = "2" : f.vehLocation.Text = "RENO STAGING"
        CallPrivate(f, "ACenter_Click")
        ' COUNT and MAX in one string show that re-entering kept a single row and stored the new
        ' seat count, giving "1 2".
        Assert.Equal("1 2", Scalar("SELECT CONCAT(COUNT(*), ' ', MAX(seats)) FROM ICS218 WHERE " & key))

        f.TailNumber.Text = tail
        ' Signing out by tail fills checkout on the same row rather than deleting it.
        CallPrivate(f, "ACsignOut_Click")
        Assert.False(IsDBNull(Scalar("SELECT checkout FROM ICS218 WHERE " & key)))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ICS218ChecksAVehicleInAndTheVehicleRecordIsEdited()
        Dim mission = OpenAssetsMission()
        Dim f = OpenICS218()
        ' RadioButton4 puts the form in vehicle mode; the aircraft part below switches with
        ' RadioButton3.
        f.RadioButton4.Checked = True
        f.vehLicense.Text = "TST" & Right(mission, 4)
        f.vehMake.Text = "Ford"
        f.vehModel.Text = "E350"
        f.vehType.Text = "Cargo Van"
        f.vehState.Text = "NV"
        f.vehSeats.Text = "5"
        f.vehLocation.Text = "RENO STAGING"
        f.availableSelector.SelectedIndex = 0
        CallPrivate(f, "vehEnter_Click")
        Dim license = "TST" & Right(mission, 4)
        ' One vehicle entry is checked in three places: an ICS218 row with aircraft 0, an Assets
        ' row of type Vehicle, and a vehicles row for wing NV.
        Assert.Equal(0, CInt(Scalar("SELECT aircraft FROM ICS218 WHERE incident='" & mission & "' AND number='" & license & "'")))
        Assert.Equal("Vehicle", Scalar("SELECT assetType FROM Assets WHERE assetID='" & license & "'"))
        Assert.Equal("Cargo Van", Scalar("SELECT type FROM vehicles WHERE license='" & license & "' AND wing='NV'"))
        Assert.Contains(license, f.VehCheckedIn.Text)

        f.vehLicense.Text = license
        CallPrivate(f, "vehSignOut_Click")
        Assert.False(IsDBNull(Scalar("SELECT checkout FROM ICS218 WHERE incident='" & mission & "' AND number='" & license & "'")))

        ' File > Vehicle Info lists the wing's vehicles; the detail dialog's Update stores the edit.
        Dim listed As Boolean
        ' As used here, AnswerDialog's first argument handles the dialog of the given type and its
        ' second opens it. The inner call answers vehicleDetail, which opens when the license is
        ' selected in the list.
        AnswerDialog(Of vehicleselect)(Sub(sel)
                                        listed = sel.Licenses.Items.Contains(license)
                                        AnswerDialog(Of vehicleDetail)(Sub(d)
                                                                        d.colors.Text = "WHITE"
                                                                        d.DialogResult = DialogResult.OK
                                                                    End Sub, Sub() sel.Licenses.SelectedItem = license)
                                        ' Cancel closes the list only after the detail dialog's OK
                                        ' has stored the colour.
                                        sel.DialogResult = DialogResult.Cancel
                                    End Sub, Sub() CallPrivate(f, "VehicleInfoToolStripMenuItem_Click"))
        Assert.True(listed)
        Assert.Equal("WHITE", Scalar("SELECT color FROM vehicles WHERE license='" & license & "'"))

        ' In aircraft mode the dialog lists the wing's tails (stored as the console stores them) and
        ' aircraftDetails' Update stores the edit and keeps the stored type, listed from the seeded acfGrp.
        Dim tail = "N" & Right(mission, 4)
        ' The aircraft row is inserted directly for wing NV, so the aircraft-mode list has a tail
        ' to offer.
        SQLexecute("INSERT INTO Aircraft (tail, type, CAPFlight, HomeBase, corporate, wing) VALUES ('" & tail & "', 'C182', '4521', 'RTS', 1, 'NV')")
        f.RadioButton3.Checked = True
        AnswerDialog(Of vehicleselect)(Sub(sel)
                                        AnswerDialog(Of aircraftDetails)(Sub(d)
                                                                          d.Burn.Text = "14.2" : d.colors.Text = "WHITE/GREEN" : d.cruise.Text = "125"
                                                                          ' The assert below expects ticking equipment item 9
                                                                          ' to store 1 in the signal column.
                                                                          d.ACequipment.SetItemChecked(9, True)
                                                                          d.DialogResult = DialogResult.OK
                                                                      End Sub, Sub() sel.Licenses.SelectedItem = tail)
                                        sel.DialogResult = DialogResult.Cancel
                                    End Sub, Sub() CallPrivate(f, "VehicleInfoToolStripMenuItem_Click"))
        ' signal is quoted with backticks because it is a reserved word in MySQL.
        Dim aircraft = SQLquery("SELECT burn, color, cruise, `signal`, type FROM aircraft WHERE tail='" & tail & "'").Tables(0).Rows(0)
        Assert.Equal("14.2 WHITE/GREEN 125 1 C182", aircraft(0) & " " & aircraft(1) & " " & aircraft(2) & " " & aircraft(3) & " " & aircraft(4))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ICS218StagingAreaChecksAndNewStagingArea()
        Dim mission = OpenAssetsMission()
        Dim f = OpenICS218()
        ' Clearing the staging area must make check-in refuse with one message and store nothing.
        f.vehLocation.SelectedIndex = -1
        Using w As New DialogWatcher()
            CheckInAircraft(f, "N1111C")
            Assert.Contains("You must select or enter the check-in staging area", w.Messages.Single())
        End Using
        Assert.Null(Scalar("SELECT id FROM ICS218 WHERE incident='" & mission & "'"))

        Using w As New DialogWatcher()
            ' Queued inputs answer the form's input prompts in order. "north lot" names the new
            ' area, which the combo then shows as "NORTH LOT".
            w.Inputs.Enqueue("north lot")
            f.vehLocation.SelectedItem = "New ..."
            Assert.Equal("NORTH LOT", f.vehLocation.Text)
            ' "x" and "y" are not numbers, so leaving the field reports that coordinates are
            ' needed and stores no facility.
            w.Inputs.Enqueue("x") : w.Inputs.Enqueue("y")
            CallPrivate(f, "vehLocation_LostFocus")
            Assert.Contains("cannot be entered without the coordinates", w.Messages.Single())
            ' A numeric pair lets the new area be stored as an SA facility of this mission, with
            ' the latitude in facilityCloudName.
            w.Inputs.Enqueue("39.5") : w.Inputs.Enqueue("-119.8")
            CallPrivate(f, "vehLocation_LostFocus")
        End Using
        Assert.Equal("39.5", Scalar("SELECT facilityCloudName FROM Facilities WHERE incident='" & mission & "' AND facilityName='NORTH LOT' AND facilityType='SA'"))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ICS218PrintsAircraftAndVehiclesAndRemovesAssets()
        Dim mission = OpenAssetsMission()
        Dim f = OpenICS218()
        ' Answering No keeps the tail out of the default listing; the check-in itself still
        ' happens.
        Using w As New DialogWatcher(DialogResult.No)
            CheckInAircraft(f, "N5432C")
        End Using
        Dim pdf As String
        Using w As New DialogWatcher()
            ' PrintICS218 returns the merged file's path and must raise no messages.
            pdf = PrintICS218(f.vehLocation.Text, mission, True, Incident_Date)
            Assert.Empty(w.Messages)
        End Using
        Assert.True(IO.File.Exists(pdf))
        ' The merged file keeps the pages' text but not their form fields: the page is read back.
        Dim reader As New PdfReader(IMUdbPath & WingID & "\" & mission & "\" & Format(Incident_Date, "dd MMM yy") & "\ICS218-Page 2.pdf")
        Assert.Equal("N5432C", reader.AcroFields.GetField("Vehicle License or ID NoRow1"))
        Assert.Equal("C182", reader.AcroFields.GetField("Vehicle or Equipment MakeRow1"))
        reader.Close()

        AnswerDialog(Of DeleteAsset)(Sub(d)
                                      ' The delete dialog lists entries as "tail - AC". Ticking
                                      ' one and pressing Button1 removes its ICS218 row.
                                      d.checkList.SetItemChecked(d.checkList.Items.IndexOf("N5432C - AC"), True)
                                      d.Button1.PerformClick()
                                  End Sub, Sub() CallPrivate(f, "SelectedVehicleaircraftToolStripMenuItem_Click"))
        Assert.Null(Scalar("SELECT id FROM ICS218 WHERE incident='" & mission & "'"))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub MissionAssetManagerAddsUpdatesChecksInAndRemovesAnAsset()
        Dim mission = OpenAssetsMission()
        ' Airport ZZT is inserted only when missing, so reruns do not add duplicates. Its
        ' latitude, 39.5, is what the new asset is expected to take.
        If dataEOF(SQLquery("SELECT ident FROM PUBARPTS WHERE ident='ZZT'")) Then SQLexecute("INSERT INTO PUBARPTS (ident, latitude, longitude) VALUES ('ZZT', 39.5, 119.75)")
        Dim tail As String = "N" & Right(mission, 4) & "T"
        Dim f As New MissionAssetManager
        f.Show()
        CallPrivate(f, "Grid_CellClick", f.Grid, New DataGridViewCellEventArgs(0, 0))
        Using w As New DialogWatcher()
            f.AssetID.Text = tail
            CallPrivate(f, "AddAsset_Click")
            ' With only an ID entered, the add is refused with a single message.
            Assert.Contains("You must enter values", w.Messages.Single())
        End Using
        f.Assettype.Text = "Aircraft"
        f.AssetModel.Text = "C172"
        ' Home base KZZT resolves to airport ZZT. The asserts expect latitude 39.5 from PUBARPTS
        ' and ZZT, without the K, in the grid's fifth column.
        f.AssetHomeBase.Text = "KZZT"
        CallPrivate(f, "AddAsset_Click")
        Assert.Equal(39.5, CDbl(Scalar("SELECT latitude FROM Assets WHERE assetID='" & tail & "'")))
        ' Adding an asset also checks it in for the mission as an aircraft.
        Assert.Equal(1, CInt(Scalar("SELECT aircraft FROM ICS218 WHERE incident='" & mission & "' AND asset='" & tail & "'")))
        Dim row = f.Grid.Rows.Cast(Of DataGridViewRow).Single(Function(g) CStr(g.Cells(0).Value) = tail)
        Assert.Equal("ZZT", row.Cells(4).Value)

        ' Selecting the asset's row before AddAsset_Click makes the click change that asset; the
        ' model becomes C182.
        CallPrivate(f, "Grid_CellClick", f.Grid, New DataGridViewCellEventArgs(0, row.Index))
        f.AssetModel.Text = "C182"
        CallPrivate(f, "AddAsset_Click")
        Assert.Equal("C182", Scalar("SELECT model FROM Assets WHERE assetID='" & tail & "'"))
        ' A home base that is not in the airport table keeps the coordinates typed for it.
        row = f.Grid.Rows.Cast(Of DataGridViewRow).Single(Function(g) CStr(g.Cells(0).Value) = tail)
        CallPrivate(f, "Grid_CellClick", f.Grid, New DataGridViewCellEventArgs(0, row.Index))
        f.AssetHomeBase.Text = "Ranch strip" : f.latitude.Text = "40.25" : f.longitude.Text = "118.5"
        CallPrivate(f, "AddAsset_Click")
        ' The typed coordinates are kept, so the concatenation reads "40.25 118.5".
        Assert.Equal("40.25 118.5", Scalar("SELECT CONCAT(latitude, ' ', longitude) FROM Assets WHERE assetID='" & tail & "'"))

        row = f.Grid.Rows.Cast(Of DataGridViewRow).Single(Function(g) CStr(g.Cells(0).Value) = tail)
        CallPrivate(f, "Grid_CellClick", f.Grid, New DataGridViewCellEventArgs(0, row.Index))
        ' Yes answers the removal confirmation; afterwards no Assets row remains.
        Using w As New DialogWatcher(DialogResult.Yes)
            CallPrivate(f, "RemoveAsset_Click")
        End Using
        Assert.Null(Scalar("SELECT id FROM Assets WHERE assetID='" & tail & "'"))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ToolboxAssetsChecksInTickedAssetsAndRemovesUnticked()
        Dim mission = OpenAssetsMission()
        ' A per-mission organization keeps the two seeded iToolBoxAssets rows apart from other
        ' runs. Rows.Count - 1 leaves out the grid's blank new row.
        myOrganization = "CAP" & Right(mission, 4)
        SQLexecute("INSERT INTO iToolBoxAssets (organization, state, assetType, assetID, assetModel) VALUES ('" & myOrganization & "', 'NV', 'aircraft', 'N7001C', 'C172'), ('" & myOrganization & "', 'NV', 'Vehicle', 'VAN7', 'E350')")
        Dim f As New ICS_ToolboxAssets
        f.Show()
        Assert.Equal(2, f.Grid.Rows.Count - 1)
        ' The private aircraft method ticks only the aircraft row: the first cell becomes True and
        ' the vehicle's stays Nothing.
        CallPrivate(f, "aircraft")
        Assert.Equal({True, Nothing}, f.Grid.Rows.Cast(Of DataGridViewRow).Take(2).Select(Function(g) g.Cells(0).Value).ToArray())
        ' After these two label clicks both rows are expected ticked, and Button1 checks both in
        ' for the current mission and period.
        CallPrivate(f, "Label2_Click")
        CallPrivate(f, "Label1_Click")
        CallPrivate(f, "Button1_Click")
        Dim checkedIn = "SELECT count(*) FROM ICS218 WHERE incident='" & incident_Numbers(0) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "'"
        Assert.Equal(2, CInt(Scalar(checkedIn)))
        Assert.True(CBool(f.Grid.Item(0, 0).Value) And CBool(f.Grid.Item(0, 1).Value))

        ' This label sequence leaves only the vehicle checked in. Button1 drops the unticked
        ' aircraft from ICS218 and from Assets.
        CallPrivate(f, "Label2_Click")
        CallPrivate(f, "Label4_Click")
        CallPrivate(f, "Button1_Click")
        Assert.Equal(1, CInt(Scalar(checkedIn)))
        Assert.Null(Scalar("SELECT id FROM Assets WHERE assetID='N7001C'"))
        f.Dispose()
    End Sub
End Class
