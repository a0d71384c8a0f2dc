Partial Public Class SituationUnitManager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies aircraft listed in ICS218 for the current mission and incident date into the Aircraft
    ''' table, but only for assets whose tail is not already there. Each newly added aircraft also
    ''' gets a SituationObjects row. Existing tails are skipped entirely, so running the command
    ''' twice adds nothing the second time.
    ''' </summary>
    Private Sub LookForNewAircraftToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LookForNewAircraftToolStripMenuItem.Click
        Dim dsA As DataSet, drA As DataRow

        dsA = SQLquery("SELECT asset,model,corporate,radioCall,homeBase FROM ICS218 WHERE aircraft<>0 AND incident='" & fixTic(myMissionName) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "'")
        If dataEOF(dsA) = False Then
            For Each drA In dsA.Tables(0).Rows
                If dataEOF(SQLquery("SELECT tail FROM Aircraft WHERE TAIL='" & fixTic(drA("asset").ToString) & "'")) = True Then
                    ' The corporate column is always written as 1, and the wing comes from WingID,
                    ' not from the ICS218 row.
                    SQLexecute("INSERT INTO Aircraft (tail,type,CAPFlight,HomeBase,corporate, wing) VALUES ('" & fixTic(drA("asset").ToString) & "', '" & fixTic(drA("model").ToString) & "', '" & fixTic(drA("radioCalL").ToString) & "', '" & fixTic(drA("homeBase").ToString) & "',1,'" & WingID & "')")

                    Dim vars As String
                    Dim values As String

                    ' vars and values are built in step, so each column name must be appended
                    ' together with its value or the INSERT columns will not line up. V00 holds
                    ' the tail, V01 the model, V02 the radio call, V09 the cleaned home base and
                    ' V10 the literal 'Ref'.
                    vars = "V00"
                    values = "'" & fixTic(drA("asset").ToString) & "'"
                    vars = vars & ", V01"
                    values = values & ", " & fixBlank(drA("model").ToString)
                    vars = vars & ", V02"
                    values = values & ", " & fixBlank(drA("radioCall").ToString)
                    vars = vars & ", V09"
                    ' Home base is normalized before storing. "KABC Field" loses its leading K
                    ' (checked case-insensitively) to become "ABC Field", InStr finds the space at
                    ' 4, and Mid keeps "ABC". An empty home base skips all of this and is passed
                    ' to fixBlank unchanged.
                    Dim val As String = drA("homebase").ToString
                    If val <> "" Then
                        If UCase(Mid(val, 1, 1)) = "K" Then val = Mid(val, 2, Len(val) - 1)
                        Dim intCount As Integer
                        intCount = InStr(val, " ")
                        ' A space in position 1 gives intCount = 1, so no cut happens; Trim then
                        ' removes that leading space instead.
                        If intCount > 1 Then
                            val = Mid(val, 1, intCount - 1)
                        End If
                        val = Trim(UCase(val))
                    End If
                    values = values & ", " & fixBlank(val)
                    vars = vars & ", V10"
                    values = values & ", 'Ref'"
                    vars = vars & ", incident"
                    values = values & ", '" & fixTic(myMissionName) & "'"
                    vars = vars & ", tasking"
                    values = values & ", 'Ref'"
                    vars = vars & ", objType"
                    values = values & ", 'Aircraft'"
                    vars = vars & ", fid"
                    ' fid is the current UTC time as a Windows file time (100-nanosecond ticks
                    ' since 1601), stored as text.
                    values = values & ", '" & Now.ToFileTimeUtc.ToString & "'"
                    ' Any earlier SituationObjects row with the same V00 is removed first, so the
                    ' insert replaces it instead of adding a duplicate for that tail.
                    SQLexecute("DELETE FROM SituationObjects WHERE v00='" & fixTic(drA("asset").ToString) & "'")
                    SQLexecute("INSERT INTO SituationObjects (" & vars & ") VALUES (" & values & ")")
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Makes this computer the sitMaster for the incident, then prepares the situation display, the
    ''' map files and the grid.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Dim ds4 As DataSet
        Dim dr4 As DataRow

        'check to make sure no other computer in the wing is runing the screen
        ds4 = SQLquery("SELECT id, pvalue FROM imuParameters WHERE pvalue IS NOT NULL AND wing='" & WingID & "' AND incident='" & fixTic(myMissionName) & "' AND pname='sitMaster'")
        dr4 = Nothing
        If dataEOF(ds4) = False Then
            dr4 = ds4.Tables(0).Rows(0)
            If System.Environment.MachineName <> dr4("pvalue") Then
                If MsgBox("Your are not currently the MASTER computer. The current MASTER computer name is " & dr4("pvalue") & "." & vbNewLine & vbNewLine & "Do you want to take over as the MASTER?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "MASTER computer selector") = MsgBoxResult.Yes Then
                    situationMaster = True
                    SQLexecute("UPDATE IMUparameters SET pvalue='" & fixTic(System.Environment.MachineName) & "', misc='" & Now.ToFileTimeUtc.ToString & "' WHERE wing='" & WingID & "' AND incident='" & fixTic(myMissionName) & "' AND pname='sitMaster'")
                End If
            End If
        End If
        ' With no wing-specific row, any sitMaster row for the incident is taken over regardless
        ' of wing. Only if none exists is a new row inserted, and that insert has no wing value.
        If dataEOF(ds4) = True Then
            ds4 = SQLquery("SELECT pvalue FROM IMUparameters WHERE incident='" & fixTic(myMissionName) & "' AND pname='sitMaster'")
            If dataEOF(ds4) = False Then
                SQLexecute("UPDATE IMUparameters SET pvalue='" & fixTic(System.Environment.MachineName) & "' WHERE incident='" & fixTic(myMissionName) & "' AND pname='sitMaster'")
            Else
                SQLexecute("INSERT INTO imuParameters (pname, incident, fid, pvalue) VALUES ('sitMaster', '" & fixTic(myMissionName) & "', '" & Now.ToFileTimeUtc.ToString & "', '" & fixTic(System.Environment.MachineName) & "')")
            End If
        End If
        ' This runs on every path, including a No answer at the prompt, so the button always shows
        ' Master afterwards.
        situationMaster = True
        Button9.Text = "Master"
        Button9.BackColor = Color.Lime

        Me.Width = 800
        Me.Height = 600

        'clear existing file list
        Dim di As New IO.DirectoryInfo(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\ICS Toolbox\cap")
        ' Every .kml file except viewpoint.kml is deleted, yet each name, deleted or not, is
        ' recorded. Each entry is written to the second-to-last slot of GoogleFiles, and the array
        ' then grows by one, so the last slot stays empty. For example, an upper bound of 1 writes
        ' index 0 and then becomes 2. GoogleFiles must start with an upper bound of at least 1.
        Dim diar1 As IO.FileInfo() = di.GetFiles("*.kml")
        Dim dra As IO.FileInfo

        For Each dra In diar1
            If dra.Name <> "viewpoint.kml" Then IO.File.Delete(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\ICS Toolbox\cap\" & dra.Name)
            GoogleFiles(GoogleFiles.GetUpperBound(0) - 1).fileName = dra.Name
            GoogleFiles(GoogleFiles.GetUpperBound(0) - 1).dateModified = dra.LastWriteTimeUtc
            ReDim Preserve GoogleFiles(GoogleFiles.GetUpperBound(0) + 1)
        Next


        Try
            Dim proc() As Process
            proc = Process.GetProcessesByName("googleearth")
        Catch ex As Exception

        End Try

        Try
            ' A missing file or any other failure to delete myPlaces.kml is ignored.
            IO.File.Delete(readValue & "\myPlaces.kml")
        Catch ex As Exception

        End Try

        ' The copy overwrites viewpoint.kml, which the loop above deliberately kept, with the one
        ' from the application folder.
        IO.File.Copy(Application.StartupPath & "\viewpoint.kml", System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\ICS Toolbox\cap\viewpoint.kml", True)

        IsProcessRunning("googleearth")

        ' Asset and vehicle locations are refreshed before the situation files and grid are
        ' rebuilt.
        showAssetLocation(True)
        showVehicleLocation()

        buildSituationFiles("")
        fillGrid()
        ' Automatic refresh follows the current check state of the menu item.
        If EnableAutoUpdateToolStripMenuItem.Checked = True Then
            Timer1.Enabled = True
        Else
            Timer1.Enabled = False
        End If

        GroupBox1.Visible = True
        BtnRefresh.Visible = True
        grid.Visible = True
        MenuStrip1.Visible = True
        Button9.Visible = True


        ' The form stays minimized for the whole updateGoogleMap call, then is restored and set
        ' TopMost.
        Me.WindowState = FormWindowState.Minimized
        updateGoogleMap(True, "")
        Me.WindowState = FormWindowState.Normal
        TopMost = True
    End Sub

    ''' <summary>
    ''' When the license box loses focus, the first Assets row whose assetID matches it fills the
    ''' vehicle fields. degree2degMin is called with False and True to fill the degree and minute
    ''' boxes. CDbl throws if latitude or longitude is null or not numeric.
    ''' </summary>
    Private Sub VehLicense_LostFocus(sender As Object, e As EventArgs) Handles vehLIcense.LostFocus
        Dim ds As DataSet
        Dim dr As DataRow

        If vehLIcense.Text <> "" Then
            ds = SQLquery("SELECT * FROM Assets WHERE assetID='" & fixTic(vehLIcense.Text) & "'")
            If dataEOF(ds) = False Then
                dr = ds.Tables(0).Rows(0)
                VehCallSign.Text = dr("assetCallSign").ToString
                VehStatus.Text = dr("Assetstatus").ToString
                callAlias.Text = dr("alias").ToString
                VehAssignment.Text = dr("model").ToString
                VehLatDeg.Text = degree2degMin(CDbl(dr("latitude")), False).ToString
                VehLatMin.Text = degree2degMin(CDbl(dr("latitude")), True).ToString
                VehLongDeg.Text = degree2degMin(CDbl(dr("longitude")), False).ToString
                VehLongMin.Text = degree2degMin(CDbl(dr("longitude")), True).ToString
                vehType.Text = dr("assetType").ToString
            End If
        End If
    End Sub

    Private Sub InputSortiePODToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InputSortiePODToolStripMenuItem.Click
        Dim readValue As New inputSortiePOD

        ' ShowDialog blocks this form until the POD input dialog closes.
        readValue.ShowDialog()
    End Sub

    Private Sub TableTopPODGeneratorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TableTopPODGeneratorToolStripMenuItem.Click
    End Sub

    Private Sub RouteSerchGridsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RouteSerchGridsToolStripMenuItem.Click
        Dim readValue As New RouteSeachGrids

        readValue.ShowDialog()
    End Sub

    Private Sub ADSBToolStripMenuItem_Click(ByVal sender As System.Object, ByVal x As System.EventArgs) Handles ADSBToolStripMenuItem.Click
        ' Situation files are rebuilt right after getADSb, with the same empty argument used
        ' elsewhere in this class.
        getADSb()
        buildSituationFiles("")
    End Sub
End Class
