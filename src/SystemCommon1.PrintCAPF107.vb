' Builds a multi-page sortie log PDF for one mission and operational period, and adds three
' helpers to the same module. PrintCAPF107 reads CAPF104 rows joined to Taskings and packs up to
' nine sorties per page into a Hashtable keyed by form field name. FillinForm writes each page
' from the CAPF107.pdf template beside the executable, then BuildMultiPagePDF merges the pages and
' the single-page files are deleted. toDegrees turns a decimal-degree value into a
' degrees-and-minutes string. SetParameters reconciles six named settings with the IMUparameters
' table, and AssetUpdate inserts one position row into the APRS table, both keyed by the first
' incident number and the trimmed WingID.
Imports System.IO
Imports System.Text
Imports Microsoft.VisualBasic.FileIO
Imports MySql.Data.MySqlClient
Imports NewToolbox.Module1


Partial Module SystemCommon1

    ''' <summary>
    ''' Returns the merged PDF path, or an empty string when anything inside the Try fails. opPeriod
    ''' must parse as a date, because CDate(opPeriod) names the target folder and fills the DATE
    ''' field.
    ''' </summary>
    Function PrintCAPF107(myMission As String, opPeriod As String, Optional showPDF As Boolean = True) As String
        Dim OutputFileName As String
        Dim result As Integer
        Dim myQuery As DataSet
        Dim myRow As DataRow
        Dim myCAPID As DataSet
        Dim myCAPIDrow As DataRow
        Dim targetFolder As String

        Dim FI As New FillinForm

        ' The single-page files and the merged output are all written into this folder, which is
        ' derived from the operational period date.
        targetFolder = BuildTargetPDFfolder(CDate(opPeriod))
        OutputFileName = targetFolder & "\" & "CAPF107.pdf"
        ' remove prior outputs

        If File.Exists(OutputFileName) Then
            ' Because the old merged file is deleted first, a run that fails before
            ' BuildMultiPagePDF leaves no stale merged file behind.
            File.Delete(OutputFileName)
        End If

        Dim recCnt As Integer

        Dim pageNum As Integer = 1
        Dim recordNum As Integer = 1
        Dim incidentQuery As String = ""
        Dim periodTitle As String

        ' Maps field names to values for the current page only. Hashtable.Add throws on a repeated
        ' key, so the map must be cleared between pages.
        Dim dataFields As New Hashtable
        ' Holds the single-page file paths in page order. It grows with ReDim Preserve as each
        ' page is written, and slot pageNum - 1 gets page pageNum.
        Dim PDFfiles(1) As String

        ' Stays 0 when the query returns no rows, yet a single page with only the header fields is
        ' still written and merged.
        Dim numPages As Integer

        Try

            If IsDate(opPeriod) Then
                ' Keeps sorties whose etd falls in a window of opPeriodHours starting at opPeriod,
                ' start inclusive and end exclusive. With opPeriodHours of 12 and a 06:00 start,
                ' etd from 06:00 up to but not including 18:00 is kept.
                incidentQuery = " AND CAPF104.etd>='" & MySqlHelper.EscapeString(opPeriod) & "' AND  CAPF104.etd<'" & MYSQLdate(DateAdd(DateInterval.Hour, opPeriodHours, CDate(opPeriod))) & "'"
                periodTitle = " - Op Period " & opPeriod

            Else
                incidentQuery = ""

            End If

            ' The inner join returns only sorties whose task matches a Taskings shortDesc. The
            ' rows are ordered by sortie number, so sorties fill pages and rows in that order.
            myQuery = SQLquery("SELECT Taskings.shortDesc, Taskings.sequence, Taskings.taskClass, CAPF104.* FROM Taskings" _
                         & " INNER JOIN CAPF104 ON Taskings.shortDesc = CAPF104.task" _
                         & " WHERE CAPF104.wing='" & MySqlHelper.EscapeString(Trim(WingID)) & "'" _
                         & " AND CAPF104.incident='" & MySqlHelper.EscapeString(myMission) & "' " & incidentQuery _
                         & " ORDER BY CAPF104.sortieNumber")
            ' Worked page count: 19 rows gives Int(18 / 9) + 1 = 3 pages, and exactly 9 rows gives
            ' Int(8 / 9) + 1 = 1 page, matching the nine-row flush below.
            If Not dataEOF(myQuery) Then
                ' determine # of pages
                numPages = Int((myQuery.Tables(0).Rows.Count - 1) / 9) + 1

                For Each myRow In myQuery.Tables(0).Rows
                    ' The flush happens at the start of the tenth row, not after the ninth, so the
                    ' last page is always left for the code after the loop to write. With 9 rows
                    ' this block never runs; the 10th row flushes page 1 and becomes row 1 of page
                    ' 2.
                    If recordNum > 9 Then
                        ' need to save current page
                        dataFields.Add("MISSIONNUMBER", expandIncident(myMission))
                        ' The header fields are added again for every page, since dataFields is
                        ' cleared after each flush.
                        dataFields.Add("MISSIONBASE", r.GetSetting("IMU3", "Network", "MyBase", ""))
                        dataFields.Add("DATE", Format(CDate(opPeriod), "ddd, MMM dd yyyy"))
                        dataFields.Add("PageNum", pageNum)
                        dataFields.Add("NumPages", numPages)
                        ' Fills the template into a numbered single-page file such as
                        ' CAPF107Page2.pdf. These names must match the paths stored in PDFfiles
                        ' for the merge and the cleanup to find them.
                        FI.Main1(dataFields, Application.StartupPath & "\" & "CAPF107.pdf", targetFolder & "\CAPF107Page" & CStr(pageNum) & ".pdf")
                        ' remember the file name
                        ReDim Preserve PDFfiles(pageNum)
                        PDFfiles(pageNum - 1) = targetFolder & "\CAPF107Page" & pageNum & ".pdf"

                        recordNum = 1
                        pageNum += 1
                        ' Without this, the next row's fields, such as SortieRow1, would hit keys
                        ' already in the Hashtable and Add would throw.
                        dataFields.Clear()

                    End If

                    ' Field names carry the row position 1 to 9 as a suffix, so the template's
                    ' per-row fields must follow this naming. Null columns are left out, and their
                    ' fields stay blank.
                    If Not checkNull(myRow.Item("sortieNumber")) Then
                        dataFields.Add("SortieRow" & recordNum, myRow.Item("sortieNumber").ToString)
                    End If
                    If Not checkNull(myRow.Item("tail")) Then
                        dataFields.Add("TailRow" & recordNum, myRow.Item("tail").ToString)
                    End If
                    If Not checkNull(myRow.Item("type")) Then
                        dataFields.Add("TypeRow" & recordNum, myRow.Item("type").ToString)
                    End If
                    If Not checkNull(myRow.Item("pilot")) Then
                        dataFields.Add("PilotRow" & recordNum, myRow.Item("pilot").ToString)
                    End If

                    ' count observers
                    Dim obs As Integer = 0
                    ' ToString turns a null column into an empty string, so both nulls and blanks
                    ' go uncounted and the count runs from 0 to 7.
                    If myRow.Item("psngr1").ToString <> "" Then
                        obs += 1
                    End If
                    If myRow.Item("psngr2").ToString <> "" Then
                        obs += 1
                    End If
                    If myRow.Item("psngr3").ToString <> "" Then
                        obs += 1
                    End If
                    If myRow.Item("psngr4").ToString <> "" Then
                        obs += 1
                    End If
                    If myRow.Item("psngr5").ToString <> "" Then
                        obs += 1
                    End If
                    If myRow.Item("psngr6").ToString <> "" Then
                        obs += 1
                    End If
                    If myRow.Item("psngr7").ToString <> "" Then
                        obs += 1
                    End If

                    ' The observer count is written even when it is 0, unlike the other row
                    ' fields.
                    dataFields.Add("ObsRow" & recordNum, obs)

                    If Not checkNull(myRow.Item("capflight")) Then
                        dataFields.Add("Com" & recordNum, myRow.Item("capflight").ToString)
                    End If

                    Dim homebase As String = ""
                    ' pilot home base or CAP aircraft base
                    If Not checkNull(myRow.Item("capid")) Then
                        ' Looks up the pilot's home base by capid, and only the first returned row
                        ' is used.
                        myCAPID = SQLquery("SELECT homeBase FROM ICS211 WHERE capid=" & myRow.Item("capid"))

                        If Not dataEOF(myCAPID) Then

                            myCAPIDrow = myCAPID.Tables(0).Rows(0)
                            If Not checkNull(myCAPIDrow.Item("homeBase")) Then
                                homebase = myCAPIDrow.Item("homeBase")
                                ' Only values longer than eight characters are printed; a
                                ' four-character value is skipped and the field stays blank.
                                If Len(homebase) > 8 Then
                                    dataFields.Add("PltBase" & recordNum, homebase)
                                End If
                            End If
                        End If

                    End If

                    homebase = ""
                    ' Looks up the aircraft base by tail number, limited to rows with a nonzero
                    ' aircraft value. It runs even when tail is null, in which case ToString gives
                    ' an empty number to match.
                    myCAPID = SQLquery("SELECT homeBase FROM ICS218 WHERE number='" & MySqlHelper.EscapeString(myRow.Item("tail").ToString) & "' AND aircraft<>0")
                    If Not dataEOF(myCAPID) Then

                        myCAPIDrow = myCAPID.Tables(0).Rows(0)
                        If Not checkNull(myCAPIDrow.Item("homeBase")) Then
                            homebase = myCAPIDrow.Item("homeBase")
                            If Len(homebase) > 8 Then
                                dataFields.Add("ACbase" & recordNum, homebase)
                            End If
                        End If
                    End If


                    ' task goes into area
                    If Not checkNull(myRow.Item("task")) Then
                        dataFields.Add("AreaRow" & recordNum, myRow.Item("task").ToString)
                    End If

                    If Not checkNull(myRow.Item("fuel")) Then
                        ' Fuel, ETE and the departure and arrival times are printed as the 24-hour
                        ' hours and minutes of the stored value.
                        dataFields.Add("RangeRow" & recordNum, Format(myRow.Item("fuel"), "HH:mm"))
                    End If

                    If Not checkNull(myRow.Item("ete")) Then
                        dataFields.Add("ETE" & recordNum, Format(myRow.Item("ete"), "HH:mm"))
                    End If

                    If Not checkNull(myRow.Item("atd")) Then
                        dataFields.Add("ATD" & recordNum, Format(myRow.Item("atd"), "HH:mm"))
                    End If
                    If Not checkNull(myRow.Item("eta")) Then
                        dataFields.Add("ETA" & recordNum, Format(myRow.Item("eta"), "HH:mm"))
                    End If
                    If Not checkNull(myRow.Item("ata")) Then
                        dataFields.Add("ATA" & recordNum, Format(myRow.Item("ata"), "HH:mm"))
                    End If

                    If Not checkNull(myRow.Item("hobbstotal")) Then
                        ' hobbstotal is shown with one decimal, so 3 becomes "3.0".
                        dataFields.Add("ATE" & recordNum, FormatNumber(myRow.Item("hobbstotal"), 1))
                    End If

                    If Not checkNull(myRow.Item("remarks")) Then
                        dataFields.Add("Remarks" & recordNum, myRow.Item("remarks").ToString)
                    End If


                    recordNum += 1
                Next
            End If

            ' output last page
            dataFields.Add("MISSIONNUMBER", expandIncident(myMission))
            dataFields.Add("MISSIONBASE", r.GetSetting("IMU3", "Network", "MyBase", ""))
            dataFields.Add("DATE", Format(CDate(opPeriod), "ddd, MMM dd yyyy"))
            dataFields.Add("PageNum", pageNum)
            dataFields.Add("NumPages", numPages)
            ' Writes the last, possibly partly filled page after the loop ends.
            FI.Main1(dataFields, Application.StartupPath & "\" & "CAPF107.pdf", targetFolder & "\CAPF107Page" & CStr(pageNum) & ".pdf")
            ' remember the file name
            ReDim Preserve PDFfiles(pageNum)
            PDFfiles(pageNum - 1) = targetFolder & "\CAPF107Page" & pageNum & ".pdf"


            ' combine output PDFs
            BuildMultiPagePDF(PDFfiles, OutputFileName)

            ' remove single page PDFs
            For I As Integer = 0 To pageNum - 1
                ' Indices 0 to pageNum - 1 hold the page files, so this deletes each single-page
                ' file once the merge has returned.
                File.Delete(PDFfiles(I))
            Next I


            If showPDF Then
                ' Opens the merged file with the shell's default handler for PDF files.
                Process.Start(OutputFileName)
            End If
            PrintCAPF107 = OutputFileName

        Catch ex As Exception
            ' Errors are shown, not raised, and an empty string is returned in place of the path.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Print Error")
            OutputFileName = ""
        End Try

        ' Both the success path and the Catch path reach here, so the result is the merged path or
        ' an empty string.
        PrintCAPF107 = OutputFileName

    End Function

    ''' <summary>
    ''' Splits rawValue into whole degrees and minutes with the given number of decimals, so 45.5
    ''' with decimals 1 gives "45 30.0'". Any conversion failure returns "Invalid".
    ''' </summary>
    Public Function toDegrees(rawValue As Double, decimals As Integer) As String
        Dim degs As Integer
        Dim remainder As Double
        Dim minutes As String
        Try
            ' Int rounds toward negative infinity, so -45.5 gives degs -46 and a remainder of 30
            ' minutes.
            degs = Int(rawValue)
            remainder = (rawValue - degs) * 60
            minutes = FormatNumber(remainder, decimals)
            ' Pads single-digit minutes to two digits, so 45.1 with decimals 0 gives a remainder
            ' of about 6 and the result "45 06'".
            If remainder < 10 Then
                minutes = "0" & minutes
            End If

            ' Minutes that round up to sixty carry into the degrees; 45.999 with decimals 0 gives
            ' "46 00'".
            If CDbl(minutes) >= 60 Then
                degs += 1
                ' After the carry, the minutes restart at zero with the same padding and decimals,
                ' giving "00" or "00.0".
                minutes = "0" & FormatNumber(0, decimals)
            End If
            toDegrees = CStr(degs) & " " & minutes & "'"
        Catch ex As Exception
            toDegrees = "Invalid"
        End Try


    End Function

    ''' <summary>
    ''' Handles six named parameters in turn. When an IMUparameters row exists for the current
    ''' incident and wing, its value is saved with r.SaveSetting; otherwise the value from
    ''' r.GetSetting, or its default, is inserted as a new row. The first run for an incident
    ''' therefore seeds the table, and each later run copies the table values back.
    ''' </summary>
    Public Sub SetParameters()
        ' load parameters from .ini
        Dim showlocs As String
        Dim myQuery As DataSet
        Dim myRow As DataRow

        showlocs = r.GetSetting("IMU3", "Parameters", "ShowLocs", "FALSE")

        ' Only the first entry of incident_Numbers is used as the key, and both key parts are
        ' escaped once here for all six queries.
        Dim incidentText As String = MySqlHelper.EscapeString(incident_Numbers.Item(0))
        Dim wingText As String = MySqlHelper.EscapeString(Trim(WingID))

        myQuery = SQLquery("SELECT pValue FROM IMUparameters WHERE incident='" & incidentText & "' AND wing='" & wingText & "' AND pName='showLocs'")
        If dataEOF(myQuery) Then
            ' fid is the current time as a UTC file-time tick count, written as text.
            SQLexecute("INSERT INTO IMUparameters (fid, pName, pValue, incident, wing) VALUES ('" & Now.ToFileTimeUtc.ToString & "', 'showLocs', '" & MySqlHelper.EscapeString(showlocs) & "', '" & incidentText & "', '" & wingText & "')")
        Else
            myRow = myQuery.Tables(0).Rows(0)
            ' If several rows exist for the same name, only the first one found is used.
            r.SaveSetting("IMU3", "Parameters", "ShowLocs", myRow.Item("pValue"))
        End If

        ' showlocs is reused as the holding variable for every parameter below, not just ShowLocs.
        showlocs = r.GetSetting("IMU3", "Parameters", "Decoder", "FALSE")
        myQuery = SQLquery("SELECT pValue FROM IMUparameters WHERE incident='" & incidentText & "' AND wing='" & wingText & "' AND pName='Decoder'")
        If dataEOF(myQuery) Then
            SQLexecute("INSERT INTO IMUparameters (fid, pName, pValue, incident, wing) VALUES ('" & Now.ToFileTimeUtc.ToString & "', 'Decoder', '" & MySqlHelper.EscapeString(showlocs) & "', '" & incidentText & "', '" & wingText & "')")
        Else
            myRow = myQuery.Tables(0).Rows(0)
            r.SaveSetting("IMU3", "Parameters", "Decoder", myRow.Item("pValue"))
        End If

        ' The defaults used when r.GetSetting finds nothing are "FALSE" for showLocs and Decoder,
        ' "50" for automiles, "15" for autofuel, "1" for aircraftHours and "36" for aircraftFuel.
        showlocs = r.GetSetting("IMU3", "Parameters", "automiles", "50")
        myQuery = SQLquery("SELECT pValue FROM IMUparameters WHERE incident='" & incidentText & "' AND wing='" & wingText & "' AND pName='automiles'")
        If dataEOF(myQuery) Then
            SQLexecute("INSERT INTO IMUparameters (fid, pName, pValue, incident, wing) VALUES ('" & Now.ToFileTimeUtc.ToString & "', 'automiles', '" & MySqlHelper.EscapeString(showlocs) & "', '" & incidentText & "', '" & wingText & "')")
        Else
            myRow = myQuery.Tables(0).Rows(0)
            r.SaveSetting("IMU3", "Parameters", "automiles", myRow.Item("pValue"))
        End If

        showlocs = r.GetSetting("IMU3", "Parameters", "autofuel", "15")
        myQuery = SQLquery("SELECT pValue FROM IMUparameters WHERE incident='" & incidentText & "' AND wing='" & wingText & "' AND pName='autofuel'")
        If dataEOF(myQuery) Then
            SQLexecute("INSERT INTO IMUparameters (fid, pName, pValue, incident, wing) VALUES ('" & Now.ToFileTimeUtc.ToString & "', 'autofuel', '" & MySqlHelper.EscapeString(showlocs) & "', '" & incidentText & "', '" & wingText & "')")
        Else
            myRow = myQuery.Tables(0).Rows(0)
            r.SaveSetting("IMU3", "Parameters", "autofuel", myRow.Item("pValue"))
        End If

        showlocs = r.GetSetting("IMU3", "Parameters", "aircraftHours", "1")
        myQuery = SQLquery("SELECT pValue FROM IMUparameters WHERE incident='" & incidentText & "' AND wing='" & wingText & "' AND pName='aircraftHours'")
        If dataEOF(myQuery) Then
            SQLexecute("INSERT INTO IMUparameters (fid, pName, pValue, incident, wing) VALUES ('" & Now.ToFileTimeUtc.ToString & "', 'aircraftHours', '" & MySqlHelper.EscapeString(showlocs) & "', '" & incidentText & "', '" & wingText & "')")
        Else
            myRow = myQuery.Tables(0).Rows(0)
            r.SaveSetting("IMU3", "Parameters", "aircraftHours", myRow.Item("pValue"))
        End If

        showlocs = r.GetSetting("IMU3", "Parameters", "aircraftFuel", "36")
        myQuery = SQLquery("SELECT pValue FROM IMUparameters WHERE incident='" & incidentText & "' AND wing='" & wingText & "' AND pName='aircraftFuel'")
        If dataEOF(myQuery) Then
            SQLexecute("INSERT INTO IMUparameters (fid, pName, pValue, incident, wing) VALUES ('" & Now.ToFileTimeUtc.ToString & "', 'aircraftFuel', '" & MySqlHelper.EscapeString(showlocs) & "', '" & incidentText & "', '" & wingText & "')")
        Else
            myRow = myQuery.Tables(0).Rows(0)
            r.SaveSetting("IMU3", "Parameters", "aircraftFuel", myRow.Item("pValue"))
        End If

    End Sub


    ''' <summary>
    ''' Writes one position report row. aType, latitude and longitude go into the SQL unquoted as
    ''' numbers, while the text values are escaped.
    ''' </summary>
    Public Sub AssetUpdate(aType As Integer, fid As String, model As String, status As String, latitude As Double, longitude As Double,
                           eTime As DateTime, Optional CallSign As String = "", Optional WMIRSsortie As String = "", Optional Tasking As String = "")
        ' updates GIS table
        Dim eventtime As String
        ' The event time is first converted with Local2ICPtime and formatted as text, and
        ' MYSQLdate then converts that text for the insert.
        eventtime = Format(Local2ICPtime(eTime), "HH:mm:ss MM/dd/yyyy")

        ' The row is tied to the first incident number and the trimmed WingID, the same key pair
        ' SetParameters uses.
        SQLexecute("INSERT INTO APRS (EventtimeStamp, id, model, type, status, latitude, longitude, incident, wing) VALUES ('" & MYSQLdate(eventtime) & "', '" & MySqlHelper.EscapeString(fid) & "', '" & MySqlHelper.EscapeString(model) & "', " & aType & ", '" & MySqlHelper.EscapeString(status) & "', " & latitude & ", " &
                   longitude & ", '" & MySqlHelper.EscapeString(incident_Numbers.Item(0)) & "', '" & MySqlHelper.EscapeString(Trim(WingID)) & "')")

    End Sub

End Module
