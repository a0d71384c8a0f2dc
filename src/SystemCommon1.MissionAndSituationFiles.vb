Partial Module SystemCommon1
    ''' <summary>
    ''' The key form of an incident number, as the database stores it: the text before any
    ''' "(name)" suffix, without dashes or spaces, in upper case ("12-M-0123 (Lost hiker)" gives
    ''' "12M0123").
    ''' </summary>
    Public Function stripIncident(ByVal incident As Object) As String
        Return parseIncident(fixNull(incident)).Replace("-", "").Replace(" ", "")
    End Function

    ''' <summary>
    ''' The printed form of an incident number: a CAP mission number (two digits, a letter, digits)
    ''' with its dashes ("12M0123" gives "12-M-0123"); any other number as it is stored.
    ''' </summary>
    Public Function expandIncident(ByVal incident As Object) As String
        Dim s As String = stripIncident(incident)
        If System.Text.RegularExpressions.Regex.IsMatch(s, "^\d\d[A-Z]\d+$") Then
            Return s.Substring(0, 2) & "-" & s.Substring(2, 1) & "-" & s.Substring(3)
        End If
        Return s
    End Function

    ''' <summary>
    ''' The bytes of a System.Drawing image in the given format, for iTextSharp's Image.GetInstance.
    ''' </summary>
    Public Function ImageBytes(ByVal picture As System.Drawing.Image, ByVal format As System.Drawing.Imaging.ImageFormat) As Byte()
        Using ms As New IO.MemoryStream
            picture.Save(ms, format)
            Return ms.ToArray()
        End Using
    End Function

    ''' <summary>
    ''' Makes the named mission of the database the current one: the globals that the windows read
    ''' are set from its rows in IncidentComplex, mission_info and the settings (paths, period
    ''' length and offset), and the name is kept in the settings.
    ''' </summary>
    Public Sub OpenMission(ByVal missionName As String)
        myMissionName = missionName
        incident_Numbers.Clear()
        Dim ds As DataSet = SQLquery("SELECT incident FROM IncidentComplex WHERE name='" & fixTic(missionName) & "' ORDER BY incident")
        If Not dataEOF(ds) Then
            For Each row As DataRow In ds.Tables(0).Rows
                incident_Numbers.Add(fixNull(row("incident")))
            Next
        End If
        incident_Number = If(incident_Numbers.Count > 0, incident_Numbers(0), "")
        user_name = ownerName
        LANpath = r.GetSetting("ICS Toolbox", "Network", "LANpath", Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\ICS Toolbox")
        IMUdbPath = LANpath & "\"
        myDocumentFolder = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        opPeriodHours = CInt(r.GetSetting("ICS Toolbox", "Parameters", "opPeriodHours", "12"))
        ICPoffset = CInt(r.GetSetting("ICS Toolbox", "Parameters", "ICPoffset", "0"))
        ' The periods start at the mission's perstart time of day (midnight when mission_info has
        ' none); the current one is the period that holds the present time.
        Try
            Incident_Date = getPeriodStart(Now)
        Catch ex As Exception
            Incident_Date = Today
        End Try
        Incident_Date = getIncidentDate(Now)
        opsPeriodStart = Incident_Date
        opsPeriodEnd = DateAdd(DateInterval.Hour, opPeriodHours, Incident_Date)
        CommonMissionName = missionName
        localWorkstationWindowStart = Incident_Date
        localWorkstationWindowEnd = DateAdd(DateInterval.Hour, opPeriodHours, Incident_Date)
        r.SaveSetting("Settings", "Initial", "missionName", missionName)
    End Sub

    ''' <summary>
    ''' Writes the situation files that Google Earth shows: one KML file per SituationObjects row
    ''' of the mission that the filter (a WHERE fragment, with or without its trailing AND; "" for
    ''' all) and the display flags select, from the templates beside the program, into DropBoxPath.
    ''' A full rebuild ("") first removes the old object files.
    ''' </summary>
    Public Sub buildSituationFiles(ByVal filter As String)
        Try
            IO.Directory.CreateDirectory(DropBoxPath)
        Catch ex As Exception
            Exit Sub
        End Try
        If Not IO.File.Exists(DropBoxPath & "\viewpoint.kml") Then IO.File.Copy(Application.StartupPath & "\viewpoint.kml", DropBoxPath & "\viewpoint.kml")
        filter = Trim(filter)
        If filter = "" Then
            For Each oldFile As String In IO.Directory.GetFiles(DropBoxPath, "*.kml")
                ' The crash sites and POD boxes are written by their own menus.
                Dim name As String = IO.Path.GetFileName(oldFile)
                If InStr(LCase(name), "viewpoint") = 0 And Not name.StartsWith("Crash - ") And Not name.StartsWith("POD - ") Then IO.File.Delete(oldFile)
            Next
        ElseIf Not UCase(filter).EndsWith(" AND") Then
            filter &= " AND"
        End If
        Dim objects As DataTable
        Try
            objects = situationQuery("SELECT * FROM SituationObjects WHERE " & filter & " (incidentName=@p0 OR incident=@p0 OR FIND_IN_SET(incident, @p1))", myMissionName, String.Join(",", incident_Numbers))
        Catch ex As Exception
            Exit Sub
        End Try
        For Each row As DataRow In objects.Rows
            Dim objType As String = LCase(row("objType").ToString)
            Dim group As String = LCase(row("group").ToString)
            Dim show As Boolean = displaySituation
            If group = "master" Then show = displayMaster
            If group = "private" Then show = displayPrivate
            If group = "resource" Then show = If(objType = "aircraft", displayResourceaircraft, displayResourceVehicle)
            If Not show Then Continue For
            Dim name As String = row("V00").ToString
            Dim color As String = "ffffffff"
            Select Case row("V02").ToString
                Case "Active" : color = "ff0000ff"
                Case "Scheduled" : color = "ff00ffff"
                Case "Completed", "Base" : color = "ff00ff00"
            End Select
            ' Positions are in V03 to V06, V04 to V07 for leads, V05 to V08 for aircraft and vehicles.
            Dim template As String = "Photo-Template.kml"
            Dim at As Integer = 3
            Select Case objType
                Case "aircraft" : template = "Aircraft -Template.kml" : at = 5
                Case "vehicle" : template = "Vehicle-Template.kml" : at = 5
                Case "lead" : at = 4
                Case "grid", "route" : template = "Box-Template.kml"
            End Select
            Using reader As New IO.StreamReader(Application.StartupPath & "\" & template)
                KMLworkspace = reader.ReadToEnd()
            End Using
            Dim lat As String = situationDegrees(row, at)
            Dim lon As String = situationDegrees(row, at + 2)
            KMLworkspace = KMLworkspace.Replace("TailInfo", name).Replace("ACstatus", color).Replace("V00", name).Replace("V03", color).Replace("V20", "00ffffff")
            KMLworkspace = KMLworkspace.Replace("ACdescription", row("tasking").ToString).Replace("AClongitude", lon).Replace("AClatitude", lat)
            KMLworkspace = KMLworkspace.Replace("PhotoID", name).Replace("DisplayName", name).Replace("PhotoStatus", color).Replace("labelColor", color)
            KMLworkspace = KMLworkspace.Replace("kmlIcon", If(objType = "photo", "camera.png", "flag.png")).Replace("PhotoScale", "1.0").Replace("Objective", row("tasking").ToString)
            If objType = "grid" Then
                ' The sections are in v11 (one letter) or V02 ("All", "A", "A and B" ...).
                Dim sections As String = row("v11").ToString
                If sections = "" Then sections = row("V02").ToString
                If sections = "" Or sections = "All" Then sections = "ABCD"
                Dim center As Lat_Long = GetGridLatLong(row("V00").ToString & row("V01").ToString)
                Dim box As String = KMLworkspace
                For Each section As Char In "ABCD"
                    If InStr(sections, section) = 0 Then Continue For
                    ' A and B are the north half, A and C the west half (longitudes count west).
                    Dim north As Double = center.latitude + If(section < "C", 0.125, 0)
                    Dim west As Double = center.longitude + If(section = "A" Or section = "C", 0.125, 0)
                    name = row("V00").ToString & "-" & row("V01").ToString & " (" & section & ")"
                    KMLworkspace = box.Replace("RouteName", name).Replace("RouteDescription", row("tasking").ToString).Replace("RouteStatus", color)
                    KMLworkspace = KMLworkspace.Replace("Point1", situationPoint(west, north)).Replace("Point2", situationPoint(west, north - 0.125))
                    KMLworkspace = KMLworkspace.Replace("Point3", situationPoint(west - 0.125, north - 0.125)).Replace("Point4", situationPoint(west - 0.125, north))
                    KMLworkspace = KMLworkspace.Replace("RouteVal01", row("V00").ToString).Replace("RouteVal02", row("V01").ToString).Replace("RouteVal03", row("V02").ToString).Replace("RouteVal04", row("V04").ToString).Replace("RouteVal05", section)
                    writeSituationFile("Grid - " & name, KMLworkspace)
                Next
                Continue For
            ElseIf objType = "route" Then
                Dim startPoint As String = situationDegrees(row, 5) & "," & lat
                Dim endPoint As String = situationDegrees(row, 9) & "," & situationDegrees(row, 7)
                KMLworkspace = KMLworkspace.Replace("RouteName", name).Replace("RouteDescription", row("tasking").ToString).Replace("RouteStatus", color)
                KMLworkspace = KMLworkspace.Replace("Point1", startPoint).Replace("Point2", endPoint).Replace("Point3", endPoint).Replace("Point4", startPoint)
                KMLworkspace = KMLworkspace.Replace("RouteVal01", row("V01").ToString).Replace("RouteVal02", row("V02").ToString).Replace("RouteVal03", "").Replace("RouteVal04", row("v11").ToString).Replace("RouteVal05", "")
            End If
            KMLworkspace = KMLworkspace.Replace("Longitude", lon).Replace("Latitude", lat)
            writeSituationFile(row("objType").ToString & " - " & name, KMLworkspace)
        Next
    End Sub

    ''' <summary>
    ''' Runs a statement whose values are the parameters @p0, @p1 ... (Nothing is NULL) and returns
    ''' the rows it reads.
    ''' </summary>
    Friend Function situationQuery(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, New MySql.Data.MySqlClient.MySqlConnection(DatabaseConnection))
        For x As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & x, If(values(x), DBNull.Value))
        Next
        situationQuery = New DataTable
        Call New MySql.Data.MySqlClient.MySqlDataAdapter(cmd).Fill(situationQuery)
    End Function

    ''' <summary>
    ''' The degrees of SituationObjects columns Vnn (degrees) and Vnn+1 (minutes) as the templates
    ''' take them: positive, longitudes counted west.
    ''' </summary>
    Private Function situationDegrees(ByVal row As DataRow, ByVal column As Integer) As String
        Dim value As Double = Math.Abs(Val(row("V" & column.ToString("00")).ToString)) + Math.Abs(Val(row("V" & (column + 1).ToString("00")).ToString)) / 60
        Return value.ToString("0.000000", Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Function situationPoint(ByVal westLongitude As Double, ByVal latitude As Double) As String
        Return westLongitude.ToString(Globalization.CultureInfo.InvariantCulture) & "," & latitude.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub writeSituationFile(ByVal name As String, ByVal text As String)
        For Each c As Char In IO.Path.GetInvalidFileNameChars
            name = name.Replace(c, "_")
        Next
        IO.File.WriteAllText(DropBoxPath & "\" & name & ".kml", text)
    End Sub

    ''' <summary>
    ''' Fills an operational-period list with the recent periods of the incident and the periods
    ''' of its archived ICS 201 forms, each as "MM/dd/yy HH:mm to MM/dd/yy HH:mm" (or in the
    ''' periodFormat given, for the windows that read the start as 16 characters).
    ''' </summary>
    Public Sub FillPeriodSelector(ByVal PeriodSelector As ComboBox, Optional ByVal periodFormat As String = "MM/dd/yy HH:mm")
        Dim testSQL As DataSet
        Dim testRow As DataRow
        Dim IAP As Integer = 0
        ' Periods are built only when the incident date is valid. Otherwise PeriodSelector keeps
        ' its designer items.
        If IsDate(Incident_Date) Then
            ' set up the operational periods.
            Dim MyDateRange() As IAP.OpsPeriodDef
            Dim thistime As Date
            ' This is the end of the first period; the loop below builds periods up to one period
            ' past it.
            thistime = DateAdd(DateInterval.Hour, opPeriodHours, Incident_Date)

            Dim RecDate As Date = Incident_Date
            ' Periods start at the incident date and step by opPeriodHours until they pass one
            ' period beyond it. With 12 hours this builds two periods, 0–12 and 12–24, so IAP ends
            ' at 2.
            While RecDate <= thistime
                IAP = IAP + 1
                ' The upper bound is IAP, so the array always has one unused element at the end.
                ' Only indexes 0 to IAP-1 are filled and read.
                ReDim Preserve MyDateRange(IAP)
                MyDateRange(IAP - 1).OpsPeriod = IAP
                MyDateRange(IAP - 1).StartTime = RecDate
                RecDate = DateAdd(DateInterval.Hour, opPeriodHours, RecDate)
                MyDateRange(IAP - 1).EndTime = RecDate
                ' this is so we catch cases where a user is setting a pio for multiple days.
                If RecDate > DateAdd(DateInterval.Day, 2, thistime) Then Exit While
            End While
            PeriodSelector.Items.Clear()

            ' This adds the newest period first, then up to two older ones. With fewer than three
            ' periods the index goes below zero, and the catch stops the adding while keeping the
            ' entries already added. With 12-hour periods that leaves two entries.
            Try
                Dim temp As String
                ' The "MM/dd/yy HH:mm" start time is exactly 14 characters, which is what
                ' Mid(PeriodSelector.Text, 1, 14) reads back in the checkbox handlers. Changing
                ' this format breaks those CDate calls.
                temp = Format(MyDateRange(IAP - 1).StartTime, periodFormat) & " to " & Format(MyDateRange(IAP - 1).EndTime, periodFormat)
                PeriodSelector.Items.Add(temp)
                temp = Format(MyDateRange(IAP - 2).StartTime, periodFormat) & " to " & Format(MyDateRange(IAP - 2).EndTime, periodFormat)
                PeriodSelector.Items.Add(temp)
                temp = Format(MyDateRange(IAP - 3).StartTime, periodFormat) & " to " & Format(MyDateRange(IAP - 3).EndTime, periodFormat)
                PeriodSelector.Items.Add(temp)
            Catch ex As Exception
            End Try

            ' Results come newest first, so periods found from the archive are added in that order
            ' after the recent ones.
            testSQL = SQLquery("SELECT eventTime FROM ICS201 WHERE incident='" & fixTic(myMissionName) & "' GROUP BY eventtime ORDER BY eventtime DESC")
            If Not dataEOF(testSQL) Then
                For Each testRow In testSQL.Tables(0).Rows
                    Dim PIONum As Integer = -1
                    For thisnum As Integer = 0 To IAP - 1
                        ' Each archived 201 time is matched with the start inclusive and the end
                        ' exclusive. A time outside every built period leaves PIONum at -1 and is
                        ' skipped.
                        If CDate(testRow("eventTime")) >= MyDateRange(thisnum).StartTime And CDate(testRow("eventTime")) < MyDateRange(thisnum).EndTime Then
                            PIONum = thisnum
                            Exit For
                        End If
                    Next

                    ' found it store the required info.
                    If PIONum > -1 Then
                        Dim temp As String = Format(MyDateRange(PIONum).StartTime, periodFormat) & " to " & Format(MyDateRange(PIONum).EndTime, periodFormat)
                        ' but add it only if the op period isn't already in the combobox
                        PIONum = -1
                        ' This compares the display text, so a period already listed from the
                        ' recent ones is not added twice. Only whether a match exists matters, not
                        ' which index.
                        For thisnum As Integer = 0 To PeriodSelector.Items.Count - 1
                            If PeriodSelector.Items(thisnum) = temp Then PIONum = thisnum
                        Next
                        If PIONum = -1 Then
                            PeriodSelector.Items.Add(temp)
                        End If
                    End If
                Next
            End If
        End If
    End Sub
End Module
