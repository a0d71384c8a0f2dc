' Builds an HTML sortie summary for one incident, writes it to a dated folder under IMUdbPath and
' returns the full path of the .htm file. The report is built in one string in a fixed order: a
' title block, a paged table of aircraft sorties from CAPF104, a paged table of vehicle sorties
' from CAPF109, and an open or closed line taken from CAPF122. The label shown for each sortie's
' type depends on the incident's mission symbol in mission_info. Every row also shows the first
' non-null objective found in ICS202. The file is created before any query runs but is written
' only once, after every section is built, so an early exit leaves it empty.
Imports System.IO

Partial Module SystemCommon1

#Region "Print Routines"

    ''' <summary>
    ''' Reads the module-level WingID, Incident_Date and IMUdbPath along with the incident key, and
    ''' quotes each text value in its SQL after passing it through fixTic. Returns the path of the
    ''' written report. It returns Nothing when the aircraft loop meets a mission symbol it does not
    ''' list, and in that case a message box has already been shown to the user.
    ''' </summary>
    Public Function printWMIRS(incident As String) As String
        Dim linkPath, filename As String
        Dim control1 As String = ""
        ' Running item number for the first column. It goes up by one after each data row and is
        ' set back to 1 before the vehicle table, so each table numbers its rows from 1 and page
        ' breaks do not interrupt the count.
        Dim rows As Integer = 1
        ' Holds the minutes part of an aircraft ETE as a whole number of tenths of an hour. It is
        ' used only inside the ETE conversion in the aircraft loop.
        Dim itemcount As Integer
        Dim recordSet As DataSet
        Dim row As DataRow
        ' Object so it can hold a Double of estimated hours for aircraft, and for vehicles an
        ' Integer man-hour figure or -1 when unknown.
        Dim eta As Object
        ' Estimated departure for the current row. For aircraft it holds a UTC Date or Nothing,
        ' and IsDate tests it. For vehicles it holds a UTC Date or the text marker 1/1/1901, and
        ' CDate compares it.
        Dim etd As Object
        ' Actual departure, with the same two conventions as etd: Nothing for a missing aircraft
        ' ATD and the 1/1/1901 marker for a missing vehicle departure.
        Dim atd As Object
        ' Keeps this text unless an ICS202 row with non-null objectives is found. The resulting
        ' text is printed unchanged on every aircraft and vehicle row.
        Dim objective As String = "Not Specified"
        ' Carries over between rows. A row whose stored type is null skips its mapping through
        ' Exit Select and shows the label left by the previous row, or Other on the first row.
        Dim sortieType As String = "Other"
        ' True means the incident is reported as OPEN. It is only consulted when CAPF122 returns
        ' rows.
        Dim remarks As Boolean
        ' Counts lines on the current printed page. It is compared with a per-table limit to
        ' decide when to close the table and start a new one with its header repeated.
        Dim pageCounter As Integer = 0
        ' Stays A1 when mission_info has no row for the incident or the symbol is null, so such
        ' incidents get the A1 sortie-type mapping. It is always compared in lower case, so A1 and
        ' a1 behave the same.
        Dim sessionMissionSymbol As String = "A1"
        ' Number of people on a vehicle sortie, counting the first person as 1. It is reset to 1
        ' after each vehicle row so crew counts never add up across rows.
        Dim multiplier As Integer = 1
        ' Label printed under the cost cell. It is recomputed for every row before that cell is
        ' written.
        Dim payStatus As String = ""

        ' Folder path is IMUdbPath\WingID\incident\date. WingID is trimmed and the incident date
        ' is formatted as day, abbreviated month and two-digit year, so each incident date gets
        ' its own folder.
        linkPath = IMUdbPath & "\" & Trim(WingID) & "\" & incident & "\" & Format(Incident_Date, "dd MMM yy")

        ' Dir with the Directory attribute returns an empty string when the folder does not exist.
        ' Directory.CreateDirectory also creates any missing parent folders, so the whole chain is
        ' built on first use.
        If Dir(linkPath, FileAttribute.Directory) = "" Then
            Directory.CreateDirectory(linkPath)
        End If

        ' The file name starts with the incident date as yyMMdd, so reports sort by date. Running
        ' the report again for the same incident and date reuses this name, and the StreamWriter
        ' below truncates the existing file.
        filename = linkPath & "\" & Format(Incident_Date, "yyMMdd") & "DOS WMIRS " & incident & ".htm"

        ' Opened before any query, so the file exists even if the function exits early. It is
        ' closed either at the end or in the unknown-symbol exit inside the aircraft loop.
        Dim file As StreamWriter = New StreamWriter(filename)

        ' All HTML accumulates in control1 by concatenation, and nothing reaches the file until
        ' the final WriteLine. The title block shows the wing, the incident and the current UTC
        ' time as MM/dd/yy HH:mm followed by Z.
        control1 = control1 & "<P align=center><FONT face=Arial size=6><STRONG>WMIRS "
        control1 = control1 & "Sortie Summary</STRONG></FONT></P>"
        control1 = control1 & "<P align=center><FONT face=Arial size=4><STRONG>" & WingID & " Wing<BR>Incident: "
        control1 = control1 & incident & "<BR>" & Format(Now().ToUniversalTime, "MM/dd/yy HH:mm") & " Z</STRONG></FONT><STRONG><FONT face=Arial "
        control1 = control1 & "size=4></FONT></STRONG></P>"

        control1 = control1 & "<FONT face=Arial size=4><STRONG>aircraft sorties:</STRONG></FONT><BR>"

        ' The aircraft table has 18 columns. This header, the cells appended for each row and the
        ' header repeated at each page break must stay in the same order and count.
        control1 = control1 & "<TABLE WIDTH=90% BORDER=1 CELLSPACING=1 CELLPADDING=1>"

        ' /* Set the table header rows */

        control1 = control1 & "<TR>"
        control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Item</FONT></TD>"
        control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Tracking<BR>Number</FONT></TD>"
        control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Sortie<BR>Date</FONT></TD>"
        control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Sortie<BR>Type</FONT></TD>"
        control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Tail<BR>Number</FONT></TD>"
        control1 = control1 & "<TD align=center valign=bottom><FONT size=2>aircraft<BR>Type</FONT></TD>"
        control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Call<BR>Sign</FONT></TD>"
        control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Take-off<BR>Airport</FONT></TD>"
        control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Landing<BR>Airport</FONT></TD>"
        control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Area<BR>Assigned</FONT></TD>"
        control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Est Sortie<BR>Hours</FONT></TD>"
        control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Act Sortie<BR>Hours</FONT></TD>"
        control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Est Take-off<BR>Time</FONT></TD>"
        control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Act Take-off<BR>Time</FONT></TD>"
        control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Objective</FONT></TD>"
        control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Fuel/Oil<BR>$</FONT></TD>"
        control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Sortie<BR>Results</FONT></TD>"
        control1 = control1 & "<TD></TD>"
        control1 = control1 & "</TR>"

        ' Starts at 4, not 0, so the title block and heading count against the first page. With
        ' the break at 12, the first page holds 8 aircraft rows, and each later page holds 12
        ' after the reset to 0.
        pageCounter = 4

        ' /* assess to see if there is a mission symbol in the database */

        recordSet = SQLquery("SELECT missionSymbol FROM mission_info WHERE mission='" & fixTic(incident) & "'")

        ' Only the first mission_info row is read. A null symbol leaves the A1 default in place.
        If Not dataEOF(recordSet) Then
            row = recordSet.Tables(0).Rows(0)
            If Not checkNull(row("missionSymbol")) Then
                sessionMissionSymbol = row("missionSymbol")
            End If
        End If

        ' /* Get all 202s */
        recordSet = SQLquery("SELECT objectives FROM ICS202 WHERE incident='" & fixTic(incident) & "' AND wing='" & fixTic(WingID) & "' order by incidentDate DESC")
        ' Rows arrive newest incidentDate first, so the most recent ICS202 with non-null
        ' objectives wins and the loop stops there. If every row is null, objective keeps Not
        ' Specified.
        If Not dataEOF(recordSet) Then
            For Each row In recordSet.Tables(0).Rows
                If Not checkNull(row("objectives")) Then
                    objective = row("objectives")
                    Exit For
                End If
            Next

        Else
            objective = "Not Specified"
        End If

        ' Aircraft sorties in date order and then sortie order. This order fixes both the item
        ' numbers and where the page breaks fall. With no rows, the table keeps only its header.
        recordSet = SQLquery("SELECT * FROM CAPF104 WHERE incident='" & fixTic(incident) & "' ORDER BY incidentDate, sortie")
        If Not dataEOF(recordSet) Then
            For Each row In recordSet.Tables(0).Rows

                ' Maps the stored sortie type to a report label chosen by the mission symbol. For
                ' example, a stored Grid Search becomes Homeland Security under A18, Air Recon
                ' under A3 and Other under B9. Types are compared in lower case, and an inner Case
                ' Else prints the stored text unchanged.
                Select Case LCase(sessionMissionSymbol)
                    Case "a1"
                        If checkNull(row("sortieType")) Then
                            Exit Select
                        End If
                        Select Case LCase(row("sortieType"))
                            Case "electronic", "route search", "grid search"
                                sortieType = "Search and Rescue"
                            Case "high bird"
                                sortieType = "Communications Relay"
                            Case "transport (cap)"
                                sortieType = "Relocation of CAP members"
                            Case "transport (non cap)"
                                sortieType = "Air Transport"
                            Case "photographic"
                                sortieType = "Air Recon"
                            Case "sdis"
                                sortieType = "SDIS"
                            Case "archer"
                                sortieType = "ARCHER"
                            Case "damage assessment"
                                sortieType = "Impact Assessment"
                            Case "other"
                                sortieType = "Other"
                            Case Else
                                sortieType = row("sortieType")
                        End Select
                    ' Same mapping as A1.
                    Case "a2"
                        If checkNull(row("sortieType")) Then
                            Exit Select
                        End If
                        Select Case LCase(row("sortieType"))
                            Case "electronic", "route search", "grid search"
                                sortieType = "Search and Rescue"
                            Case "high bird"
                                sortieType = "Communications Relay"
                            Case "transport (cap)"
                                sortieType = "Relocation of CAP members"
                            Case "transport (non cap)"
                                sortieType = "Air Transport"
                            Case "photographic"
                                sortieType = "Air Recon"
                            Case "sdis"
                                sortieType = "SDIS"
                            Case "archer"
                                sortieType = "ARCHER"
                            Case "damage assessment"
                                sortieType = "Impact Assessment"
                            Case "other"
                                sortieType = "Other"
                            Case Else
                                sortieType = row("sortieType")
                        End Select
                    ' Same as A1 except that the three search types become Air Recon and damage
                    ' assessment becomes Other.
                    Case "a3"
                        If checkNull(row("sortieType")) Then
                            Exit Select
                        End If
                        Select Case LCase(row("sortieType"))
                            Case "electronic", "route search", "grid search"
                                sortieType = "Air Recon"
                            Case "high bird"
                                sortieType = "Communications Relay"
                            Case "transport (cap)"
                                sortieType = "Relocation of CAP members"
                            Case "transport (non cap)"
                                sortieType = "Air Transport"
                            Case "photographic"
                                sortieType = "Air Recon"
                            Case "sdis"
                                sortieType = "SDIS"
                            Case "archer"
                                sortieType = "ARCHER"
                            Case "damage assessment"
                                sortieType = "Other"
                            Case "other"
                                sortieType = "Other"
                            Case Else
                                sortieType = row("sortieType")
                        End Select
                    ' Every listed type becomes SAR Training, including several form-style names
                    ' listed only under this symbol. Unlisted types print as stored.
                    Case "a5"
                        If checkNull(row("sortieType")) Then
                            Exit Select
                        End If
                        Select Case LCase(row("sortieType"))
                            Case "electronic", "route search", "grid search"
                                sortieType = "SAR Training"
                            Case "high bird"
                                sortieType = "SAR Training"
                            Case "transport (cap)"
                                sortieType = "SAR Training"
                            Case "transport (non cap)"
                                sortieType = "SAR Training"
                            Case "photographic"
                                sortieType = "SAR Training"
                            Case "sdis"
                                sortieType = "SAR Training"
                            Case "archer"
                                sortieType = "SAR Training"
                            Case "damage assessment"
                                sortieType = "SAR Training"
                            Case "other"
                                sortieType = "SAR Training"
                            Case "adis sortie"
                                sortieType = "SAR Training"
                            Case "afrotc"
                                sortieType = "SAR Training"
                            Case "oride"
                                sortieType = "SAR Training"
                            Case "capf5"
                                sortieType = "SAR Training"
                            Case "capf91"
                                sortieType = "SAR Training"
                            Case "pct8"
                                sortieType = "SAR Training"
                            Case Else
                                sortieType = row("sortieType")
                        End Select
                    ' Any non-null stored type gets this one fixed label. Only a null type keeps
                    ' the previous row's label.
                    Case "a7"
                        If checkNull(row("sortieType")) Then
                            Exit Select
                        End If
                        sortieType = "National CHeck Pilot Standardization Course"
                    ' Same as A1 except that the three search types become Homeland Security.
                    Case "a18"
                        If checkNull(row("sortieType")) Then
                            Exit Select
                        End If
                        Select Case LCase(row("sortieType"))
                            Case "electronic", "route search", "grid search"
                                sortieType = "Homeland Security"
                            Case "high bird"
                                sortieType = "Communications Relay"
                            Case "transport (cap)"
                                sortieType = "Relocation of CAP members"
                            Case "transport (non cap)"
                                sortieType = "Air Transport"
                            Case "photographic"
                                sortieType = "Air Recon"
                            Case "sdis"
                                sortieType = "SDIS"
                            Case "archer"
                                sortieType = "ARCHER"
                            Case "damage assessment"
                                sortieType = "Impact Assessment"
                            Case "other"
                                sortieType = "Other"
                            Case Else
                                sortieType = row("sortieType")
                        End Select
                    ' Shared by five symbols. It is the same as A1 except that the three search
                    ' types become Other.
                    Case "b10", "b11", "b14", "b18", "b9"
                        If checkNull(row("sortieType")) Then
                            Exit Select
                        End If
                        Select Case LCase(row("sortieType"))
                            Case "electronic", "route search", "grid search"
                                sortieType = "Other"
                            Case "high bird"
                                sortieType = "Communications Relay"
                            Case "transport (cap)"
                                sortieType = "Relocation of CAP members"
                            Case "transport (non cap)"
                                sortieType = "Air Transport"
                            Case "photographic"
                                sortieType = "Air Recon"
                            Case "sdis"
                                sortieType = "SDIS"
                            Case "archer"
                                sortieType = "ARCHER"
                            Case "damage assessment"
                                sortieType = "Impact Assessment"
                            Case "other"
                                sortieType = "Other"
                            Case Else
                                sortieType = row("sortieType")
                        End Select
                    ' Prints the stored type exactly as stored, with no mapping.
                    Case "a99"
                        sortieType = row("sortieType")
                    ' Every aircraft row gets the label Training, whatever type is stored.
                    Case "n/a"
                        sortieType = "Training"
                    ' Any other symbol stops the report. The message names the current sortie, the
                    ' writer is closed with nothing written, and Exit Function returns Nothing,
                    ' leaving an empty .htm behind. The symbol is the same for every row, so this
                    ' happens on the first aircraft row, and only when CAPF104 has rows; the
                    ' vehicle loop has no such exit.
                    Case Else
                        MsgBox("Sortie " & row("sortie") & " is in the database that has not been initialized with any data. You must either enter the sortie information or delete the sorite." & System.Environment.NewLine & "This report cannot be generated with incomplete data!", MsgBoxStyle.Critical, "ERROR")
                        file.Close()
                        Exit Function
                End Select

                ' /* See if there is an ATD else use the ETE */

                If Not checkNull(row("ete")) Then
                    ' Turns the ETE time of day into hours with one decimal. Minutes divided by 6
                    ' gives tenths of an hour, and assigning the result to an Integer rounds it.
                    ' For example, 1:30 gives 30/6 = 5, so eta = 1 + 5/10 = 1.5. For 2:45, 45/6 =
                    ' 7.5 rounds to 8 because VB rounds halves to even, so eta = 2.8.
                    itemcount = Minute(CDate(row("ete"))) / 6
                    eta = Hour(CDate(row("ete"))) + itemcount / 10
                Else
                    ' A missing ETE prints as 0.0 in the estimated-hours column, not as ???.
                    eta = 0
                End If

                If Not checkNull(row("etd")) Then
                    ' Keeps only the time of day. FormatDateTime with ShortTime drops the date,
                    ' CDate rebuilds a Date on the default date, and ToUniversalTime treats that
                    ' value as local time, so the printed HH:mm is its UTC equivalent.
                    etd = FormatDateTime(CDate(row("etd")), DateFormat.ShortTime)
                    etd = CDate(etd).ToUniversalTime
                Else
                    ' Nothing fails the IsDate test further down, which prints ??? in the
                    ' estimated take-off column.
                    etd = Nothing
                End If

                If Not checkNull(row("atd")) Then
                    ' ATD keeps its full date before the UTC conversion. Whether ATD is present
                    ' also decides the Sortie Results cell later in the row.
                    atd = row("atd")
                    atd = CDate(atd).ToUniversalTime
                Else
                    atd = Nothing
                End If

                ' /* Build WMIRS table line */

                control1 = control1 & "<TR>"
                ' Prints the item number, then increments it, so a row that starts a new page
                ' continues the same sequence.
                control1 = control1 & "<TD align=center valign=center>" & rows & "</TD>"
                rows = rows + 1
                ' Tracking number is WingID, the letter A, the day of the month of incidentDate, a
                ' dash and the sortie value. For example, wing XX on day 14 with sortie 3 gives
                ' XXA14-3.
                control1 = control1 & "<TD valign=top align=center><FONT size=2>" & WingID & "A" & DateAndTime.Day(CDate(row("incidentDate"))) & "-" & row("sortie") & "</FONT></TD>"
                control1 = control1 & "<TD valign=top><FONT size=2>" & Format(row("incidentDate"), "MM/dd/yy") & "</FONT></TD>"
                control1 = control1 & "<TD valign=top><FONT size=2>" & sortieType & "</FONT></TD>"

                ' A missing tail, aircraft type, origin, destination or task prints as ???, while
                ' a missing call sign prints as N/A.
                If Not checkNull(row("tail")) Then
                    control1 = control1 & "<TD valign=top align=center><FONT size=2>" & row("Tail") & "</FONT></TD>"
                Else
                    control1 = control1 & "<TD valign=top align=center><FONT size=2>???</FONT></TD>"
                End If

                If Not checkNull(row("type")) Then
                    control1 = control1 & "<TD valign=top align=center><FONT size=2>" & row("Type") & "</FONT></TD>"
                Else
                    control1 = control1 & "<TD valign=top align=center><FONT size=2>???</FONT></TD>"
                End If

                If Not checkNull(row("capflight")) Then
                    control1 = control1 & "<TD valign=top align=center><FONT size=2>" & row("CAPFLIGHT") & "</FONT></TD>"
                Else
                    control1 = control1 & "<TD valign=top align=center><FONT size=2>N/A</FONT></TD>"
                End If

                If Not checkNull(row("origin")) Then
                    control1 = control1 & "<TD valign=top align=center><FONT size=2>" & row("origin") & "</FONT></TD>"
                Else
                    control1 = control1 & "<TD valign=top align=center><FONT size=2>???</FONT></TD>"
                End If

                If Not checkNull(row("destination")) Then
                    control1 = control1 & "<TD valign=top align=center><FONT size=2>" & row("destination") & "</FONT></TD>"
                Else
                    control1 = control1 & "<TD valign=top align=center><FONT size=2>???</FONT></TD>"
                End If

                If Not checkNull(row("task")) Then
                    control1 = control1 & "<TD valign=top><FONT size=2>" & row("task") & "</FONT></TD>"
                Else
                    control1 = control1 & "<TD valign=top><FONT size=2>???</FONT></TD>"
                End If

                ' Every branch above sets eta, so this cell always holds a number shown to one
                ' decimal place.
                control1 = control1 & "<TD valign=top align=center><FONT size=2>" & FormatNumber(eta, 1) & "</FONT></TD>"


                ' Hobbs total fills the actual-hours column. When it is missing, the placeholder
                ' is red and bold so the gap stands out on the printed page.
                If Not checkNull(row("hobbsTotal")) Then
                    control1 = control1 & "<TD valign=top align=center><FONT size=2>" & FormatNumber(row("hobbsTotal"), 1) & "</FONT></TD>"
                Else
                    control1 = control1 & "<TD valign=top align=center><font color=red><Strong>???</Strong></font></TD>"
                End If

                ' IsDate is false for Nothing, which is how a missing ETD reaches the ??? branch.
                ' The actual take-off cell below follows the same rule for ATD.
                If IsDate(etd) Then
                    control1 = control1 & "<TD valign=top align=center><FONT size=2>" & Format(etd, "HH:mm") & "</FONT></TD>"
                Else
                    control1 = control1 & "<TD valign=top align=center><FONT size=2>???</FONT></TD>"
                End If

                If IsDate(atd) Then
                    control1 = control1 & "<TD valign=top align=center><FONT size=2>" & Format(atd, "HH:mm") & "</FONT></TD>"
                Else
                    control1 = control1 & "<TD valign=top align=center><FONT size=2>???</FONT></TD>"
                End If

                ' Same objective text on every row. It comes from the ICS202 lookup before the
                ' loop, not from the sortie itself.
                control1 = control1 & "<TD valign=top><FONT size=2>" & objective & "</FONT></TD>"

                ' A null or zero wingPay gives Member. Otherwise the 23rd character of
                ' effectiveness picks the label: 0 Wing, 1 Host Wing, 2 Mbr Wing, 3 No Fuel, 4
                ' Pending. A null value, a value shorter than 23 characters or any other character
                ' gives Member. For example, a nonzero wingPay with a 30-character effectiveness
                ' whose 23rd character is 2 prints Mbr Wing.
                If Not checkNull(row("wingPay")) Then
                    If row("wingpay") = 0 Then
                        payStatus = "Member"
                    Else
                        If Not checkNull(row("effectiveness")) Then
                            If Len(row("effectiveness")) < 23 Then
                                payStatus = "Member"
                            Else
                                If Not checkNull(row("effectiveness")) Then
                                    If Len(row("effectiveness")) < 23 Then
                                        payStatus = "Member"
                                    Else
                                        Select Case Mid(row("effectiveness"), 23, 1)
                                            Case "0"
                                                payStatus = "Wing"
                                            Case "1"
                                                payStatus = "Host Wing"
                                            Case "2"
                                                payStatus = "Mbr Wing"
                                            Case "3"
                                                payStatus = "No Fuel"
                                            Case "4"
                                                payStatus = "Pending"
                                            Case Else
                                                payStatus = "Member"
                                        End Select
                                    End If
                                Else
                                    payStatus = "Member"
                                End If
                            End If
                        Else
                            payStatus = "Member"
                        End If
                    End If
                Else
                    payStatus = "Member"
                End If

                ' A null cost prints Pending and leaves out the pay label. Otherwise the cost is
                ' shown to two decimals with the label on the next line.
                If Not checkNull(row("cost")) Then
                    control1 = control1 & "<TD valign=top align=right><FONT size=2>" & FormatNumber(row("cost"), 2) & "<BR>" & payStatus & "</FONT></TD>"
                Else
                    control1 = control1 & "<TD valign=top align=right><FONT size=2>Pending</FONT></TD>"
                End If

                ' With an actual departure recorded, a null status or completed counts as
                ' Successful and any other status as Unsuccessful, with an empty final cell.
                ' Without one, the sortie is Not Flown and the final cell gives the reason from
                ' the four cancel- statuses, or Other.
                If Not checkNull(row("atd")) Then
                    If Not checkNull(row("status")) Then
                        Select Case LCase(row("status"))
                            Case "completed"
                                control1 = control1 & "<TD valign=top><FONT size=2>Successful</FONT></TD>"
                                control1 = control1 & "<TD>&nbsp;</TD>"
                            Case Else
                                control1 = control1 & "<TD valign=top><FONT size=2>Unsuccessful</FONT></TD>"
                                control1 = control1 & "<TD>&nbsp;</TD>"
                        End Select
                    Else
                        control1 = control1 & "<TD valign=top><FONT size=2>Successful</FONT></TD>"
                        control1 = control1 & "<TD>&nbsp;</TD>"
                    End If
                Else
                    control1 = control1 & "<TD valign=top><FONT size=2>Not Flown</FONT></TD>"
                    If Not checkNull(row("status")) Then
                        Select Case LCase(row("status"))
                            Case "cancel-wx"
                                control1 &= "<TD><FONT size=2>Weather</FONT></TD>"
                            Case "cancel-maint"
                                control1 &= "<TD><FONT size=2>Maintenance</FONT></TD>"
                            Case "cancel-crew"
                                control1 &= "<TD><FONT size=2>CAP Crew Non-Availability</FONT></TD>"
                            Case "cancel-cust"
                                control1 &= "<TD><FONT size=2>Customer Cancel</FONT></TD>"
                            Case Else
                                control1 &= "<TD><FONT size=2>Other</FONT></TD>"
                        End Select
                    Else
                        control1 &= "<TD><FONT size=2>Other</FONT></TD>"
                    End If
                End If

                control1 = control1 & "</TR>"
                ' Each data row counts as one line. At 12, the table is closed, a forced page
                ' break is added and a new table with the same header starts, so every printed
                ' page opens with column titles.
                pageCounter += 1
                If pageCounter >= 12 Then

                    ' /* build page control for next page if needed */

                    control1 = control1 & "</TABLE><P>&nbsp;</P>"
                    ' The page-break-before style on an empty paragraph makes the browser start
                    ' the next table on a new printed page.
                    control1 = control1 & "<p style='page-break-before: always'></p>"

                    control1 = control1 & "<TABLE WIDTH=90% BORDER=1 CELLSPACING=1 CELLPADDING=1>"

                    ' /* Set the table header rows */

                    control1 = control1 & "<TR>"
                    control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Item</FONT></TD>"
                    control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Tracking<BR>Number</FONT></TD>"
                    control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Sortie<BR>Date</FONT></TD>"
                    control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Sortie<BR>Type</FONT></TD>"
                    control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Tail<BR>Number</FONT></TD>"
                    control1 = control1 & "<TD align=center valign=bottom><FONT size=2>aircraft<BR>Type</FONT></TD>"
                    control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Call<BR>Sign</FONT></TD>"
                    control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Take-off<BR>Airport</FONT></TD>"
                    control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Landing<BR>Airport</FONT></TD>"
                    control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Area<BR>Assigned</FONT></TD>"
                    control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Est Sortie<BR>Hours</FONT></TD>"
                    control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Act Sortie<BR>Hours</FONT></TD>"
                    control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Est Take-off<BR>Time</FONT></TD>"
                    control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Act Take-off<BR>Time</FONT></TD>"
                    control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Objective</FONT></TD>"
                    control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Fuel/Oil<BR>$</FONT></TD>"
                    control1 = control1 & "<TD align=center valign=bottom><FONT size=2>Sortie<BR>Results</FONT></TD>"
                    control1 = control1 & "<TD></TD>"
                    control1 = control1 & "</TR>"

                    pageCounter = 0
                End If
            Next
        End If

        ' Closes the last aircraft table whether it was full or not. When CAPF104 had no rows,
        ' this closes the header-only table.
        control1 = control1 & "</TABLE><P>&nbsp;</P>"

        ' /* These pagebreak lines are to insure the WMIRS layout */

        control1 &= "<p style='page-break-before: always'></p>"
        ' The break just above puts the vehicle section at the top of a new printed page, which is
        ' why pageCounter restarts at 0 below.
        control1 = control1 & "<FONT face=Arial size=4><STRONG>Vehicle sorties:</STRONG></FONT><BR>"
        control1 = control1 & "<TABLE WIDTH=90% BORDER=1 CELLSPACING=1 CELLPADDING=1>"

        ' /* Set the table header rows */

        control1 = control1 & "<TR>"
        ' The vehicle table has 16 columns with different headings from the aircraft table. Cells
        ' appended for each row must follow this order, with Cost before Objective.
        control1 = control1 & "<TD align=center valign=bottom>Item</TD>"
        control1 = control1 & "<TD align=center valign=bottom>Tracking</TD>"
        control1 = control1 & "<TD align=center valign=bottom>Sortie<BR>Date</TD>"
        control1 = control1 & "<TD align=center valign=bottom>Sortie<BR>Type</TD>"
        control1 = control1 & "<TD align=center valign=bottom>Call<BR>Sign</TD>"
        control1 = control1 & "<TD align=center valign=bottom>Departing<BR>From</TD>"
        control1 = control1 & "<TD align=center valign=bottom>Arriving<BR>At</TD>"
        control1 = control1 & "<TD align=center valign=bottom>Area<BR>Assigned</TD>"
        control1 = control1 & "<TD align=center valign=bottom>Est Man<BR>Hours</TD>"
        control1 = control1 & "<TD align=center valign=bottom>Act Miles<BR>Driven</TD>"
        control1 = control1 & "<TD align=center valign=bottom>Est Depart<BR>Time</TD>"
        control1 = control1 & "<TD align=center valign=bottom>Act Depart<BR>Time</TD>"
        control1 = control1 & "<TD align=center valign=bottom>Cost</TD>"
        control1 = control1 & "<TD align=center valign=bottom>Objective</TD>"
        control1 = control1 & "<TD align=center valign=bottom>Mission<BR>Effectiveness</TD>"
        control1 = control1 & "<TD></TD>"
        control1 = control1 & "</TR>"

        ' Vehicles break every 8 rows, on the first page and on every later page.
        pageCounter = 0

        ' /* assess to see if there is a mission symbol in the database */

        recordSet = SQLquery("SELECT missionSymbol FROM mission_info WHERE mission='" & fixTic(incident) & "'")

        ' Reads the mission symbol again into the same variable. With no row or a null symbol, the
        ' variable keeps the value it already holds from the aircraft section.
        If Not dataEOF(recordSet) Then
            row = recordSet.Tables(0).Rows(0)
            If Not checkNull(row("missionSymbol")) Then
                sessionMissionSymbol = row("missionSymbol")
            End If
        End If

        ' /* Get all 202s */

        recordSet = SQLquery("SELECT objectives FROM ICS202 WHERE incident='" & fixTic(incident) & "' AND wing='" & fixTic(WingID) & "' order by incidentDate DESC")

        ' Newest non-null objectives wins again. When ICS202 has no rows, objective is set to Not
        ' Specified, but rows that are all null keep the value found earlier.
        If Not dataEOF(recordSet) Then
            For Each row In recordSet.Tables(0).Rows
                If Not checkNull(row("objectives")) Then
                    objective = row("objectives")
                    Exit For
                End If
            Next

        Else
            objective = "Not Specified"
        End If

        ' Item numbers restart at 1 for vehicles, and the sortie type label starts again at Other.
        rows = 1
        sortieType = "Other"

        ' Vehicle sorties from CAPF109, ordered by date and then sortie like the aircraft table.
        recordSet = SQLquery("SELECT * FROM CAPF109 WHERE incident='" & fixTic(incident) & "' ORDER BY incidentDate, sortie")

        If Not dataEOF(recordSet) Then
            For Each row In recordSet.Tables(0).Rows

                ' Vehicle sorties use their own type names (area search, investigation,
                ' communications, transport). There is no Case Else here, so under any symbol
                ' not listed sortieType keeps the value of the previous vehicle row, or "Other"
                ' on the first row. Under a3, a7, a99 and "n/a" the stored type is printed, while
                ' aircraft rows under "n/a" print "Training".
                Select Case LCase(sessionMissionSymbol)

                    ' Electronic, area search and investigation become Search and Rescue,
                    ' communications becomes Communications Relay, and transport becomes
                    ' Relocation of CAP members. Photographic becomes Air Recon only under this
                    ' symbol.
                    Case "a1"

                        If checkNull(row("sortieType")) Then
                            Exit Select
                        End If
                        Select Case LCase(row("sortieType"))
                            Case "electronic", "area search", "investigation"
                                sortieType = "Search and Rescue"
                            Case "communications"
                                sortieType = "Communications Relay"
                            Case "transport"
                                sortieType = "Relocation of CAP members"
                            Case "photographic"
                                sortieType = "Air Recon"
                            Case "other"
                                sortieType = "Other"
                            Case Else
                                sortieType = row("sortieType")
                        End Select

                    ' Differs from A1 in that investigation becomes Impact Assessment and
                    ' photographic prints as stored.
                    Case "a2"

                        If checkNull(row("sortieType")) Then
                            Exit Select
                        End If
                        Select Case LCase(row("sortieType"))
                            Case "electronic", "area search"
                                sortieType = "Search and Rescue"
                            Case "investigation"
                                sortieType = "Impact Assessment"
                            Case "communications"
                                sortieType = "Communications Relay"
                            Case "transport"
                                sortieType = "Relocation of CAP members"
                            Case "other"
                                sortieType = "Other"
                            Case Else
                                sortieType = row("sortieType")
                        End Select

                    ' Every listed type becomes SAR Training, and unlisted types print as stored.
                    Case "a5"

                        If checkNull(row("sortieType")) Then
                            Exit Select
                        End If
                        Select Case LCase(row("sortieType"))
                            Case "electronic", "area search", "investigation"
                                sortieType = "SAR Training"
                            Case "communications"
                                sortieType = "SAR Training"
                            Case "transport"
                                sortieType = "SAR Training"
                            Case "other"
                                sortieType = "SAR Training"
                            Case "adis sortie"
                                sortieType = "SAR Training"
                            Case "afrotc"
                                sortieType = "SAR Training"
                            Case "oride"
                                sortieType = "SAR Training"
                            Case "capf5"
                                sortieType = "SAR Training"
                            Case "capf91"
                                sortieType = "SAR Training"
                            Case "pct8"
                                sortieType = "SAR Training"
                            Case Else
                                sortieType = row("sortieType")
                        End Select

                    ' Same as A1 except that the three search-like types become Homeland Security.
                    Case "a18"

                        If checkNull(row("sortieType")) Then
                            Exit Select
                        End If
                        Select Case LCase(row("sortieType"))
                            Case "electronic", "area search", "investigation"
                                sortieType = "Homeland Security"
                            Case "communications"
                                sortieType = "Communications Relay"
                            Case "transport"
                                sortieType = "Relocation of CAP members"
                            Case "other"
                                sortieType = "Other"
                            Case Else
                                sortieType = row("sortieType")
                        End Select

                    ' Search-like types become Other. Transport is not listed here, so it prints
                    ' as stored.
                    Case "b10", "b11", "b14", "b18", "b9"

                        If checkNull(row("sortieType")) Then
                            Exit Select
                        End If
                        Select Case LCase(row("sortieType"))
                            Case "electronic", "area search", "investigation"
                                sortieType = "Other"
                            Case "communications"
                                sortieType = "Communications Relay"
                            Case "other"
                                sortieType = "Other"
                            Case Else
                                sortieType = row("sortieType")
                        End Select

                    ' These symbols print the stored type unchanged once it passes the null check.
                    Case "a3", "a7", "a99"

                        If checkNull(row("sortieType")) Then
                            Exit Select
                        End If
                        sortieType = row("sortieType")

                    Case "n/a"

                        sortieType = row("sortietype")

                End Select

                ' /* If there is a departure and arrival then determine the total time */

                If Not checkNull(row("etd")) And Not checkNull(row("eta")) Then
                    ' Estimated man-hours are the hours between etd and eta, as given by DateDiff,
                    ' multiplied by the crew count. Each non-null name_2 to name_10 adds one
                    ' person to the starting 1. For example, etd 08:00 and eta 12:00 with name_2
                    ' and name_3 filled give 4 × 3 = 12. Both times must be present, or the value
                    ' is set to -1.
                    eta = CInt(DateDiff(DateInterval.Hour, CDate(row("etd")), CDate(row("eta"))))

                    If Not checkNull(row("name_2")) Then multiplier += 1
                    If Not checkNull(row("name_3")) Then multiplier += 1
                    If Not checkNull(row("name_4")) Then multiplier += 1
                    If Not checkNull(row("name_5")) Then multiplier += 1
                    If Not checkNull(row("name_6")) Then multiplier += 1
                    If Not checkNull(row("name_7")) Then multiplier += 1
                    If Not checkNull(row("name_8")) Then multiplier += 1
                    If Not checkNull(row("name_9")) Then multiplier += 1
                    If Not checkNull(row("name_10")) Then multiplier += 1

                    eta = multiplier * eta

                Else

                    ' -1 is the marker that the man-hours cell below tests to print a red ???. A
                    ' real estimate of 0 still prints 0.0.
                    eta = -1

                End If

                multiplier = 1

                ' /* Determine departure and return */

                If Not checkNull(row("etd")) Then
                    ' Same time-of-day handling as for aircraft: the date is dropped and the time
                    ' is converted to UTC.
                    etd = FormatDateTime(CDate(row("etd")), DateFormat.ShortTime)

                    etd = CDate(etd).ToUniversalTime
                Else
                    ' The text 1/1/1901 marks a missing time. The cells below compare it through
                    ' CDate.
                    etd = "1/1/1901"
                End If

                If Not checkNull(row("departure")) Then
                    ' Departure acts as the actual departure time and, like aircraft ATD, decides
                    ' between Successful and Unsuccessful in the results.
                    atd = row("departure")
                    atd = CDate(atd).ToUniversalTime
                Else
                    atd = "1/1/1901"
                End If

                ' /* Build WMIRS table line */

                control1 = control1 & "<TR>"
                control1 = control1 & "<TD align=center valign=center>" & rows & "</TD>"
                rows = rows + 1
                ' Same tracking scheme as aircraft but with the letter V. For example, wing XX on
                ' day 14 with sortie 3 gives XXV14-3. Vehicle cells have no FONT size, so they
                ' print at the default size.
                control1 = control1 & "<TD valign=top align=center>" & WingID & "V" & DateAndTime.Day(CDate(row("incidentDate"))) & "-" & row("sortie") & "</TD>"
                control1 = control1 & "<TD valign=top>" & Format(row("incidentDate"), "MM/dd/yy") & "</TD>"
                control1 = control1 & "<TD valign=top>" & sortieType & "</TD>"


                If Not checkNull(row("ldrCall")) Then
                    control1 = control1 & "<TD valign=top align=center>" & row("ldrCall") & "</TD>"
                Else
                    control1 = control1 & "<TD valign=top align=center>N/A</TD>"
                End If

                ' Departing From is always N/A; no field of the row is read for it.
                control1 = control1 & "<TD valign=top align=center>N/A</TD>"

                If Not checkNull(row("destination")) Then
                    control1 = control1 & "<TD valign=top align=center>" & row("destination") & "</TD>"
                Else
                    control1 = control1 & "<TD valign=top align=center>N/A</TD>"
                End If

                ' A missing area assigned is flagged in red, as are unknown man-hours, miles and
                ' departure times below.
                If Not checkNull(row("primaryassignment")) Then
                    control1 = control1 & "<TD valign=top>" & row("primaryAssignment") & "</TD>"
                Else
                    control1 = control1 & "<TD valign=top><font color=red><Strong>???</Strong></font></TD>"
                End If

                If eta > -1 Then
                    control1 = control1 & "<TD valign=top align=center>" & FormatNumber(eta, 1) & "</TD>"
                Else
                    control1 = control1 & "<TD valign=top align=center><font color=red><Strong>???</Strong></font></TD>"
                End If

                If Not checkNull(row("miles")) Then
                    ' Miles are printed with no decimal places.
                    control1 = control1 & "<TD valign=top align=center>" & FormatNumber(row("miles"), 0) & "</TD>"
                Else
                    control1 = control1 & "<TD valign=top align=center><font color=red><Strong>???</Strong></font></TD>"
                End If

                ' CDate turns both the stored Date and the marker text into Dates, so a missing
                ' time equals the marker and prints ???.
                If CDate(etd) <> CDate("1/1/1901") Then
                    control1 = control1 & "<TD valign=top align=center>" & Format(etd, "HH:mm") & "</TD>"
                Else
                    control1 = control1 & "<TD valign=top align=center><font color=red><Strong>???</Strong></font></TD>"
                End If

                If CDate(atd) <> CDate("1/1/1901") Then
                    control1 = control1 & "<TD valign=top align=center>" & Format(atd, "HH:mm") & "</TD>"
                Else
                    control1 = control1 & "<TD valign=top align=center><font color=red><Strong>???</Strong></font></TD>"
                End If

                ' /* Calculate pay */

                If Not checkNull(row("wingPay")) Then
                    ' Zero wingPay gives Member. Otherwise the 23rd character of recommend, rather
                    ' than effectiveness as for aircraft, selects the label with the same digit
                    ' mapping and the same Member fallbacks.
                    If row("wingpay") = 0 Then
                        payStatus = "Member"
                    Else
                        If Not checkNull(row("recommend")) Then
                            If Len(row("recommend")) < 23 Then
                                payStatus = "Member"
                            Else
                                If Not checkNull(row("recommend")) Then
                                    If Len(row("recommend")) < 23 Then
                                        payStatus = "Member"
                                    Else
                                        Select Case Mid(row("recommend"), 23, 1)
                                            Case "0"
                                                payStatus = "Wing"
                                            Case "1"
                                                payStatus = "Host Wing"
                                            Case "2"
                                                payStatus = "Mbr Wing"
                                            Case "3"
                                                payStatus = "No Fuel"
                                            Case "4"
                                                payStatus = "Pending"
                                            Case Else
                                                payStatus = "Member"
                                        End Select
                                    End If
                                Else
                                    payStatus = "Member"
                                End If
                            End If
                        Else
                            payStatus = "Member"
                        End If
                    End If
                Else
                    payStatus = "Member"
                End If

                ' Same cost cell as for aircraft: two decimals with the pay label, or Pending when
                ' cost is null.
                If Not checkNull(row("cost")) Then
                    control1 = control1 & "<TD valign=top align=right><FONT size=2>" & FormatNumber(row("cost"), 2) & "<BR>" & payStatus & "</FONT></TD>"
                Else
                    control1 = control1 & "<TD valign=top align=right><FONT size=2>Pending</FONT></TD>"
                End If

                control1 = control1 & "<TD valign=top>" & objective & "</TD>"

                ' Unlike aircraft, a vehicle sortie with no departure prints Unsuccessful rather
                ' than Not Flown, followed by the same cancel reasons.
                If Not checkNull(row("departure")) Then
                    If Not checkNull(row("status")) Then
                        Select Case LCase(row("status"))
                            Case "completed"
                                control1 = control1 & "<TD valign=top>Successful</TD>"
                                control1 = control1 & "<TD>&nbsp;</TD>"
                            Case Else
                                control1 = control1 & "<TD valign=top>Unsuccessful</TD>"
                                control1 = control1 & "<TD>&nbsp;</TD>"
                        End Select
                    Else
                        control1 = control1 & "<TD valign=top>Successful</TD>"
                        control1 = control1 & "<TD>&nbsp;</TD>"
                    End If
                Else
                    control1 = control1 & "<TD valign=top>Unsuccessful</TD>"
                    If Not checkNull(row("status")) Then
                        Select Case LCase(row("status"))
                            Case "cancel-wx"
                                control1 &= "<TD>Weather</TD>"
                            Case "cancel-maint"
                                control1 &= "<TD>Maintenance</TD>"
                            Case "cancel-crew"
                                control1 &= "<TD>CAP Crew Non-Availability</TD>"
                            Case "cancel-cust"
                                control1 &= "<TD>Customer Cancel</TD>"
                            Case Else
                                control1 &= "<TD>Other</TD>"
                        End Select
                    Else
                        control1 &= "<TD>Other</TD>"
                    End If
                End If

                control1 = control1 & "</TR>"
                pageCounter += 1
                ' At 8 rows, the table is closed and reopened with the section heading and header
                ' row repeated. No page-break paragraph is added here, unlike in the aircraft
                ' table.
                If pageCounter >= 8 Then

                    ' /* build page control for next page if needed */

                    control1 = control1 & "</TABLE><P>&nbsp;</P>"

                    control1 = control1 & "<FONT face=Arial size=4><STRONG>Vehicle sorties:</STRONG></FONT><BR>"
                    control1 = control1 & "<TABLE WIDTH=90% BORDER=1 CELLSPACING=1 CELLPADDING=1>"

                    ' /* Set the table header rows */

                    control1 = control1 & "<TR>"
                    control1 = control1 & "<TD align=center valign=bottom>Item</TD>"
                    control1 = control1 & "<TD align=center valign=bottom>Tracking</TD>"
                    control1 = control1 & "<TD align=center valign=bottom>Sortie<BR>Date</TD>"
                    control1 = control1 & "<TD align=center valign=bottom>Sortie<BR>Type</TD>"
                    control1 = control1 & "<TD align=center valign=bottom>Call<BR>Sign</TD>"
                    control1 = control1 & "<TD align=center valign=bottom>Departing<BR>From</TD>"
                    control1 = control1 & "<TD align=center valign=bottom>Arriving<BR>At</TD>"
                    control1 = control1 & "<TD align=center valign=bottom>Area<BR>Assigned</TD>"
                    control1 = control1 & "<TD align=center valign=bottom>Est Man<BR>Hours</TD>"
                    control1 = control1 & "<TD align=center valign=bottom>Act Miles<BR>Driven</TD>"
                    control1 = control1 & "<TD align=center valign=bottom>Est Depart<BR>Time</TD>"
                    control1 = control1 & "<TD align=center valign=bottom>Act Depart<BR>Time</TD>"
                    control1 = control1 & "<TD align=center valign=bottom>Cost</TD>"
                    control1 = control1 & "<TD align=center valign=bottom>Objective</TD>"
                    control1 = control1 & "<TD align=center valign=bottom>Mission<BR>Effectiveness</TD>"
                    control1 = control1 & "<TD></TD>"
                    control1 = control1 & "</TR>"

                    pageCounter = 0
                End If
            Next
        End If

        ' Closes the final vehicle table, or the header-only table when CAPF109 had no rows.
        control1 = control1 & "</TABLE><P>&nbsp;</P>"

        ' /* Is the mission still open? */

        recordSet = SQLquery("SELECT f4 FROM CAPF122 WHERE mission='" & fixTic(incident) & "'")

        ' With no CAPF122 rows, the incident is reported OPEN. Otherwise it is OPEN unless some
        ' row's f4 equals CLOSING or SUSPENDING, in which case the loop stops at that row and the
        ' report says CLOSED/SUSPENDED.
        If Not dataEOF(recordSet) Then
            remarks = True
            For Each row In recordSet.Tables(0).Rows
                If Not checkNull(row("f4")) Then
                    If row("f4") = "CLOSING" Or row("f4") = "SUSPENDING" Then
                        remarks = False
                        Exit For
                    End If
                End If
            Next
            If remarks = True Then
                control1 &= "<P><FONT size=4>Incident is <STRONG>OPEN</STRONG>.</FONT></P>"
            Else
                control1 = control1 & "<P><FONT size=4>Incident is <STRONG>CLOSED/SUSPENDED</STRONG>.</FONT></P>"
            End If
        Else
            control1 &= "<P><FONT size=4>Incident is <STRONG>OPEN</STRONG>.</FONT></P>"
        End If

        ' Writes the whole report in one call, then closes the writer so the content is flushed to
        ' disk before the path is returned.
        file.WriteLine(control1)
        file.Close()

        file = Nothing

        ' The caller receives the full path built at the top, with folder and file name.
        Return filename
    End Function

#End Region

End Module
