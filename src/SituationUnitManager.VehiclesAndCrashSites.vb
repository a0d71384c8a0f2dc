' Handles this form's vehicle, crash-site, grid and grids-file actions, using the shared fields
' myOrganization, myMissionName, WingID, DropBoxPath and KMLworkspace. Saving a vehicle first
' replaces its Assets row. It then updates or inserts the matching SituationObjects row for the
' current incident and regenerates the situation files. Clearing removes the incident's situation
' objects and the generated KML files, then reruns Form1_Load. The crash locator writes one KML
' placemark file per crash row, pausing between writes.
Partial Public Class SituationUnitManager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes and then inserts the Assets row for this license, so repeated saves leave one row
    ''' per organization and license. The SituationObjects row with the same license in V00 is
    ''' updated if found, otherwise inserted.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim Assignment As String
        Assignment = vehLIcense.Text

        ' A blank assignment is saved as "Not Tasked", which feeds both the model column and the
        ' tasking text.
        If VehAssignment.Text = "" Then VehAssignment.Text = "Not Tasked"
        Me.AccessibleDescription = VehCallSign.Text & "  " & _
            Format(Now, "MM/dd/yy HH:mm") & vbCrLf & _
            "[Not Assigned]" & "   " & "At Base" & "   "
        ' For example, type "Vehicle", status "Available" and no assignment give "Vehicle
        ' Available [Not Tasked]".
        Dim Tasking As String = vehType.Text & " " & _
                VehStatus.Text & " [" & VehAssignment.Text & "]"

        ' These stay 0 when the degree field is not numeric, and the insert branch then writes no
        ' coordinates because it requires lat above zero.
        Dim lat As Double = 0
        Dim lon As Double = 0

        SQLexecute("DELETE FROM Assets WHERE organization='" & fixTic(myOrganization) & "' AND assetid='" & fixTic(vehLIcense.Text) & "'")
        Dim tempSQL As String
        Dim Beginstr As String
        Dim tempData As DataSet
        ' tempSQL collects column names and Beginstr the matching values in the same order, so
        ' every column added needs its value added at the same step.
        tempSQL = "assetID"
        Beginstr = "'" & fixTic(vehLIcense.Text) & "'"
        tempSQL += ", assetType"
        Beginstr += ", " & "'Vehicle'"
        tempSQL += ", model"
        Beginstr += ", '" & fixTic(VehAssignment.Text) & "'"
        tempSQL += ", assetCallSign"
        Beginstr += ", '" & fixTic(VehCallSign.Text) & "'"
        tempSQL += ", Assetstatus"
        Beginstr += ", '" & fixTic(VehStatus.Text) & "'"
        tempSQL += ", wing"
        Beginstr += ", '" & WingID & "'"
        If callAlias.Text <> "" Then
            tempSQL += ", alias"
            Beginstr += ", '" & fixTic(callAlias.Text) & "'"
        End If
        ' Only the latitude degrees are tested, so the minutes and longitude fields must then hold
        ' numbers or CDbl raises an exception. For example, 38 degrees and 30 minutes give 38.5.
        If IsNumeric(VehLatDeg.Text) Then
            lat = CDbl(VehLatDeg.Text) + (CDbl(VehLatMin.Text) / 60)
            lon = CDbl(VehLongDeg.Text) + (CDbl(VehLongMin.Text) / 60)
            tempSQL += ", latitude"
            Beginstr += ", " & lat
            tempSQL += ", longitude"
            Beginstr += ", " & lon
        End If

        tempSQL += ", organization"
        Beginstr += ", '" & fixTic(myOrganization) & "'"
        SQLexecute("INSERT INTO Assets (" & tempSQL & ") VALUES (" & Beginstr & ")")

        ' Finds the incident's existing situation object by license, and only the first row's ID
        ' and agency are used.
        tempData = SQLquery("SELECT ID, agency FROM SituationObjects WHERE incidentName='" & fixTic(myMissionName) & "' AND v00='" & fixTic(vehLIcense.Text) & "'")
        If Not dataEOF(tempData) Then
            Try
                ' Removal errors are swallowed so the update still runs.
                commAlias.Remove(tempData.Tables(0).Rows(0)(1))
            Catch ex As Exception
            End Try
            tempSQL = "v11='" & fixTic(VehCallSign.Text) & "'"
            tempSQL += ", tasking='" & fixTic(Tasking) & "'"
            If IsNumeric(lat) Then
                ' Each coordinate is split by degree2degMin into two parts: latitude into V06 and
                ' V05, longitude into V08 and V07.
                tempSQL += ", v06='" & degree2degMin(lat, True) & "'"
                tempSQL += ", v05='" & degree2degMin(lat, False) & "'"
                tempSQL += ", v08='" & degree2degMin(lon, True) & "'"
                tempSQL += ", v07='" & degree2degMin(lon, False) & "'"
            End If
            ' The alias is stored upper-cased, and a blank alias clears Agency to NULL.
            If callAlias.Text <> "" Then tempSQL += ", Agency='" & fixTic(UCase(callAlias.Text)) & "'" Else tempSQL &= ", Agency=NULL"
            ' Any type other than "Vehicle" is labelled Dismounted. On update a vehicle's label is
            ' reset to NULL, while the insert path simply omits it.
            If vehType.Text <> "Vehicle" Then
                tempSQL &= ", objlabel='Dismounted'"
            Else
                tempSQL &= ", objlabel=NULL"
            End If
            SQLexecute("UPDATE SituationObjects SET " & tempSQL & " WHERE id=" & tempData.Tables(0).Rows(0)(0))
        Else
            ' v00 holds the column list and v01 the value list, built in parallel. New objects
            ' start with V10 "Ref" and V02 "Available", and fixBlank supplies the first value
            ' complete with its own quoting.
            Dim v00 As String = "V00"
            Dim v01 As String = ""
            v01 = fixBlank(vehLIcense.Text)
            v00 &= ", V11"
            v01 &= ", '" & fixTic(VehCallSign.Text) & "'"
            v00 &= ", V01"
            v01 &= ", '" & fixTic(VehAssignment.Text) & "'"
            v00 &= ", V10"
            v01 &= ", '" & "Ref" & "'"
            v00 &= ", V02"
            v01 &= ", '" & "Available" & "'"
            v00 &= ", incidentName"
            v01 &= ", '" & fixTic(myMissionName) & "'"
            v00 &= ", tasking"
            v01 &= ", '" & fixTic(Tasking) & "'"
            v00 &= ", objtype"
            v01 &= ", '" & "Vehicle" & "'"
            If lat > 0 Then
                v00 &= ", V06"
                v01 &= ", '" & degree2degMin(lat, True) & "'"
                v00 &= ", V05"
                v01 &= ", '" & degree2degMin(lat, False) & "'"
                v00 &= ", V08"
                v01 &= ", '" & degree2degMin(lon, True) & "'"
                v00 &= ", V07"
                v01 &= ", '" & degree2degMin(lon, False) & "'"
            End If
            ' fid and modified both take a UTC file-time tick count from separate Now calls, so
            ' the two values may differ slightly.
            v00 &= ", fid"
            v01 &= ", '" & Now.ToFileTimeUtc.ToString & "'"
            v00 &= ", modified"
            v01 &= ", '" & Now.ToFileTimeUtc.ToString & "'"
            If callAlias.Text <> "" Then
                v00 &= ", agency"
                v01 &= ", '" & fixTic(UCase(callAlias.Text)) & "'"
            End If
            If vehType.Text <> "Vehicle" Then
                v00 &= ", objLabel"
                v01 &= ", '" & "Dismounted" & "'"
            End If
            SQLexecute("INSERT INTO SituationObjects (" & v00 & ") VALUES (" & v01 & ")")
        End If

        ' Hides the entry panels, refreshes the asset display and regenerates the situation files
        ' so the saved vehicle appears.
        AircraftObject.Visible = 0
        showAssetLocation(False)
        buildSituationFiles("")
        VehicleObject.Visible = 0
    End Sub
    ''' <summary>
    ''' Deletion happens before the registry check, so the rows and files are already gone even if
    ''' the form then closes.
    ''' </summary>
    Private Sub ClearAllObjectsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearAllObjectsToolStripMenuItem.Click
        SQLexecute("Delete FROM SituationObjects WHERE incidentName='" & fixTic(myMissionName) & "'")
        Dim di As New IO.DirectoryInfo(DropBoxPath)
        Dim aryFi As IO.FileInfo() = di.GetFiles("*.kml")
        Dim fi As IO.FileInfo
        For Each fi In aryFi
            Try
                ' Files whose name contains "viewpoint" in any case are kept. The per-file Try
                ' lets the loop continue past a file that cannot be deleted.
                If InStr(LCase(fi.Name), "viewpoint") = 0 Then IO.File.Delete(fi.FullName)
            Catch ex As Exception

            End Try
        Next
        Dim kmlPath
        ' GetValue returns Nothing when the key or value is absent, and that case closes the form.
        kmlPath = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Google\Google Earth Plus", "KMLPath", Nothing)
        If kmlPath = Nothing Then
            MsgBox("Google Earth does not seem to be installed. This module cannot be used until Google Earth is installed.")
            Me.Close()
            Exit Sub
        End If
        Try
            ' Ends every process with this name, and failures are ignored.
            Array.ForEach(Process.GetProcessesByName("googleearth"), Sub(p) p.Kill())
        Catch ex As Exception

        End Try

        ' The places file is deleted only after the process is ended, and a failed delete is
        ' ignored.
        Try : IO.File.Delete(kmlPath & "\myPlaces.kml") : Catch ex As Exception : End Try

        ' Reruns the form's load handler with Nothing arguments to rebuild its state after
        ' clearing.
        Form1_Load(Nothing, Nothing)
    End Sub
    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        Process.Start(Application.StartupPath & "\Google Earth Situation Display.pdf")
    End Sub
    Private Sub ShowCrashLocatorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowCrashLocatorToolStripMenuItem.Click
        ' Writes one file per crash row for this wing, and only for rows whose latitude and
        ' longitude are both numeric.
        Dim tempData As DataSet = SQLquery("SELECT * FROM CrashLocator WHERE wing='" & Trim(WingID) & "'")
        If Not dataEOF(tempData) Then
            For Each tempRow As DataRow In tempData.Tables(0).Rows
                If IsNumeric(tempRow("latitude")) And IsNumeric(tempRow("longitude")) Then
                    Try
                        ' The template is reread for each row because the placeholders are
                        ' replaced in place in the shared KMLworkspace field.
                        Using sReader As New System.IO.StreamReader(Application.StartupPath & "\oldCrashTemplate.kml")
                            KMLworkspace = sReader.ReadToEnd
                        End Using
                        ' V00 becomes the row id, V01 the description, V03 the longitude and V02
                        ' the latitude.
                        KMLworkspace = KMLworkspace.Replace("V00", tempRow("id"))
                        Dim tempDesc As String = "Latitude: " & tempRow("latitude") & vbCrLf & _
                            "Longitude: " & tempRow("longitude") & vbCrLf & _
                        "Grid: " & tempRow("grid") & vbCrLf & _
                            "Date: " & tempRow("eventDate").ToString & vbCrLf & _
                        "AC Type: " & tempRow("acType").ToString & vbCrLf & _
                        "Tail No.: " & tempRow("tail").ToString & vbCrLf & _
                        "Remarks: " & tempRow("remarks").ToString
                        KMLworkspace = KMLworkspace.Replace("V01", tempDesc)
                        KMLworkspace = KMLworkspace.Replace("V03", tempRow("longitude"))
                        KMLworkspace = KMLworkspace.Replace("V02", tempRow("latitude"))
                        ' Files are named "Crash - " plus the id, so running this again overwrites
                        ' earlier files.
                        IO.File.WriteAllText(DropBoxPath & "\Crash - " & tempRow("id") & ".kml", KMLworkspace)
                        ' Busy-waits GoogleDelayTime seconds while pumping UI events; with a value
                        ' of 2, each file is written about two seconds after the previous one.
                        Dim NOW1 As Date = DateAdd(DateInterval.Second, GoogleDelayTime, Now)
                        Do While Now() < NOW1
                            Application.DoEvents()
                        Loop
                    Catch ex As Exception
                        ' Any error ends the whole handler, so the remaining rows get no file.
                        Exit Sub
                    End Try
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Places the grid panel at a fixed position and hides the other object panels, so only the
    ''' grid panel is shown.
    ''' </summary>
    Private Sub buttonNewGrid_Click(sender As Object, e As EventArgs) Handles buttonNewGrid.Click
        GridObject.Top = 258
        GridObject.Left = 206
        VehicleObject.Visible = False
        RouteObject.Visible = False
        FlagObject.Visible = False
        ViewPoint.Visible = False
        AircraftObject.Visible = False
        GridObject.Visible = True
    End Sub
    Private Sub InstallCAPGridsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InstallCAPGridsToolStripMenuItem.Click
        ' An empty setting means the grids file has never been opened. It is opened through its
        ' associated application and the setting is recorded as "True". Otherwise the user is
        ' asked, and OK repeats the same steps.
        If r.GetSetting("GoogleEarth", "options", "CAPgrids", "") = "" Then
            Process.Start(Application.StartupPath & "\CAP Grids.kmz")
            r.SaveSetting("GoogleEarth", "options", "CAPgrids", "True")
            MsgBox("CAP Search Grids have been moved to the Google Earth Temporary Places folder. You should use Google Earth to " & _
                   "move them to the My Places folder so they will be available whenever you start Google Earth.")
        ElseIf MsgBox("The CAP Search Grids have been previously moved to Google Earth. If you do not see the CAP Search Grids option " & _
                      "on the Google Earth Sidebar, you can click on OK to copy them again to your Temporary Places folder (be sure to " & _
                      " move them to the My Places folder so they will be available whenever you start Google Earth." & vbCrLf & vbCrLf & _
                      "If you see the CAP Search Grids option in your Google Earth My Places folder, you can enable of disable them " & _
                      "by clicking on the checkbox. If the option is already present, click on the Cancel button.", _
                      MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            Process.Start(Application.StartupPath & "\CAP Grids.kmz")
            r.SaveSetting("GoogleEarth", "options", "CAPgrids", "True")
            MsgBox("CAP Search Grids have been moved to the Google Earth Temporary Places folder. You should use Google Earth to " & _
                  "move them to the My Places folder so they will be available whenever you start Google Earth.")
        End If
    End Sub


End Class
