' Builds ICS218 inventory PDFs by filling a PDF template, ICS218.pdf beside the executable, from
' rows of the ICS218 table, eleven resources per page, then merges the pages into one file whose
' path is returned. PrintICS218 and oldPrintICS218 follow the same flow. Each resolves the
' preparer's name from natMember, queries the resources and adds row-suffixed field keys to a
' Hashtable. It writes a page through FillinForm.Main1 whenever eleven rows are filled, and once
' more for any remainder, then passes the page paths to BuildMultiPagePDF. buildSortieDetail
' separately rebuilds three shared lookups from scratch on each call, and sqlEscape escapes text
' values placed into the SQL strings.
Imports System.IO
Imports MySql.Data.MySqlClient

Partial Module SystemCommon1

    ''' <summary>
    ''' Clears and refills three module-level lookups: sortie to tail, sortie to pilot, and tail to
    ''' aircraft code. A row whose Add fails, for example on a repeated key in a keyed collection,
    ''' is dropped without stopping the loop.
    ''' </summary>
    Public Sub buildSortieDetail()

        Dim SQLquery As DataSet
        Dim sortieDetail As DataRow

        SQLquery = New DataSet
        myTailNumbers.Clear()
        mySortiePilots.Clear()
        myTailTypes.Clear()
        SQLquery = createSortieList()
        ' Lets the UI process pending messages between the sortie query and the aircraft query.
        Application.DoEvents()
        If dataEOF(SQLquery) = False Then
            For Each sortieDetail In SQLquery.Tables(0).Rows

                Try
                    ' Each Add has its own Try, so a failure for the tail map does not skip the
                    ' pilot entry for the same row.
                    myTailNumbers.Add(sortieDetail.Item("sortieNumber"), sortieDetail.Item("tailNo"))

                Catch ex As Exception

                End Try
                Try
                    mySortiePilots.Add(sortieDetail.Item("sortieNumber"), sortieDetail.Item("pilot"))

                Catch ex As Exception

                End Try
            Next
        End If
        ' LIKE 'N%' keeps only tail numbers starting with N, and ORDER BY adds them
        ' alphabetically.
        SQLquery = Module1.SQLquery("SELECT tailNo, acCode FROM NatAircraft WHERE wing='" & sqlEscape(WingID) & "' AND tailNo like 'N%' ORDER BY tailNo")

        If dataEOF(SQLquery) = False Then
            For Each sortieDetail In SQLquery.Tables(0).Rows
                Try
                    ' The column is named tailno here but tailNo in the SELECT; DataRow lookup by
                    ' column name ignores case, so both match.
                    myTailTypes.Add(sortieDetail.Item("tailno"), sortieDetail.Item("acCode"))

                Catch ex As Exception

                End Try
            Next
        End If


    End Sub
    ''' <summary>
    ''' stagingArea narrows the aircraft rows and fills Incident Name, myMission fills Incident
    ''' Number, and aircraft chooses aircraft or vehicle rows. Errors inside the outer Try are shown
    ''' in a message box, and the function still returns whatever path was last assigned, which may
    ''' be Nothing.
    ''' </summary>
    Public Function PrintICS218(ByVal stagingArea As String, ByVal myMission As String, ByVal aircraft As Boolean, Optional ByVal iDate As String = "") As String

        Dim SQLquery As DataSet
        Dim currentMission As DataRow
        Dim entryTime As DateTime

        Dim sqlText As String
        Dim orgName As String
        Dim resourceType As String = "aircraft "
        Dim endDate As Date

        If aircraft = False Then
            resourceType = "Vehicle "
        End If
        Dim ics218Data As Hashtable

        ' An omitted date falls back to Incident_Date.
        If iDate = "" Then
            iDate = Format(Incident_Date, "MM/dd/yyyy HH:mm")
        End If
        ' Converting through CDate and back normalizes any parseable input to MM/dd/yyyy HH:mm. An
        ' unparseable string throws here, before the Try, so the error reaches the caller instead
        ' of the message box.
        iDate = Format(CDate(iDate), "MM/dd/yyyy HH:mm")
        endDate = DateAdd(DateInterval.Day, opPeriodHours, CDate(iDate))
        Dim tempOutputFile As String
        Dim filefillin As FillinForm
        Dim pdfFileNames() As String
        ' The next page is named with pagenum + 1, so the first file written is "ICS218-Page
        ' 2.pdf". rownum is the 1-based slot on the current page, from 1 to 11.
        Dim pagenum As Integer = 1
        Dim rownum As Integer = 1

        entryTime = Now
        Try
            Dim missionName As String = myMissionName

            ' Builds the preparer as last name, comma, first initial and middle initial, with any
            ' suffix after a space. For example, nameLast Doe, namefirst Jane, nameMiddle Ann and
            ' a null suffix give "Doe, JA"; with no member found the name is "Unknown".
            sqlText = "SELECT namelast, namefirst, nameMiddle, nameSuffix FROM natMember WHERE capid=" & userCAPID
            SQLquery = Module1.SQLquery(sqlText)
            If dataEOF(SQLquery) = False Then
                currentMission = SQLquery.Tables(0).Rows(0)
                orgName = currentMission("nameLast") & ", " & Mid(CStr(currentMission("namefirst")), 1, 1)
                If checkNull(currentMission("nameMiddle")) = False Then
                    orgName = orgName & Mid(CStr(currentMission("namemiddle")), 1, 1)
                End If
                If checkNull(currentMission("nameSuffix")) = False Then
                    orgName = orgName & " " & currentMission("nameSuffix")
                End If
            Else
                orgName = "Unknown"
            End If
            ics218Data = New Hashtable
            filefillin = New FillinForm
            Dim searchfacility As String

            ' Only the aircraft query uses this staging-area fragment, so vehicle rows are not
            ' narrowed by staging area.
            searchfacility = facilityFilter(stagingArea, "stagingArea")

            Dim assetCount As Integer = 1
            If aircraft = True Then
                sqlText = "SELECT * FROM ICS218 where " & searchfacility & " AND aircraft=1 AND incidentDate='" & MYSQLdate(iDate) & "' AND incident='" & sqlEscape(missionName) & "'"

            Else
                sqlText = "SELECT * FROM ICS218 where aircraft=0 AND incidentDate='" & MYSQLdate(iDate) & "' AND incident='" & sqlEscape(missionName) & "'"
            End If
            SQLquery = Module1.SQLquery(sqlText)
            If dataEOF(SQLquery) = False Then

                For Each currentMission In SQLquery.Tables(0).Rows
                    'record the asset request number
                    ics218Data.Add("Order Request NumberRow" & rownum, assetCount)
                    ' Vehicles fill make, type and features from their own columns; aircraft fill
                    ' only the make, taken from Model.
                    If currentMission("aircraft") = 0 Then
                        ics218Data.Add("Vehicle or Equipment ClassificationRow" & rownum, "VEHICLE")
                        ics218Data.Add("Vehicle or Equipment MakeRow" & rownum, currentMission("vehMake").ToString)
                        ics218Data.Add("Category KindType Capacity or SizeRow" & rownum, currentMission("vehType").ToString)
                        ics218Data.Add("Vehicle or Equipment FeaturesRow" & rownum, currentMission("model").ToString)

                    Else
                        ics218Data.Add("Vehicle or Equipment ClassificationRow" & rownum, "aircraft")
                        ics218Data.Add("Vehicle or Equipment MakeRow" & rownum, currentMission("Model").ToString)

                    End If
                    'insert the asset owner of Corporate or Private
                    ics218Data.Add("Agency or OwnerRow" & rownum, "CORPORATE")
                    ' Owner is always CORPORATE and operator is always myOrganization, whatever
                    ' the row holds.
                    ics218Data.Add("Operator Name or ContactRow" & rownum, myOrganization)
                    ics218Data.Add("Vehicle License or ID NoRow" & rownum, currentMission("asset").ToString)
                    ics218Data.Add("Incident AssignmentRow" & rownum, "Available")

                    ' checkin is converted without a check, so a row whose checkin is not a date
                    ' throws and ends the whole print in the outer Catch. checkOut is written only
                    ' when IsDate accepts it.
                    ics218Data.Add("Incident Start Date and TimeRow" & rownum, Format(CDate(currentMission("checkin")), "MM/dd/yy HH:mm"))
                    If IsDate(currentMission("checkOut")) = True Then
                        ics218Data.Add("Incident Release Date and TimeRow" & rownum, Format(CDate(currentMission("checkOut")), "MM/dd/yy HH:mm"))
                    End If
                    rownum = rownum + 1
                    ' After the eleventh row rownum reaches 12 and the page is written. With
                    ' exactly 11 rows, rownum returns to 1 here and the trailing write is skipped;
                    ' with 12 rows, the twelfth goes onto a second page written after the loop.
                    If rownum > 11 Then
                        'if we have more than 11 resources, then create an additional page to hold the data
                        tempOutputFile = BuildTargetPDFfolder(iDate)

                        tempOutputFile = tempOutputFile & "\ICS218-Page " & CStr(pagenum + 1) & ".pdf"
                        ' Header keys go into each page's table just before it is filled, because
                        ' the table is cleared after every page and Hashtable.Add throws on a key
                        ' already present.
                        ics218Data.Add("1 Incident Name", stagingArea)
                        ics218Data.Add("2 Incident Number", myMission)
                        ' Prepared date and time come from the current clock in UTC.
                        ics218Data.Add("DatePrepared", Format(Now.ToUniversalTime, "MM/dd/yyyy"))
                        ics218Data.Add("TimePrepared", Format(Now.ToUniversalTime, "HH:mm"))
                        ics218Data.Add("4 VehicleEquipment Category", resourceType)
                        ics218Data.Add("PreparedBy", orgName)
                        ics218Data.Add("OPperiod", Format(CDate(iDate), "MM/dd/yyyy HH:mm"))

                        ' Main1 receives the field table, the blank template beside the
                        ' executable, and this page's output path.
                        filefillin.Main1(ics218Data, Application.StartupPath & "\ICS218.pdf", tempOutputFile)
                        ' ReDim Preserve grows the array up to index pagenum while keeping earlier
                        ' paths; paths start at index 1, so index 0 stays Nothing.
                        ReDim Preserve pdfFileNames(pagenum)
                        pdfFileNames(pagenum) = tempOutputFile
                        ics218Data.Clear()
                        rownum = 1
                        pagenum = pagenum + 1
                    End If
                    assetCount = assetCount + 1
                Next

            End If
            ' Writes the partly filled last page; rownum > 1 means at least one row is pending.
            ' Its folder is built from IMUdbPath, wing, mission and date, and created when Dir
            ' finds no such directory.
            If rownum > 1 Then
                tempOutputFile = IMUdbPath & Trim(WingID) & "\" & myMission & "\" & Format(CDate(iDate), "dd MMM yy")
                If Dir(tempOutputFile, FileAttribute.Directory) = "" Then
                    Directory.CreateDirectory(tempOutputFile)
                End If

                tempOutputFile = tempOutputFile & "\ICS218-Page " & CStr(pagenum + 1) & ".pdf"
                ics218Data.Add("1 Incident Name", stagingArea)
                ics218Data.Add("2 Incident Number", myMission)
                ics218Data.Add("DatePrepared", Format(Now.ToUniversalTime, "MM/dd/yyyy"))
                ics218Data.Add("TimePrepared", Format(Now.ToUniversalTime, "HH:mm"))
                ics218Data.Add("4 VehicleEquipment Category", resourceType)
                ics218Data.Add("PreparedBy", orgName)
                ics218Data.Add("OPperiod", Format(CDate(iDate), "MM/dd/yyyy HH:mm"))

                filefillin.Main1(ics218Data, Application.StartupPath & "\ICS218.pdf", tempOutputFile)
                ReDim Preserve pdfFileNames(pagenum)
                pdfFileNames(pagenum) = tempOutputFile
                ics218Data.Clear()
                rownum = 1
                pagenum = pagenum + 1
            End If

            'combine all the pdfs into one
            tempOutputFile = BuildTargetPDFfolder(CDate(iDate))
            'append filename to path
            tempOutputFile = tempOutputFile & "\ICS218.pdf"
            ' Any existing merged file is removed first; a failed delete, such as for a missing
            ' file, is ignored and the merge still runs.
            Try
                File.Delete(tempOutputFile)
            Catch ex As Exception

            End Try
            ' With no matching rows no page is written, and pdfFileNames is passed on still
            ' Nothing.
            BuildMultiPagePDF(pdfFileNames, tempOutputFile)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, Title:="Print Error")
        End Try
        Return tempOutputFile
    End Function
    ''' <summary>
    ''' Variant keyed by mission instead of staging area. It looks up the mission name, keeps only
    ''' rows checked in on or after iDate, and takes owner, operator and availability from each row.
    ''' Every file name carries a yyMMdd prefix, the resource type and the mission.
    ''' </summary>
    Public Function oldPrintICS218(ByVal myMission As String, ByVal aircraft As Boolean, Optional ByVal iDate As String = "") As String

        Dim SQLquery As DataSet
        Dim currentMission As DataRow
        Dim entryTime As DateTime

        Dim sqlText As String
        Dim orgName As String
        Dim resourceType As String = "aircraft "

        If aircraft = False Then
            resourceType = "Vehicle "
        End If
        Dim ics218Data As Hashtable

        If iDate = "" Then
            ' The default date here has no time part, and iDate is never reformatted, so the
            ' caller's string is used as given.
            iDate = Format(Incident_Date, "MM/dd/yyyy")
        End If
        Dim tempOutputFile As String
        Dim filefillin As FillinForm
        Dim pdfFileNames() As String
        Dim pagenum As Integer = 1
        Dim rownum As Integer = 1

        entryTime = Now
        Try
            Dim missionName As String = ""
            ' The lookup uses the stripIncident form of the mission; if nothing matches,
            ' missionName stays empty and Incident Name prints blank.
            sqlText = "SELECT missionName FROM mission_info WHERE mission='" & sqlEscape(stripIncident(myMission)) & "'"

            SQLquery = Module1.SQLquery(sqlText)
            If dataEOF(SQLquery) = False Then
                currentMission = SQLquery.Tables(0).Rows(0)
                missionName = currentMission("missionName").ToString
            End If

            sqlText = "SELECT namelast, namefirst, nameMiddle, nameSuffix FROM natMember WHERE capid=" & userCAPID
            SQLquery = Module1.SQLquery(sqlText)
            If dataEOF(SQLquery) = False Then
                currentMission = SQLquery.Tables(0).Rows(0)
                orgName = currentMission("nameLast") & ", " & Mid(CStr(currentMission("namefirst")), 1, 1)
                If checkNull(currentMission("nameMiddle")) = False Then
                    orgName = orgName & Mid(CStr(currentMission("namemiddle")), 1, 1)
                End If
                If checkNull(currentMission("nameSuffix")) = False Then
                    orgName = orgName & " " & currentMission("nameSuffix")
                End If
            Else
                orgName = "Unknown"
            End If
            ics218Data = New Hashtable
            filefillin = New FillinForm
            Dim assetCount As Integer = 1
            If aircraft = True Then
                ' aircraft<>0 accepts any nonzero flag, and checkin is compared with the same date
                ' string used for incidentDate.
                sqlText = "SELECT * FROM ICS218 WHERE aircraft<>0 AND incident='" & sqlEscape(myMission) & "' AND incidentDate='" & MYSQLdate(iDate) & "' AND checkin>='" & MYSQLdate(iDate) & "'"

            Else
                sqlText = "SELECT * FROM ICS218 WHERE aircraft=0 AND incident='" & sqlEscape(myMission) & "' AND incidentDate='" & MYSQLdate(iDate) & "' AND checkin>='" & MYSQLdate(iDate) & "'"
            End If
            SQLquery = Module1.SQLquery(sqlText)
            If dataEOF(SQLquery) = False Then

                For Each currentMission In SQLquery.Tables(0).Rows
                    'record the asset request number
                    ics218Data.Add("Order Request NumberRow" & rownum, assetCount)
                    ' Make, type and features come from the vehicle columns for both
                    ' classifications.
                    If currentMission("aircraft") = 0 Then
                        ics218Data.Add("Vehicle or Equipment ClassificationRow" & rownum, "VEHICLE")
                    Else
                        ics218Data.Add("Vehicle or Equipment ClassificationRow" & rownum, "aircraft")
                    End If
                    ics218Data.Add("Vehicle or Equipment MakeRow" & rownum, currentMission("vehMake").ToString)
                    ics218Data.Add("Category KindType Capacity or SizeRow" & rownum, currentMission("vehType").ToString)
                    ics218Data.Add("Vehicle or Equipment FeaturesRow" & rownum, currentMission("model").ToString)
                    'insert the asset owner of Corporate or Private
                    If currentMission("corporate") = 0 Then
                        ics218Data.Add("Agency or OwnerRow" & rownum, "PRIVATE")
                    Else
                        ics218Data.Add("Agency or OwnerRow" & rownum, "CORPORATE")
                    End If
                    ' Operator is the row's ownerName instead of the current organization.
                    ics218Data.Add("Operator Name or ContactRow" & rownum, currentMission("ownerName").ToString)

                    ics218Data.Add("Vehicle License or ID NoRow" & rownum, currentMission("asset").ToString)
                    ' A zero available flag prints "Not Available"; any other value prints
                    ' "Available".
                    If currentMission("available") = 0 Then
                        ics218Data.Add("Incident AssignmentRow" & rownum, "Not Available")
                    Else
                        ics218Data.Add("Incident AssignmentRow" & rownum, "Available")
                    End If
                    ' Unlike PrintICS218, a row without a parseable check-in just leaves the start
                    ' field blank instead of throwing.
                    If IsDate(currentMission("checkIn")) = True Then
                        ics218Data.Add("Incident Start Date and TimeRow" & rownum, Format(CDate(currentMission("checkIn")), "MM/dd/yy HH:mm"))
                    End If
                    If IsDate(currentMission("checkOut")) = True Then
                        ics218Data.Add("Incident Release Date and TimeRow" & rownum, Format(CDate(currentMission("checkOut")), "MM/dd/yy HH:mm"))
                    End If
                    rownum = rownum + 1
                    If rownum > 11 Then
                        'if we have more than 11 resources, then create an additional page to hold the data
                        tempOutputFile = IMUdbPath & Trim(WingID) & "\" & myMission & "\" & Format(CDate(iDate), "dd MMM yy")
                        If Dir(tempOutputFile, FileAttribute.Directory) = "" Then
                            Directory.CreateDirectory(tempOutputFile)
                        End If

                        ' resourceType already ends in a space, so the separator adds a second
                        ' one, e.g. "...DOS ICS218-Vehicle  <mission>Page 2.pdf". The page number
                        ' follows the mission with no space between them.
                        tempOutputFile = tempOutputFile & "\" & Format(CDate(iDate), "yyMMdd") & "DOS ICS218-" & resourceType & " " & myMission & "Page " & CStr(pagenum + 1) & ".pdf"
                        ics218Data.Add("1 Incident Name", missionName)
                        ics218Data.Add("2 Incident Number", expandIncident(myMission))
                        ' DatePrepared is the incident date and TimePrepared the local time
                        ' captured when the call began, so every page of one run shows the same
                        ' time.
                        ics218Data.Add("DatePrepared", Format((CDate(iDate)), "MM/dd/yyyy"))
                        ics218Data.Add("TimePrepared", Format(entryTime, "HH:mm"))
                        ics218Data.Add("4 VehicleEquipment Category", resourceType)
                        ics218Data.Add("PreparedBy", orgName)
                        filefillin.Main1(ics218Data, Application.StartupPath & "\ICS218.pdf", tempOutputFile)
                        ReDim Preserve pdfFileNames(pagenum)
                        pdfFileNames(pagenum) = tempOutputFile
                        ics218Data.Clear()
                        rownum = 1
                        pagenum = pagenum + 1
                    End If
                    assetCount = assetCount + 1
                Next

            End If
            If rownum > 1 Then
                tempOutputFile = IMUdbPath & Trim(WingID) & "\" & myMission & "\" & Format(CDate(iDate), "dd MMM yy")
                If Dir(tempOutputFile, FileAttribute.Directory) = "" Then
                    Directory.CreateDirectory(tempOutputFile)
                End If

                tempOutputFile = tempOutputFile & "\" & Format(CDate(iDate), "yyMMdd") & "DOS ICS218-" & resourceType & " " & myMission & "Page " & CStr(pagenum + 1) & ".pdf"
                ics218Data.Add("1 Incident Name", missionName)
                ics218Data.Add("2 Incident Number", expandIncident(myMission))
                ics218Data.Add("DatePrepared", Format(CDate(iDate), "MM/dd/yyyy"))
                ics218Data.Add("TimePrepared", Format(entryTime, "HH:mm"))
                ics218Data.Add("4 VehicleEquipment Category", resourceType)
                ics218Data.Add("PreparedBy", orgName)
                filefillin.Main1(ics218Data, Application.StartupPath & "\ICS218.pdf", tempOutputFile)
                ReDim Preserve pdfFileNames(pagenum)
                pdfFileNames(pagenum) = tempOutputFile
                ics218Data.Clear()
                rownum = 1
                pagenum = pagenum + 1
            End If

            'combine all the pdfs into one
            tempOutputFile = BuildTargetPDFfolder(CDate(iDate))
            ' The merge folder is created if missing before the combined file name is appended.
            If Dir(tempOutputFile, FileAttribute.Directory) = "" Then
                Directory.CreateDirectory(tempOutputFile)
            End If

            'append filename to path
            tempOutputFile = tempOutputFile & "\" & Format(CDate(iDate), "yyMMdd") & "DOS ICS218-" & resourceType & " " & myMission & ".pdf"
            Try
                File.Delete(tempOutputFile)
            Catch ex As Exception

            End Try
            BuildMultiPagePDF(pdfFileNames, tempOutputFile)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, Title:="Print Error")
        End Try
        Return tempOutputFile
    End Function

    ''' <summary>
    ''' Escapes text with MySqlHelper.EscapeString for the single-quoted literals built above;
    ''' Nothing becomes an empty string, so the concatenation still forms a literal.
    ''' </summary>
    Private Function sqlEscape(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function
End Module
