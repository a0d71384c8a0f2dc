''' <summary>
''' Lists, adds, updates and removes the current organization and wing's records in the Assets
''' table, and logs each saved asset in the ICS218 table for the current mission. refreshAssets
''' fills the grid with a blank first row followed by one row per asset. Clicking a row copies its
''' cells into the edit panel and locks the grid. AddAsset_Click then inserts or updates the record
''' and registers it in ICS218, and finally calls refreshAssets, which hides the panel and unlocks
''' the grid again. The ID text box carries the row's database id between these steps, with "0"
''' meaning a new asset.
''' </summary>
Public Class MissionAssetManager
    Private Sub MissionAssetManager_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Assets_Active is shared state outside this form, and it is cleared on every close,
        ' whether the form is closed from the menu or from the window frame.
        Assets_Active = False
    End Sub

    Private Sub MissionAssetManager_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        refreshAssets()

    End Sub

    Public Sub refreshAssets()

        ' Hiding the panel and re-enabling the grid undo the lock set by Grid_CellClick, so every
        ' save or delete that ends here returns the form to browsing.
        Panel1.Visible = False
        Grid.Enabled = True
        Grid.Rows.Clear()

        ' This empty first row is the "new asset" entry, because Grid_CellClick treats row index 0
        ' as an add, so real records start at index 1.
        Grid.Rows.Add()
        Dim rsAssets As DataSet = SQLquery("SELECT * FROM Assets WHERE organization='" & fixTic(myOrganization) & "' AND wing='" & fixTic(WingID) & "' order by assettype,assetID")
        If Not dataEOF(rsAssets) Then
            For Each rw In rsAssets.Tables(0).Rows
                Grid.Rows.Add()
                ' Columns 0 to 7 are read back by the same index in Grid_CellClick, and column 7
                ' holds the database id used for updates and deletes.
                Grid.Item(0, Grid.RowCount - 1).Value = rw("assetid").ToString
                Grid.Item(1, Grid.RowCount - 1).Value = rw("assettype").ToString
                Grid.Item(2, Grid.RowCount - 1).Value = rw("model").ToString
                Grid.Item(3, Grid.RowCount - 1).Value = rw("assetCallsign").ToString
                Grid.Item(4, Grid.RowCount - 1).Value = rw("assetHomeBase").ToString
                Grid.Item(5, Grid.RowCount - 1).Value = rw("latitude").ToString
                Grid.Item(6, Grid.RowCount - 1).Value = rw("longitude").ToString
                Grid.Item(7, Grid.RowCount - 1).Value = rw("id").ToString
            Next
        End If

    End Sub

    Private Sub Grid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellClick

        ' Clicking a column header gives a RowIndex of -1, which is ignored.
        If e.RowIndex < 0 Then Exit Sub

        ' Every field is cleared first so that values from a previously selected row cannot carry
        ' over into a new entry.
        AssetID.Text = ""
        Assettype.SelectedIndex = -1
        AssetModel.Text = ""
        AssetCallsign.Text = ""
        AssetHomeBase.Text = ""
        latitude.Text = ""
        longitude.Text = ""
        ID.Text = "0"
        If e.RowIndex = 0 Then
            ID.Text = "0"
            RemoveAsset.Visible = False
        Else
            AssetID.Text = Grid.Item(0, e.RowIndex).Value
            Assettype.Text = Grid.Item(1, e.RowIndex).Value
            AssetModel.Text = Grid.Item(2, e.RowIndex).Value
            AssetCallsign.Text = Grid.Item(3, e.RowIndex).Value
            AssetHomeBase.Text = Grid.Item(4, e.RowIndex).Value
            latitude.Text = Grid.Item(5, e.RowIndex).Value
            longitude.Text = Grid.Item(6, e.RowIndex).Value
            ID.Text = Grid.Item(7, e.RowIndex).Value
            AddAsset.Text = "Update Asset"
            RemoveAsset.Visible = True
        End If

        Panel1.Visible = True
        AssetID.Focus()
        ' The grid stays disabled while the panel is open, so no other row can be picked until
        ' refreshAssets re-enables it.
        Grid.Enabled = False

    End Sub

    Private Sub AddAsset_Click(sender As Object, e As EventArgs) Handles AddAsset.Click

        ' An ID of "0" means the blank row was chosen, so the input is validated and may be
        ' inserted; any other ID skips straight to the UPDATE below.
        If ID.Text = "0" Then
            If AssetID.Text = "" Or Assettype.Text = "" Or AssetModel.Text = "" Or AssetHomeBase.Text = "" Then
                MsgBox("You must enter values For all items (except callsign If Not applicable) before you can save the information.")
                Exit Sub
            Else
                ' A four-character home base starting with K is cut to its last three characters,
                ' so "KABC" becomes "ABC" before the airport lookup.
                If Len(AssetHomeBase.Text) = 4 And Mid(AssetHomeBase.Text, 1, 1) = "K" Then AssetHomeBase.Text = Mid(AssetHomeBase.Text, 2, 3)

                ' If the base is found in PUBARPTS, its coordinates replace the typed ones and are
                ' written back to the text boxes. Otherwise Val is applied to the typed text,
                ' which gives 0 for text that is not numeric.
                Dim rsBase As DataSet = SQLquery("Select * FROM PUBARPTS WHERE ident='" & fixTic(AssetHomeBase.Text) & "'")
                Dim pubLat As Double = Val(latitude.Text)
                Dim pubLon As Double = Val(longitude.Text)
                If Not dataEOF(rsBase) Then
                    With rsBase.Tables(0).Rows(0)
                        pubLat = .Item("latitude")
                        latitude.Text = pubLat
                        pubLon = .Item("Longitude")
                        longitude.Text = pubLon
                    End With
                End If
                ' The user may save without valid coordinates, and in that case the latitude and
                ' longitude columns are left out of the insert.
                If Not IsNumeric(latitude.Text) Or Not IsNumeric(longitude.Text) Then
                    Dim API As MsgBoxResult = MsgBox("You have not entered the Latitude and Longitude of the asset home base or you have not entered the locations as a decimal degree." & vbCrLf & vbCrLf & "Do you wish to continue anyway?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo)
                    If API = vbNo Then Exit Sub
                End If

                ' If this asset ID already exists for the organization and wing, its id is reused
                ' and control falls through to the UPDATE, so no duplicate row is inserted.
                Dim rsID As DataSet = SQLquery("SELECT id FROM Assets WHERE organization='" & fixTic(myOrganization) & "' AND wing='" & fixTic(WingID) & "' AND assetID='" & fixTic(AssetID.Text) & "'")
                If Not dataEOF(rsID) Then
                    With rsID.Tables(0).Rows(0)
                        ID.Text = .Item("id")
                    End With
                Else
                    ' F and V are built in step as matching lists of column names and values.
                    Dim F As String = "AssetID"
                    Dim V As String = "'" & fixTic(AssetID.Text) & "'"

                    F = F & ", AssetType"
                    V = V & ", '" & fixTic(Assettype.Text) & "'"

                    F = F & ", assetHomeBase"
                    V = V & ", '" & fixTic(AssetHomeBase.Text) & "'"

                    F = F & ", Model"
                    V = V & ", '" & fixTic(AssetModel.Text) & "'"

                    F = F & ", organization"
                    V = V & ", '" & fixTic(myOrganization) & "'"

                    F = F & ", wing"
                    V = V & ", '" & fixTic(WingID) & "'"

                    If AssetCallsign.Text <> "" Then
                        F = F & ", assetCallSign"
                        V = V & ", '" & fixTic(AssetCallsign.Text) & "'"
                    End If

                    ' Only latitude is tested here, and both values come from pubLat and pubLon.
                    If IsNumeric(latitude.Text) Then
                        F = F & ", latitude"
                        V = V & ", " & pubLat

                        F = F & ", longitude"
                        V = V & ", " & pubLon
                    End If

                    SQLexecute("INSERT INTO Assets (" & F & ") VALUES (" & V & ")")
                    ' After an insert, the UPDATE is skipped and control goes straight to the
                    ' ICS218 step.
                    GoTo ICS218ASSET
                End If
            End If
        End If

        ' On this path the base lookup does not strip a leading K and does not write the
        ' coordinates back to the text boxes.
        Dim rsUpdateBase As DataSet = SQLquery("SELECT * FROM PUBARPTS WHERE ident='" & fixTic(AssetHomeBase.Text) & "'")
        Dim updateLat As Double = Val(latitude.Text)
        Dim updateLon As Double = Val(longitude.Text)
        If Not dataEOF(rsUpdateBase) Then
            With rsUpdateBase.Tables(0).Rows(0)
                updateLat = .Item("latitude")
                updateLon = .Item("Longitude")
            End With
        End If
        Dim INC As String = "assetType='" & fixTic(Assettype.Text) & "'"
        INC = INC & ", assetHomeBase='" & fixTic(AssetHomeBase.Text) & "'"
        INC = INC & ", Model='" & fixTic(AssetModel.Text) & "'"
        If AssetCallsign.Text <> "" Then
            INC = INC & ", assetCallSign='" & fixTic(AssetCallsign.Text) & "'"
        Else
            ' An empty callsign sets the stored value to NULL, whereas the insert path simply
            ' leaves the column out.
            INC = INC & ", assetcallsign=NULL"
        End If
        If IsNumeric(latitude.Text) Then
            INC = INC & ", latitude=" & updateLat
            INC = INC & ", longitude=" & updateLon
        End If

        ' ID.Text comes from grid column 7 or from the duplicate lookup and is placed in the query
        ' without quotes as a numeric id.
        SQLexecute("UPDATE Assets SET " & INC & " WHERE id=" & ID.Text)

ICS218ASSET:

        ' An asset is written to ICS218 once per mission name, incident date, wing and asset ID,
        ' and if a match already exists nothing is added.
        Dim rsFind As DataSet = SQLquery("SELECT id FROM ICS218 WHERE incident='" & fixTic(myMissionName) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' AND wing='" & fixTic(WingID) & "' AND asset='" & fixTic(AssetID.Text) & "'")
        If dataEOF(rsFind) Then
            Dim F As String = "incident"
            Dim V As String = "'" & fixTic(myMissionName) & "'"

            F = F & ", incidentDate"
            V = V & ", '" & MYSQLdate(Incident_Date) & "'"

            F = F & ", wing"
            V = V & ", '" & WingID & "'"

            ' The asset ID fills both the number and asset columns, and the model column receives
            ' the asset type rather than the model text.
            F = F & ", number"
            V = V & ", '" & AssetID.Text & "'"

            F = F & ", asset"
            V = V & ", '" & AssetID.Text & "'"

            F = F & ", model"
            V = V & ", '" & fixTic(Assettype.Text) & "'"

            ' The aircraft flag is 1 only when the type text is exactly "Aircraft".
            If Assettype.Text = "Aircraft" Then
                F = F & ", aircraft"
                V = V & ", 1"
            Else
                F = F & ", aircraft"
                V = V & ", 0"
            End If

            F = F & ", radioCall"
            V = V & ", '" & fixTic(AssetCallsign.Text) & "'"

            F = F & ", homebase"
            V = V & ", '" & fixTic(AssetHomeBase.Text) & "'"

            F = F & ", checkin"
            V = V & ", '" & MYSQLdate(Now) & "'"

            F = F & ", fid"
            ' fid is the current time as UTC file-time ticks, counted in 100-nanosecond intervals
            ' since 1601, stored as text.
            V = V & ", '" & Now.ToFileTimeUtc.ToString() & "'"

            Dim SQL As String = "INSERT INTO ics218 (" & F & ") VALUES (" & V & ")"
            SQLexecute(SQL)
        End If

        ' Reloading the grid also closes the panel and unlocks the grid for every path through
        ' this handler.
        refreshAssets()


    End Sub

    Private Sub RemoveAsset_Click(sender As Object, e As EventArgs) Handles RemoveAsset.Click

        If MsgBox("Are you sure you want to remove the asset from the list?", vbYesNo) = vbYes Then

            ' Only the Assets row is deleted, and any ICS218 entry for the asset is left in place.
            SQLexecute("DELETE FROM assets WHERE id=" & ID.Text)
            refreshAssets()
        Else
            Exit Sub
        End If

    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        ' Closing the form raises FormClosed, which clears Assets_Active.
        Me.Close()
    End Sub
End Class
