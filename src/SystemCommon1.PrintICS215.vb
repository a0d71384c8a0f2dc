' Turns a tasking's written track list into a Google Earth KML route file, fills the ICS 215 text
' template from caller-supplied matrices into a dated RTF file, and works out the report folder
' those outputs belong in. GoogleRouteSearch reads the tasking row through SQLquery, parses each
' "Track N from … to …" sentence into decimal coordinates and writes the KML under the common
' application data folder. printICS215 asks BuildTargetPDFfolder for the folder matching the
' global Incident_Date and then replaces every "*%" placeholder in the template.
' BuildTargetPDFfolder sets the shared DefaultMissionReportFolder and uses myMissionName, so both
' must be set before a report is built.
Imports System.IO

Imports MySql.Data.MySqlClient

Partial Module SystemCommon1


    ''' <summary>
    ''' Writes "&lt;shortName&gt;.kml" only when the tasking's text contains the phrase "The
    ''' coordinates for each track"; if there is no matching row or no such text, nothing is
    ''' written.
    ''' </summary>
    Sub GoogleRouteSearch(ByVal shortName As String, ByVal mission As String)
        Dim rs As DataSet
        Dim rw As DataRow
        Dim strA As String
        Dim deliverables As String
        Dim intx As Integer = 1
        Dim track As String
        Dim pos As Integer
        Dim pos2 As Integer
        Dim pos3 As Integer
        Dim start As Integer
        Dim content As String = ""
        Dim latStart As Double
        Dim longStart As Double
        Dim latEnd As Double
        Dim longEnd As Double
        Dim startCoord As String = ""

        ' Looks up one tasking by incident and short description; Nothing arguments become empty
        ' strings and are escaped before they are concatenated into the SQL.
        rs = SQLquery("SELECT deliverables, instructions FROM Taskings WHERE incident='" & MySqlHelper.EscapeString(If(mission, "")) & "' AND shortDesc='" & MySqlHelper.EscapeString(If(shortName, "")) & "'")

        If Not dataEOF(rs) Then

            rw = rs.Tables(0).Rows(0)
            ' Chooses which column holds the track text: instructions is picked only when its text
            ' has the phrase, and deliverables takes priority again whenever it also has the
            ' phrase.
            deliverables = "deliverables"
            If Not checkNull(rw("instructions")) AndAlso InStr(rw("instructions"), "The coordinates for each track ") > 0 Then
                deliverables = "instructions"
            End If
            If Not checkNull(rw("deliverables")) AndAlso InStr(rw("deliverables"), "The coordinates for each track") > 0 Then
                deliverables = "deliverables"
            End If
            If Not checkNull(rw(deliverables)) Then
                strA = rw(deliverables)

                If InStr(strA, "The coordinates for each track") > 0 Then
                    ' The KML header and styles are fixed text; only the name elements vary, and
                    ' FixXML is applied to shortName each time it is inserted into XML.
                    content = content & "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "UTF-8" & Chr(34) & "?>" & vbLf
                    content = content & "<kml xmlns=" & Chr(34) & "http://earth.google.com/kml/2.2" & Chr(34) & ">" & vbLf
                    content = content & "<Document>" & vbLf
                    content = content & "<name>" & FixXML(shortName) & "</name>" & vbLf
                    content = content & "<open>1</open>" & vbLf

                    ' KML colours are written as aabbggrr, so 7fff0000 is a half-transparent blue;
                    ' the grid line styles differ only in width.
                    content = content & "<Style id=" & Chr(34) & "GridOutline" & Chr(34) & ">" & vbLf
                    content = content & "    <LineStyle>" & vbLf
                    content = content & "        <color>7fff0000</color>" & vbLf
                    content = content & "        <width>4</width>" & vbLf
                    content = content & "    </LineStyle>" & vbLf
                    content = content & "</Style>" & vbLf

                    content = content & "<Style id=" & Chr(34) & "subGridOutline" & Chr(34) & ">" & vbLf
                    content = content & "    <LineStyle>" & vbLf
                    content = content & "        <color>7fff0000</color>" & vbLf
                    content = content & "        <width>2</width>" & vbLf
                    content = content & "    </LineStyle>" & vbLf
                    content = content & "</Style>" & vbLf

                    content = content & "<Style id=" & Chr(34) & "noIcon" & Chr(34) & ">" & vbLf
                    content = content & "    <IconStyle>" & vbLf
                    content = content & "        <scale>1.3</scale>" & vbLf
                    content = content & "        <icon>" & vbLf
                    content = content & "            <href></href>" & vbLf
                    content = content & "            <hotSpot></hotSpot>" & vbLf
                    content = content & "        </icon>" & vbLf
                    content = content & "    </IconStyle>" & vbLf
                    content = content & "</Style>" & vbLf
                    ' A single LineString collects every track, so consecutive tracks are joined
                    ' end to end in the order they are numbered.
                    content = content & "<Placemark>" & vbLf
                    content = content & "   <name>" & FixXML(shortName) & "</name>" & vbLf
                    content = content & "   <LineString>" & vbLf
                    content = content & "      <extrude>0</extrude>" & vbLf
                    content = content & "      <tessellate>0</tessellate>" & vbLf
                    content = content & "      <altitudeMode>clampToground</altitudeMode>" & vbLf
                    content = content & "      <coordinates>" & vbLf
                    ' Track numbers must run 1, 2, 3 … without gaps, because the loop stops at the
                    ' first number whose "Track N from" text is missing.
                    pos = InStr(strA, "Track " & intx & " from")
                    Do While pos > 0
                        pos2 = InStr(strA, "Track " & intx + 1 & " from")
                        ' A track's text runs until the next track's marker starts, or to the end
                        ' of the string for the last track.
                        If pos2 = 0 Then pos2 = Len(strA) + 1
                        If pos > 0 Then
                            track = Mid(strA, pos, pos2 - pos)

                            ' Parsing starts after the first "m " (the end of "from "). For
                            ' example, "Track 1 from 38 30.0N 077 15.0W to 38 31.5'N 077 15.0'W"
                            ' gives degrees 38 and minutes 30.0, so latStart is 38.5.
                            start = InStr(track, "m ") + 2
                            pos3 = InStr(start, track, " ")

                            ' The substrings are converted to Double implicitly, so text that is
                            ' not numeric between the markers raises a conversion error.
                            latStart = Mid(track, start, pos3 - start)
                            start = pos3 + 1
                            pos3 = InStr(start, track, "N")
                            ' Minutes may be followed by an apostrophe before the hemisphere
                            ' letter, so the end position is moved back past it.
                            If Mid(track, pos3 - 1, 1) = "'" Then pos3 = pos3 - 1
                            latStart = latStart + (Mid(track, start, pos3 - start) / 60)

                            ' Searching from the N position skips the hemisphere letter, so the
                            ' longitude degrees start after the following space.
                            start = InStr(pos3, track, " ") + 1
                            pos3 = InStr(start, track, " ")

                            longStart = Mid(track, start, pos3 - start)
                            start = pos3 + 1
                            pos3 = InStr(start, track, "W")
                            If Mid(track, pos3 - 1, 1) = "'" Then pos3 = pos3 - 1
                            longStart = longStart + (Mid(track, start, pos3 - start) / 60)
                            ' Only the first track sets the entry point. Longitudes are negated
                            ' because the text uses W, so 077 15.0W becomes -77.250.
                            If startCoord = "" Then startCoord = FormatNumber(-longStart, 3) + "," + FormatNumber(latStart, 3) + ",0"

                            ' The end point is found after "to " and parsed in the same degrees,
                            ' minutes, hemisphere order as the start point.
                            start = InStr(pos3, track, "to ") + 3
                            pos3 = InStr(start, track, " ")

                            latEnd = Mid(track, start, pos3 - start)
                            start = pos3 + 1
                            pos3 = InStr(start, track, "N")
                            If Mid(track, pos3 - 1, 1) = "'" Then pos3 = pos3 - 1
                            latEnd = latEnd + (Mid(track, start, pos3 - start) / 60)

                            start = InStr(pos3, track, " ") + 1
                            pos3 = InStr(start, track, " ")

                            longEnd = Mid(track, start, pos3 - start)
                            start = pos3 + 1
                            pos3 = InStr(start, track, "W")
                            If Mid(track, pos3 - 1, 1) = "'" Then pos3 = pos3 - 1
                            longEnd = longEnd + (Mid(track, start, pos3 - start) / 60)

                            ' Each track adds its start and end as "lon,lat,0" pairs, for example
                            ' "-77.250,38.500,0 -77.250,38.525,0".
                            content = content + "         " + FormatNumber(-longStart, 3) + "," + FormatNumber(latStart, 3) + ",0 " + FormatNumber(-longEnd, 3) + "," + FormatNumber(latEnd, 3) + ",0" + vbLf
                        End If
                        intx = intx + 1

                        pos = InStr(strA, "Track " & intx & " from")
                    Loop
                    content = content + "      </coordinates>" & vbLf
                    content = content + "   </LineString>" & vbLf
                    content = content + "</Placemark>" & vbLf
                    ' The second placemark marks the first track's start with the noIcon style,
                    ' whose icon href is empty.
                    content = content + "<Placemark>" & vbLf
                    content = content + " <name>" + FixXML(shortName) + " Entry</name>" & vbLf
                    content = content + "   <styleUrl>#noIcon</styleUrl>" & vbLf
                    content = content + "   <Point>" & vbLf
                    content = content + "      <coordinates>" + startCoord + "</coordinates>" & vbLf
                    content = content + "   </Point>" & vbLf
                    content = content + "</Placemark>" & vbLf
                    content = content + "</Document>" & vbLf
                    content = content + "</kml>" & vbLf

                    ' The file goes directly into the common application data folder and is named
                    ' after shortName, so a tasking with the same short name replaces the earlier
                    ' file.
                    Dim k2UFolder = System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData) & "\" & shortName & ".kml"

                    ' StreamWriter opened on a path overwrites any existing file of that name.
                    Dim streamWriterObj1 As New StreamWriter(k2UFolder)
                    streamWriterObj1.WriteLine(content)
                    streamWriterObj1.Close()

                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Builds the ICS 215 RTF for the current incident date and returns its full path. matrix is
    ''' indexed as (row, column group, column), and tMatrix supplies two values for each of rows 0
    ''' to 6.
    ''' </summary>
    Function printICS215(ByVal dFlag As Boolean, matrix As Object, tMatrix As Object, opPeriod As String) As String
        Dim path215 As String
        Dim path215RTF As String
        Dim strB As String
        Dim outString As String = ""
        Dim temp215 As String
        Dim pointerPos As Integer
        Dim fileNo As Integer
        Dim bEmpty As Boolean = False
        Dim rowPos As Integer
        Dim colCPos As Integer
        Dim colP As Integer
        Dim pos As Integer
        Dim pageNo As Integer

        ' Incident_Date is passed as the opPeriod argument, so a value that IsDate accepts selects
        ' the mission's operational-period folder.
        path215 = BuildTargetPDFfolder(Incident_Date)

        ' The file name uses the incident date as yyMMdd, for example "ICS215 240315.rtf", and any
        ' file already at that path is deleted first.
        path215RTF = path215 + "\ICS215 " + Format(Incident_Date, "yyMMdd") + ".rtf"

        If File.Exists(path215RTF) Then
            File.Delete(path215RTF)
        End If

        Dim streamWriterObj1 As StreamWriter
        Dim streamReaderObj As StreamReader

        streamWriterObj1 = New StreamWriter(path215RTF)
        Try

            SQLquery("SELECT * FROM ICS211 WHERE wing='" + MySqlHelper.EscapeString(Trim(WingID)) + "' AND incident='" + MySqlHelper.EscapeString(If(incident_Numbers(0), "")) + "' and incidentdate='" + MYSQLdate(Incident_Date) + "' ORDER BY stagingArea, name")

            ' The page loop runs exactly once, so outString holds one filled copy of the template.
            For pageNo = 1 To 1
                temp215 = System.Windows.Forms.Application.StartupPath + "\ics215.txt"
                streamReaderObj = New StreamReader(temp215)
                strB = streamReaderObj.ReadToEnd()

                ' Each placeholder is five characters: "*%" followed by a three-digit field number
                ' that Val reads as fileNo.
                pointerPos = InStr(strB, "*%")
                Do While pointerPos > 0 And Not bEmpty
                    fileNo = Val(Mid(strB, pointerPos + 2, 3))
                    temp215 = ""
                    ' When dFlag is False, temp215 stays empty, so every placeholder is removed
                    ' and the form comes out blank.
                    If dFlag Then

                        ' fileNo is decoded as row = hundreds digit and position = fileNo Mod 100;
                        ' positions below 32 go to group 0, those below 57 to group 1, and the
                        ' rest to group 2.
                        rowPos = Int(fileNo / 100)
                        If (fileNo Mod 100) < 32 Then
                            colP = 0
                        ElseIf (fileNo Mod 100) < 57 Then
                            colP = 1
                        Else
                            colP = 2
                        End If
                        ' Positions 82, 83 and 84 override the ranges and go to groups 0, 1 and 2,
                        ' each at column 22.
                        If (fileNo Mod 100) = 82 Then colP = 0
                        If (fileNo Mod 100) = 83 Then colP = 1
                        If (fileNo Mod 100) = 84 Then colP = 2

                        ' Within a group the column is the position minus 5, 30 or 55. For
                        ' example, fileNo 310 gives row 3, group 0, column 5.
                        pos = (fileNo Mod 100)
                        If pos < 32 Then
                            colCPos = (fileNo Mod 100) - 5
                        ElseIf pos < 57 Then
                            colCPos = (fileNo Mod 100) - 30
                        Else
                            colCPos = (fileNo Mod 100) - 55
                        End If
                        If pos = 82 Or pos = 83 Or pos = 84 Then
                            colCPos = 22
                        End If
                        ' Positions 27–31, 52–56 and 77–81 are shifted up by one. For example,
                        ' fileNo 228 gives 28 − 5 + 1 = 24, which keeps these fields clear of
                        ' column 22, used by positions 82–84.
                        If (pos >= 27 And pos <= 31) Or (pos >= 52 And pos <= 56) Or (pos >= 77 And pos <= 81) Then
                            colCPos = colCPos + 1
                        End If

                        ' Fields 0–2 are the incident header, field 3 is always blank, and fields
                        ' 4 and 5 of rows 0–6 come from tMatrix. All other fields go through
                        ' fix215 on the matrix cell.
                        Select Case fileNo
                            Case 3
                            Case 0
                                temp215 = incident_Numbers(0)
                            Case 1
                                temp215 = Format(Incident_Date, "MM/dd/yyyy")
                            Case 2
                                temp215 = opPeriod
                            Case 4
                                temp215 = tMatrix(0, 0)
                            Case 5
                                temp215 = tMatrix(0, 1)
                            Case 104
                                temp215 = tMatrix(1, 0)
                            Case 105
                                temp215 = tMatrix(1, 1)
                            Case 204
                                temp215 = tMatrix(2, 0)
                            Case 205
                                temp215 = tMatrix(2, 1)
                            Case 304
                                temp215 = tMatrix(3, 0)
                            Case 305
                                temp215 = tMatrix(3, 1)
                            Case 404
                                temp215 = tMatrix(4, 0)
                            Case 405
                                temp215 = tMatrix(4, 1)
                            Case 504
                                temp215 = tMatrix(5, 0)
                            Case 505
                                temp215 = tMatrix(5, 1)
                            Case 604
                                temp215 = tMatrix(6, 0)
                            Case 605
                                temp215 = tMatrix(6, 1)
                            Case Else
                                temp215 = fix215(matrix(rowPos, colP, colCPos))
                        End Select

                    End If
                    ' Splices the value in place of the five-character token, keeping the
                    ' remaining text exactly. Because the search restarts from the beginning each
                    ' time, every token is replaced on each pass.
                    strB = Mid(strB, 1, pointerPos - 1) + temp215 + Mid(strB, pointerPos + 5, Len(strB) - pointerPos - 4)
                    pointerPos = InStr(strB, "*%")
                Loop
                ' The template reader is closed after each pass, and the output is written only
                ' once all placeholders are filled.
                outString = outString + strB
                streamReaderObj.Close()
                streamReaderObj = Nothing
            Next
            streamWriterObj1.WriteLine(outString)
        Finally
            streamWriterObj1.Close()
        End Try
        streamWriterObj1 = Nothing

        printICS215 = path215RTF

    End Function

    ''' <summary>
    ''' Returns the report folder for opPeriod: the mission's current operational-period folder for
    ''' a date, the mission's "Mission Common" folder for "common", and otherwise the root-level
    ''' "Mission Common". It creates the folders when they are missing.
    ''' </summary>
    Function BuildTargetPDFfolder(Optional ByVal opPeriod As String = "") As String

        ' Stores the shared root folder in the module-level DefaultMissionReportFolder on every
        ' call, so other code sees it only after this function has run once.
        DefaultMissionReportFolder = System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData) & "\ICS Toolbox\cap"

        If IsDate(opPeriod) Then
            ' The period folder name comes from GetOperationalPeriod(opPeriod).currentPeriod under
            ' the mission's folder.
            BuildTargetPDFfolder = DefaultMissionReportFolder & "\" & myMissionName & "\" & GetOperationalPeriod(opPeriod).currentPeriod
        ElseIf LCase(opPeriod) = "common" Then
            BuildTargetPDFfolder = DefaultMissionReportFolder & "\" & myMissionName & "\Mission Common"
            ' The colon keeps both CreateDirectory calls inside the single-line If, so the
            ' GoogleEarth subfolder is created only together with a new "Mission Common" folder.
            If Not Directory.Exists(BuildTargetPDFfolder) Then Directory.CreateDirectory(BuildTargetPDFfolder) : Directory.CreateDirectory(BuildTargetPDFfolder & "\GoogleEarth")
        Else
            ' Clearing opPeriod sends the later creation step to its "Mission Common" branch
            ' instead of the period branch.
            opPeriod = ""
            BuildTargetPDFfolder = DefaultMissionReportFolder & "\Mission Common"
            If Not Directory.Exists(BuildTargetPDFfolder) Then Directory.CreateDirectory(BuildTargetPDFfolder)
        End If
        ' In the date case, a missing mission folder is built with its "Mission Common" and
        ' GoogleEarth subfolders, and then the period folder is created.
        If Not Directory.Exists(BuildTargetPDFfolder) Then
            If Not Directory.Exists(DefaultMissionReportFolder & "\" & myMissionName) Then
                ' Creation errors are swallowed here, so the function returns the path even if the
                ' folder could not be created.
                Try
                    Directory.CreateDirectory(DefaultMissionReportFolder & "\" & myMissionName)
                    Directory.CreateDirectory(DefaultMissionReportFolder & "\" & myMissionName & "\Mission Common")
                    Directory.CreateDirectory(DefaultMissionReportFolder & "\" & myMissionName & "\Mission Common\GoogleEarth")
                Catch ex As Exception
                End Try
            End If
            If opPeriod = "" Then
                If Not Directory.Exists(DefaultMissionReportFolder & "\" & myMissionName & "\Mission Common") Then
                    Directory.CreateDirectory(DefaultMissionReportFolder & "\" & incident_Numbers(0) & "\Mission Common")
                End If
            ElseIf Not Directory.Exists(DefaultMissionReportFolder & "\" & myMissionName & "\" & GetOperationalPeriod(opPeriod).currentPeriod) Then
                ' The period folder is created under the mission folder that the steps above have
                ' just ensured, and errors are again ignored.
                Try
                    Directory.CreateDirectory(DefaultMissionReportFolder & "\" & myMissionName & "\" & GetOperationalPeriod(opPeriod).currentPeriod)
                Catch ex As Exception
                End Try
            End If
        End If

    End Function


End Module
