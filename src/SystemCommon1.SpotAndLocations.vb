Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Partial Module SystemCommon1

    ''' <summary>
    ''' For each SPOTassets row that is selected, downloads that asset's message feed and scans it
    ''' for "TRACK" markers. The first track whose timestamp has no APRS row for this asset and wing
    ''' is parsed and inserted, and scanning of that feed then stops. A call therefore stores at
    ''' most one new point per asset. A download or parse failure for one asset is caught, so the
    ''' remaining assets are still processed.
    ''' </summary>
    Public Sub readSPOT(Optional specificAsset As String = "")
        Dim ds As DataSet
        Dim ds2 As DataSet
        Dim oneRec As DataRow
        Dim XMLreply As String
        Dim lat As Double
        Dim lon As Double
        Dim x As Integer
        Dim MsgTime As Date
        Dim indx1 As Integer
        Dim indx2 As Integer
        Dim includeAsset As Boolean = True

        ' first try to download the feed
        ' get data from SPOT website
        ds = SQLquery("SELECT * FROM SPOTassets")
        ' An empty asset table means there is nothing to download.
        If dataEOF(ds) Then Exit Sub

        For Each oneRec In ds.Tables(0).Rows
            ' An empty specificAsset selects every asset. Otherwise only a row whose LinkName
            ' equals it exactly is used. showVehicleLocation passes "number - asset", so LinkName
            ' must be stored in that form to match.
            If specificAsset = "" Then
                includeAsset = True
            ElseIf oneRec("LinkName").ToString = specificAsset Then
                includeAsset = True
            Else
                includeAsset = False
            End If

            If includeAsset Then
                Try
                    ' The base address comes from r.GetSetting, with a fallback default. The
                    ' asset's link column and "/message" are appended to it, and the whole reply
                    ' is read as text.
                    Dim objStream As Stream = Net.WebRequest _
                        .Create(r.GetSetting("ICS Toolbox", "Web", "SPOT", "http://127.0.0.1:8089/spot/feed/") &
                                oneRec("link") & "/message").GetResponse.GetResponseStream()
                    Dim objReader As New StreamReader(objStream)
                    XMLreply = objReader.ReadToEnd()

                    ' now parse the returned XML code looking for participants
                    x = 1
                    ' InStr is 1-based and returns 0 when the text is absent, which ends the loop.
                    ' Starting at x + 1 skips position 1.
                    x = InStr(x + 1, XMLreply, "TRACK")
                    While x > 0
                        ' extract time. If within one second of prior, ignore it.
                        indx1 = InStr(x, XMLreply, "dateTime")
                        indx2 = InStr(indx1, XMLreply, ",")
                        ' The key and value searches start at the current marker, so they read the
                        ' fields that follow this track. If "dateTime" starts at 100 and the next
                        ' comma is at 136, the text taken starts at 111 and is 24 characters long,
                        ' which drops the key, its quotes and colon, and the closing quote.
                        MsgTime = Iso8601TimeToLocalVbTime(Mid(XMLreply, indx1 + 11, indx2 - indx1 - 12))
                        ' The lookup on id, wing and exact timestamp keeps a report that is
                        ' already stored from being inserted twice.
                        ds2 = SQLquery("select * FROM APRS where id='" & fixTic(oneRec("linkName").ToString) & "' AND wing='" &
                                       Trim(WingID) & "' AND EventtimeStamp='" & MYSQLdate(MsgTime) & "'")
                        If dataEOF(ds2) Then
                            indx1 = InStr(x, XMLreply, "latitude")
                            indx2 = InStr(indx1, XMLreply, ",")
                            ' If "latitude" starts at 200 and the comma is at 214, the value
                            ' starts at 210 and is 4 characters long. For the text 45.5 that
                            ' becomes the Double 45.5 through implicit conversion.
                            lat = Mid(XMLreply, indx1 + 10, indx2 - indx1 - 10)

                            indx1 = InStr(x, XMLreply, "longitude")
                            indx2 = InStr(indx1, XMLreply, ",")
                            ' The longitude text starts 12 characters past the key's first letter
                            ' and stops before the next comma.
                            lon = Mid(XMLreply, indx1 + 12, indx2 - indx1 - 12)

                            ' if a duplicate then skip
                            Dim q3 As String = "EventtimeStamp, wing"
                            ' Column names (q3) and values (q4) are built in step. Each column
                            ' appended to q3 needs its value at the same position in q4. Latitude,
                            ' longitude and type go in unquoted as numbers.
                            Dim q4 As String = "'" & MYSQLdate(MsgTime) & "', '" & Trim(WingID) & "'"
                            q3 &= ", id"
                            q4 &= ", '" & fixTic(oneRec("linkName").ToString) & "'"
                            q3 &= ", latitude"
                            q4 &= ", " & lat
                            q3 &= ", longitude"
                            q4 &= ", " & lon
                            q3 &= ", type"
                            q4 &= ", 0"
                            q3 &= ", fid"
                            ' fid is the current time as UTC file-time ticks, written as text.
                            q4 &= ", '" & Now.ToFileTimeUtc.ToString & "'"

                            SQLexecute("INSERT INTO APRS (" & q3 & ") values (" & q4 & ")")
                            ' Leaving here means later unseen tracks in this feed wait for the
                            ' next call.
                            Exit While
                        Else
                            Dim lastkey As String = ds2.Tables(0).Rows(0)("recordnumber")
                        End If
                        ' The next search starts one character past the current marker, so the
                        ' same marker is not found again.
                        x = InStr(x + 1, XMLreply, "TRACK")
                    End While

                    ' close streams
                    objReader.Close()
                    objStream.Close()

                Catch ex As Exception
                    ' The failure is kept only in the local XMLreply, and the loop moves on to the
                    ' next asset.
                    XMLreply = "Unable to download content"
                End Try
            End If
        Next oneRec

    End Sub



    ''' <summary>
    ''' Returns True only when fileName exists and its whole text equals fileText exactly, compared
    ''' case by case. The reader detects the encoding from any byte-order mark. A missing file
    ''' counts as different, so showVehicleLocation writes the KML the first time.
    ''' </summary>
    Public Function CompareFile2text(ByVal fileText As String,
                                     ByVal fileName As String
                                    ) As Boolean

        CompareFile2text = True

        '  old goes to oldString
        If File.Exists(fileName) Then
            Dim oldString As String
            Using oldReader As New StreamReader(fileName, True)
                oldString = oldReader.ReadToEnd()
            End Using

            '  new and old match, same file
            If Not oldString = fileText Then CompareFile2text = False
        Else
            ' the file does not exis, so this must be a new verions
            CompareFile2text = False
        End If
        Return CompareFile2text

    End Function

    ''' <summary>
    ''' Matches by prefix with String.StartsWith, so "note" also matches "notepad". An empty name
    ''' matches the first process listed. txt only collects names and does not affect the result.
    ''' </summary>
    Public Function IsProcessRunning(name As String) As Boolean

        ' get running processes.
        Dim Processes() As Process = Process.GetProcesses
        Dim txt As String = ""

        'Only used to see all of the processes running.
        ' for debugging only
        For Each process In Processes
            txt = txt & process.ProcessName & vbCrLf
            If process.ProcessName.StartsWith(name) Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Prunes APRS rows older than two days and removes this incident's 'Ref' vehicle objects. For
    ''' each non-aircraft ICS218 row it writes a SituationObjects row at the staging-area location,
    ''' fills a VehTable entry and pulls the newest SPOT point. A second pass renders each entry
    ''' from the KML template. A file is written and its SituationObjects row updated only when the
    ''' text changed and both coordinates are positive.
    ''' </summary>
    Public Sub showVehicleLocation()
        ' get last two days of data
        SQLexecute("delete FROM APRS WHERE eventTimeStamp <'" & MYSQLdate(DateAdd(DateInterval.Day, -2,
                   Now)) & "'")

        ' VehTable keeps one spare slot past the last vehicle. With 3 vehicles the upper bound is
        ' 3, and the final loop runs 0 to 2. With no vehicles the bound stays 1, so the final loop
        ' visits the blank slot 0.
        ReDim VehTable(1)

        Dim ds As DataSet
        Dim ds2 As DataSet
        Dim oneRec As DataRow
        Dim twoRec As DataRow
        Dim x As Integer
        Dim XMLreply As String
        Dim vehCount As Integer = 0
        Dim fid As String

        ' clear and rebuild vehicles
        SQLexecute("delete FROM SituationObjects WHERE V10='Ref' AND wing='" & Trim(WingID) &
                   "' AND incident='" & fixTic(incident_Number) & "' AND objType='Vehicle'")

        ' create/update so that staging areas are cleaned up.
        ds = SQLquery("SELECT * FROM ICS218 WHERE wing='" & Trim(WingID) & "' AND incident='" & fixTic(incident_Number) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' AND aircraft=FALSE")

        Dim iconType = "truck.png"

        For Each oneRec In ds.Tables(0).Rows

            ' The same fid goes into the inserted row and the VehTable entry. The UPDATE in the
            ' map pass finds the row through it.
            fid = Now.ToFileTimeUtc.ToString

            ' write a location reference for "staging area"
            Dim q1 As String = "V00"
            Dim q2 As String = "'" & fixTic(oneRec("asset").ToString) & "'"
            q1 &= ", V01"
            q2 &= ", " & fixBlank(oneRec("vehtype").ToString)
            q1 &= ", V02"
            q2 &= ", NULL"
            q1 &= ", V09"
            q2 &= ", " & fixBlank(oneRec("stagingarea").ToString)
            q1 &= ", V10"
            q2 &= ", 'Ref'"

            ' find staging area location
            Dim stageArea = UCase(oneRec("stagingarea").ToString)
            ' The staging area name, upper-cased, is looked up as an airport ident. If there is no
            ' match, V05 to V08 are left out and the entry keeps no time or coordinates from this
            ' step.
            ds2 = SQLquery("SELECT latitude, longitude FROM PUBARPTS WHERE ident='" & fixTic(stageArea) &
                           "'")

            ' Every vehicle has its own entry, placed at its staging area where that is found.
            ReDim Preserve VehTable(vehCount + 1)
            VehTable(vehCount).tail = oneRec("asset").ToString
            VehTable(vehCount).type = oneRec("vehtype").ToString
            VehTable(vehCount).fid = fid

            'write a location reference for most recent report
            If Not dataEOF(ds2) Then
                twoRec = ds2.Tables(0).Rows(0)
                VehTable(vehCount).latitude = CDbl(twoRec("latitude"))
                VehTable(vehCount).longitude = CDbl(twoRec("longitude"))
                VehTable(vehCount).callSign = ""
                ' Incident_Date becomes the baseline that a SPOT report must be newer than to
                ' replace the staging position.
                VehTable(vehCount).lastTime = Incident_Date.ToString

                q1 &= ", V05"
                ' V05 is whole degrees and V06 is the remaining minutes to 4 decimals. 38.7525
                ' gives 38 and 45.1500. Int rounds down, so -77.25 gives -78 and 45.0000.
                q2 &= ", " & Int(twoRec("latitude"))
                q1 &= ", V06"
                q2 &= ", " & FormatNumber((CDbl(twoRec("latitude")) - Int(twoRec("latitude"))) * 60, 4, TriState.True, TriState.False, TriState.False)
                q1 &= ", V07"
                q2 &= ", " & Int(twoRec("longitude"))
                q1 &= ", V08"
                q2 &= ", " & FormatNumber((CDbl(twoRec("longitude")) - Int(twoRec("longitude"))) * 60, 4, TriState.True, TriState.False, TriState.False)
            End If

            q1 &= ", incidentName"
            q2 &= ", '" & fixTic(myMissionName) & "'"
            q1 &= ", wing"
            q2 &= ", '" & Trim(WingID) & "'"
            q1 &= ", tasking"
            q2 &= ", 'Ref'"
            q1 &= ", objType"
            q2 &= ", 'Vehicle'"
            q1 &= ", modified"
            q2 &= ", '" & Now.ToFileTimeUtc & "'"
            q1 &= ", fid"
            q2 &= ", '" & fid & "'"
            q1 &= ", `Group`"
            q2 &= ", 'Resource'"

            ' Clears this asset's non-Resource objects for the mission before the insert. Earlier
            ' Resource rows were already removed by the delete above.
            SQLexecute("DELETE FROM SituationObjects WHERE `Group`<>'Resource' AND v00='" & fixTic(oneRec("asset").ToString) & "' AND incidentName='" & fixTic(myMissionName) & "'")
            SQLexecute("INSERT INTO SituationObjects (" & q1 & ") VALUES (" & q2 & ")")

            ' Fetches only the SPOT asset whose LinkName is "number - asset", so the APRS query
            ' below can see a point stored just now.
            readSPOT(oneRec("number").ToString & " - " & oneRec("asset").ToString)

            ' check SPOT data
            ds2 = SQLquery("SELECT latitude, longitude, eventTimeStamp FROM APRS WHERE id='" & fixTic(oneRec("asset").ToString) & "' ORDER BY eventTimeStamp DESC")
            ' Descending order puts the newest report first, and only that row is compared. When
            ' the staging lookup failed, lastTime is not a date, so the baseline becomes one day
            ' ago.
            If Not dataEOF(ds2) Then
                ' get data from SPOT website
                twoRec = ds2.Tables(0).Rows(0)
                ' is it newer than the SSE reports
                If Not IsDate(VehTable(vehCount).lastTime) Then VehTable(vehCount).lastTime = DateAdd(DateInterval.Day, -1, (Now))
                ' update if SPOT is newer
                If CDate(twoRec("eventTimeStamp")) > CDate(VehTable(vehCount).lastTime) Then
                    VehTable(vehCount).latitude = twoRec("latitude")
                    VehTable(vehCount).longitude = -twoRec("longitude") ' the tracker counts west negative, the table west positive
                    VehTable(vehCount).lastTime = CDate(twoRec("eventTimeStamp")).ToString
                    ' Status is set only when a SPOT report wins. Otherwise it stays empty, and
                    ' the colour below stays empty too.
                    VehTable(vehCount).status = "Active"
                End If
            End If
            ' The index is advanced after each row so it matches the slot reserved by ReDim
            ' Preserve.
            vehCount += 1
        Next oneRec

        ' now update under google maps
        For x = 0 To (VehTable.GetUpperBound(0) - 1)

            ' identify the tail/callsign
            Dim tailCallsign As String = VehTable(x).tail & " (" & VehTable(x).callSign & ")"
            Dim AircraftStatus As String
            Dim color As String = ""

            If VehTable(x).assignment = "" Then VehTable(x).assignment = "Not Tasked"
            Dim desciption = VehTable(x).type & " " & VehTable(x).status & " [" &
                             VehTable(x).assignment & "]"
            ' Coordinates become strings with 4 decimals. The comparison and the minute arithmetic
            ' later convert them back to numbers.
            Dim lat As String = FormatNumber(VehTable(x).latitude, 4, TriState.True, TriState.UseDefault, TriState.UseDefault)
            Dim lon As String = FormatNumber(VehTable(x).longitude, 4, TriState.True, TriState.UseDefault, TriState.UseDefault)

            ' fix color
            AircraftStatus = VehTable(x).status
            ' A status outside these four leaves color empty, and V03 is then written as ''.
            Select Case AircraftStatus
                Case "Available"
                    color = "ff00ff00"
                Case "Active"
                    color = "ff0000ff"
                Case "At Base"
                    color = "ffffffff"
                Case "Not Mission Capable"
                    color = "ff00ffff"
            End Select

            Try
                ' The template is reread for every vehicle because the replacements below
                ' overwrite its placeholders. If it cannot be read, the whole map pass stops, not
                ' just this vehicle.
                Using objReader As New StreamReader(Application.StartupPath & "\" &
                                                    "vehicle-Template.kml")
                    KMLworkspace = objReader.ReadToEnd
                End Using
            Catch ex As Exception
                Exit For
            End Try

            ' now replace content
            iconType = If(VehTable(x).type = "Ground Team", "hiker.png", "truck.png")
            KMLworkspace = KMLworkspace.Replace("truck.png", iconType)
            KMLworkspace = KMLworkspace.Replace("V00", tailCallsign)
            KMLworkspace = KMLworkspace.Replace("V03", "ffffffff")
            KMLworkspace = KMLworkspace.Replace("ACdescription", desciption)
            KMLworkspace = KMLworkspace.Replace("AClongitude", lon)
            KMLworkspace = KMLworkspace.Replace("AClatitude", lat)
            KMLworkspace = KMLworkspace.Replace("V20", "00ffffff")

            ' if file is changed then write it out and decide to restart process.
            If Not CompareFile2text(KMLworkspace, DropBoxPath & "\Vehicle - " &
                                    VehTable(x).tail & ".kml") And CDbl(lon) > 0 And CDbl(lat) > 0 Then

                ' Waits GoogleDelayTime seconds, calling DoEvents so the window keeps handling
                ' messages. The wait happens only for files that are about to be rewritten.
                Dim pause As Date = DateAdd(DateInterval.Second, GoogleDelayTime, (Now))

                ' Loop until the pause interval has elapsed.
                While Now < pause
                    Application.DoEvents()
                End While

                showMap = True
                ' CreateDirectory does nothing when the folder already exists.
                Directory.CreateDirectory(DropBoxPath)
                File.WriteAllText(DropBoxPath & "\Vehicle - " & VehTable(x).tail & ".kml", KMLworkspace)

                ' Updates the row inserted in the first loop, found by fid. V05 to V08 use the
                ' same degree and minute split as the insert.
                Dim q1 As String = "V03='" & color & "'"
                q1 &= ", V04='" & fixTic(desciption) & "'"
                q1 &= ", V05=" & Int(lat)
                q1 &= ", V06=" & FormatNumber((lat - Int(lat)) * 60, 4, TriState.True, TriState.False, TriState.False)
                q1 &= ", V07=" & Int(lon)
                q1 &= ", V08=" & FormatNumber((lon - Int(lon)) * 60, 4, TriState.True, TriState.False, TriState.False)
                SQLexecute("UPDATE SituationObjects SET " & q1 & " WHERE fid='" & VehTable(x).
                           fid & "'")

            End If

        Next x

    End Sub

    ''' <summary>
    ''' Prunes APRS rows older than two days and resets ACtable. Only when initialize is True does
    ''' it add a Resource row for each asset of the organization and wing that has no
    ''' SituationObjects row in this mission. Home base coordinates are filled when the base is
    ''' found.
    ''' </summary>
    Public Sub showAssetLocation(Optional initialize As Boolean = False)
        ' get last two days of data
        SQLexecute("delete FROM APRS WHERE eventTimeStamp <'" & MYSQLdate(DateAdd(DateInterval.Day, -2, Now)) & "'")

        ReDim ACtable(1)
        Dim ds As DataSet
        Dim ds2 As DataSet
        Dim oneRec As DataRow
        Dim twoRec As DataRow

        ' these should only run once per APRS session.
        ' Set initial location of Air Assets
        If initialize Then
            ' The parameter is passed ByVal, so clearing it affects only this call and not the
            ' caller's value.
            initialize = False
            ' need to get the APRS key for all of the "tactical callsigns"
            ' assets have been identified.  Need to links in "AllAssests" to APRSTraks by location

            ' update location of aircraft in the situation database
            ds = SQLquery("SELECT * FROM Assets WHERE organization='" & fixTic(myOrganization) & "' AND wing='" & WingID & "'")
            If Not dataEOF(ds) Then
                For Each oneRec In ds.Tables(0).Rows
                    ds2 = SQLquery("SELECT id FROM SituationObjects WHERE v00='" & fixTic(oneRec("assetID").ToString) & "' AND incidentName='" & fixTic(myMissionName) & "'")
                    If dataEOF(ds2) Then
                        Dim q1 As String = "V00"
                        Dim q2 As String = "'" & fixTic(oneRec("assetID").ToString) & "'"
                        q1 &= ", objType"
                        ' The match ignores case, and any type other than "aircraft" is stored as
                        ' Vehicle.
                        Select Case LCase(oneRec("assetType"))
                            Case "aircraft" : q2 &= ", 'Aircraft'"
                            Case "vehicle" : q2 &= ", 'Vehicle'"
                            Case Else : q2 &= ", 'Vehicle'"
                        End Select

                        q1 &= ", incidentName"
                        q2 &= ", '" & fixTic(myMissionName) & "'"
                        q1 &= ", v01"
                        q2 &= ", '" & fixTic(oneRec("model").ToString) & "'"
                        q1 &= ", v02"
                        q2 &= ", '" & fixTic(oneRec("assetCallSign").ToString) & "'"
                        q1 &= ", v09"
                        q2 &= ", '" & fixTic(oneRec("assetHomeBase").ToString) & "'"
                        q1 &= ", v10"
                        q2 &= ", 'ref'"
                        If oneRec("assethomebase").ToString <> "" Then
                            ds2 = SQLquery("SELECT latitude, longitude FROM PUBARPTS WHERE ident='" & fixTic(oneRec("assethomebase").ToString) & "'")
                            If Not dataEOF(ds2) Then
                                twoRec = ds2.Tables(0).Rows(0)
                                q1 &= ", v05"
                                ' Latitude goes to v05 and v06, longitude to v07 and v08. The
                                ' False and True flags select the two parts that degree2degMin
                                ' returns.
                                q2 &= ", " & degree2degMin(twoRec("latitude"), False)
                                q1 &= ", v06"
                                q2 &= ", " & degree2degMin(twoRec("latitude"), True)
                                q1 &= ", v07"
                                q2 &= ", " & degree2degMin(twoRec("longitude"), False)
                                q1 &= ", v08"
                                q2 &= ", " & degree2degMin(twoRec("longitude"), True)
                            End If
                        End If

                        q1 &= ", Tasking"
                        ' The value is the call sign, three spaces, the time as MM/dd/yy HH:mm, a
                        ' line break, then "[Not Assigned]    Available".
                        q2 &= ", '" & fixTic(oneRec("assetCallSign").ToString) & "   " & Format(Now, "MM/dd/yy HH:mm") & vbCrLf & "[Not Assigned]    Available'"
                        q1 &= ", fid"
                        q2 &= ", '" & Now.ToFileTimeUtc.ToString & "'"
                        q1 &= ", modified"
                        ' fid and modified each read Now separately, so the two values can differ.
                        q2 &= ", '" & Now.ToFileTimeUtc.ToString & "'"
                        q1 &= ", `Group`"
                        q2 &= ", 'Resource'"
                        SQLexecute("INSERT INTO SituationObjects (" & q1 & ") VALUES (" & q2 & ")")

                    End If
                Next
            End If
        End If

    End Sub

    Public Sub refresh()
    End Sub

    ''' <summary>
    ''' Reads each file as text, turns it into ASCII bytes and compares the MD5 hashes. A missing
    ''' first file throws. A missing second file, or any error while reading, returns False. Opening
    ''' with FileMode.Open also asks for write access, so a locked or read-only file ends in the
    ''' catch.
    ''' </summary>
    Private Function FileCompare(FileFullPath1 As String,
                                 FileFullPath2 As String) As Boolean
        Dim offlineHash As MD5CryptoServiceProvider = New MD5CryptoServiceProvider()
        Dim asciiEncoder As ASCIIEncoding = New ASCIIEncoding()

        '  used to point to the file that we need
        Dim fileToDoMD5 As String

        ' get first file md5 hash
        fileToDoMD5 = FileFullPath1

        '  MD5 function needs to know if the file exists to be able to
        ' do the MD5 operation
        If Not (File.Exists(fileToDoMD5)) Then
            Throw New Exception(fileToDoMD5 & " doesn't exist")
        End If


        ' do the comparision of if the files are the same
        '  read the file
        If File.Exists(FileFullPath2) Then


            Dim newFileByte As Byte()
            Dim oldFileByte As Byte()
            Dim oldFileMD5 As String
            Dim newFileMD5 As String
            Dim comparisionResult As Boolean

            Try
                '   this gets the MD5 the file
                Dim newFile As New FileStream(FileFullPath1, IO.FileMode.Open)
                Dim srNewFile As New StreamReader(newFile)
                newFileByte = asciiEncoder.GetBytes(srNewFile.ReadToEnd())
                ' oldFileMD5 holds the first file's hash and newFileMD5 the second's. Only their
                ' equality matters.
                oldFileMD5 = asciiEncoder.GetString(offlineHash.ComputeHash(newFileByte))


                srNewFile.Close()
                newFile.Close()

                ' get second file md5 hash
                fileToDoMD5 = FileFullPath2
                '   get the md5 data from old file
                Dim oldFile As New FileStream(FileFullPath2, IO.FileMode.Open)
                Dim srOldFile As New StreamReader(oldFile)
                oldFileByte = asciiEncoder.GetBytes(srOldFile.ReadToEnd())
                newFileMD5 = asciiEncoder.GetString(offlineHash.ComputeHash(oldFileByte))

                'do the comparision
                comparisionResult = (oldFileMD5 = newFileMD5)

                srOldFile.Close()
                oldFile.Close()

                'force the 2 file to close, so we can delete them if needed
                newFileByte = Nothing
                oldFileByte = Nothing
            Catch ex As Exception
                ' if any errors occur. some possible causes could be because 1 of the file is locked instead
                ' this meant a new version, so reload the old file, and reload the new file
                Return False
            End Try

            '  return the result of the comparision
            Return comparisionResult
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The canvas keeps the source's size, so the rotated image is clipped. A 200×100 image turned
    ''' 90 degrees shows its middle 100×100 with transparent 50-pixel bands at the left and right.
    ''' </summary>
    Public Function RotateImage(ByVal img As Image,
                                ByVal rotationAngle As Single) As Image

        Dim bmp As New Bitmap(img.Width, img.Height)
        ' The source DPI is copied so code that scales by resolution keeps the same physical size.
        bmp.SetResolution(img.HorizontalResolution, img.VerticalResolution)

        Using gr As Graphics = Graphics.FromImage(bmp)
            ' The transforms translate to the centre, rotate by rotationAngle degrees and
            ' translate back, so the rotation turns about the canvas centre. The draw offset works
            ' out to zero because the sizes are equal.
            gr.TranslateTransform(bmp.Width / 2.0F, bmp.Height / 2.0F)
            gr.RotateTransform(rotationAngle)
            gr.TranslateTransform(-CSng(bmp.Width) / 2.0F, -CSng(bmp.Height) / 2.0F)
            gr.DrawImage(img, Convert.ToInt32((bmp.Width / 2) - (img.Width / 2)),
                         Convert.ToInt32(bmp.Height / 2 - (img.Height / 2)))
        End Using

        Return bmp
    End Function

End Module
