' Builds a filled CAPF 104 PDF for one sortie and returns the path of the written file. It first
' gathers the incident named by myMission plus every incident linked to it in Events. It then
' reads the sortie's CAPF104 row and enriches it from the aircraft, tasking, mission, ICS218,
' ICS211 and member-contact tables. All values go into one Hashtable keyed by form field names:
' text fields look like "*#NNN", and checkboxes look like "*#0NNN" with the value "On". That table
' is passed to FillinForm.Main1 with a template beside the executable, and the result can
' optionally be opened in the default viewer.
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports MySql.Data.MySqlClient

Imports System.IO
Imports System.Diagnostics
Imports System.Math
Imports System.ComponentModel

Partial Module SystemCommon1

    ''' <summary>
    ''' When the sortie has no tasking, this returns Nothing; it also returns Nothing when no
    ''' CAPF104 row matches, because targetFile is then never assigned. showPDF only controls
    ''' whether the finished file is launched, not whether it is written.
    ''' </summary>
    Function printCAPF104(myMission As String, sortie As String, Optional showPDF As Boolean = True) As String

        Dim SQL As String
        Dim D As DataSet
        Dim E As DataSet
        Dim F As DataSet
        Dim G As DataSet
        Dim PET As DataSet
        ' Maps form field keys to values; Hashtable.Add throws on a key that is already present,
        ' so each key below is added at most once per call, and later edits to a key go through
        ' the indexer instead. Reading a key that was never added yields Nothing.
        Dim FILLIN As New Hashtable
        ' Holds the first matching CAPF104 row; some columns are rewritten in memory so that later
        ' steps see the cleaned values.
        Dim row As DataRow
        ' Reused for several lookups in turn (aircraft, taskClass, mission_info, ICS218, ICS211),
        ' so each value must be read before the next query overwrites it.
        Dim row2 As DataRow
        Dim row3 As DataRow
        ' Reused for the contact, tasking description and tasking detail rows; the tasking detail
        ' held here is read again when special instructions are appended.
        Dim row4 As DataRow
        Dim PETrow As DataRow

        Dim targetFile As String


        Dim tempTask As String
        Dim tailNumber As String
        Dim capid As Long
        Dim pilot As Long
        Dim atd As Date
        Dim pilots As String
        Dim observers As String
        Dim theCrew2 As String
        Dim ETE As String
        Dim fuel As String
        Dim perCrewMember As Double
        Dim includeThis As Boolean
        Dim dest As String
        Dim dateRangeOK As Boolean
        Dim tempEffective As String
        Dim heading()

        Dim propertyChar As String

        Dim fillinPath As String
        Dim modelID As String
        Dim point As Integer

        Dim tempStr1 As String
        Dim tempstr2 As String

        Dim incidentList As String
        Dim thisIncident As String

        Dim periodEnd As Date
        Dim currentPeriod As Integer
        Dim modifier As Integer
        Dim pd As Integer

        ' Seeds the filter with the mission itself. For example, myMission "A" with Events rows
        ' whose incidents are "B" and "B" produces incident='A' OR incident='B'.
        incidentList = "incident='" & sqlText104(myMission) & "'"
        SQL = "SELECT incident FROM Events WHERE eventName='" & sqlText104(myMission) & "'"
        D = SQLquery(SQL)
        If Not dataEOF(D) Then
            For Each row3 In D.Tables(0).Rows
                thisIncident = row3("incident")

                ' The substring test includes the closing quote, so a duplicate incident is
                ' skipped, but a name that only shares a prefix with one already listed is still
                ' added.
                If InStr(incidentList, "incident='" & sqlText104(thisIncident) & "'") = 0 Then
                    incidentList = incidentList & " OR incident='" & sqlText104(thisIncident) & "'"
                End If
            Next
        End If


        ' Only the first matching row is used, so a sortie number repeated across the linked
        ' incidents picks whichever row the database returns first.
        SQL = "SELECT * FROM CAPF104 WHERE sortieNumber='" & sqlText104(sortie) & "' AND (" & incidentList & ")"
        D = SQLquery(SQL)

        If Not dataEOF(D) Then

            If Not dataEOF(D) Then

                row = D.Tables(0).Rows(0)
                ' Forcing a null capid to 0 keeps the later concatenations valid; from here on,
                ' checkNull on capid is false, so the contact lookup runs with capid=0 rather than
                ' being skipped.
                If checkNull(row("capid")) Then
                    row("capid") = 0
                End If
                ' A missing tasking aborts the whole print through doneExit, which also skips the
                ' return assignment.
                If checkNull(row("task")) Then
                    MsgBox("Stop! Perhaps you have forgotten something. A sortie consists of a tasking, a crew, and an aircraft. There is no tasking associated with this sortie. A CAPF 104 cannot be printed without a tasking assignment.", vbOKOnly, "Incident Mnagement System")
                    GoTo doneExit
                End If

                ' Equipment flags default to off and stay off when no aircraft row is found for
                ' the tail.
                Dim transponder As Boolean = False
                Dim vor As Boolean = False
                Dim gps As Boolean = False
                Dim capRadio As Boolean = False
                Dim packet As Boolean = False
                Dim loran As Boolean = False
                Dim df As Boolean = False
                Dim video As Boolean = False
                Dim irdetection As Boolean = False
                Dim irtracking As Boolean = False
                Dim survival As Boolean = False

                ' dateRangeOK records whether an aircraft row was found; only then is row2 valid
                ' for the cruise and color fields further down.
                SQL = "SELECT * FROM aircraft WHERE tail='" & sqlText104(row("tail")) & "'"
                E = SQLquery(SQL)
                If E.Tables.Count > 0 Then
                    If Not dataEOF(E) Then
                        row2 = E.Tables(0).Rows(0)
                        dateRangeOK = True

                        If row2("transponder") <> 0 Then
                            transponder = True
                        End If
                        If row2("vor") <> 0 Then
                            vor = True
                        End If
                        If row2("gps") <> 0 Then
                            gps = True
                        End If
                        If row2("cap_radio") <> 0 Then
                            capRadio = True
                        End If
                        If row2("packet") <> 0 Then
                            packet = True
                        End If
                        If row2("loran") <> 0 Then
                            loran = True
                        End If
                        If row2("df") <> 0 Then
                            df = True
                        End If
                        ' One video flag ticks three boxes: video, IR detection and IR tracking.
                        If row2("video") <> 0 Then
                            video = True
                            irdetection = True
                            irtracking = True
                        End If
                        If row2("survival") <> 0 Then
                            survival = True
                        End If

                    Else
                        dateRangeOK = False
                    End If
                Else
                    dateRangeOK = False
                End If

                If Not checkNull(row("etd")) Then
                    SQL = "SELECT * FROM ICS205 WHERE incident='" & sqlText104(row("incident")) & "' AND periodStart<='" & MYSQLdate(row("etd")) & "' AND periodEnd>='" & MYSQLdate(row("etd")) & "'"
                Else
                    SQL = "SELECT * FROM ICS205 WHERE incident='" & sqlText104(row("incident")) & "' ORDER BY periodstart DESC"
                End If

                F = SQLquery(SQL)

                If F.Tables.Count > 0 Then
                    If Not dataEOF(F) Then
                        row3 = F.Tables(0).Rows(0)
                    Else
                        SQL = "SELECT * FROM ICS205 WHERE incident='" & sqlText104(row("incident")) & "' ORDER BY periodStart DESC"
                        F = SQLquery(SQL)
                        If F.Tables.Count > 0 Then
                            If Not dataEOF(F) Then
                                row3 = F.Tables(0).Rows(0)
                            End If
                        End If
                    End If
                Else
                    SQL = "SELECT * FROM ICS205 WHERE incident='" & sqlText104(row("incident")) & "' ORDER BY periodStart DESC"
                    F = SQLquery(SQL)
                    If F.Tables.Count > 0 Then
                        If Not dataEOF(F) Then
                            row3 = F.Tables(0).Rows(0)
                        End If
                    End If
                End If

                ' The three header fields and the output folder are filled first, and the date key
                ' must exist before targetFile is built.
                FILLIN.Add("*#001", row("trackingNo"))

                FILLIN.Add("*#002", expandIncident(row("incident")))
                ' The date is taken from the operational period of the ETD, or of Incident_Date
                ' when there is no ETD. That date also chooses
                ' the output folder, so this key must be added before targetFile is built.
                FILLIN.Add("*#005", Format(CDate(curPeriod2Date(GetOperationalPeriod(CDate(IIf(checkNull(row("etd")), Incident_Date, row("etd")))).currentPeriod)), "MM/dd/yy"))

                ' The file name carries the sortie string as given, inside the folder chosen for
                ' the form date.
                targetFile = BuildTargetPDFfolder(FILLIN("*#005")) & "\CAPF104_" & sortie & ".pdf"

                ' The pilot appears as "name (capid)", and capid may show as 0 when it was null.
                If Not checkNull(row("pilot")) Then FILLIN.Add("*#006", row("pilot") & " (" & row("capid") & ")")
                ' Each passenger seat follows the same steps: cut the name at " [M", write the
                ' short name back into the row, then append the CAPID looked up by that name. For
                ' example, "Smith J [MO]" becomes "Smith J" and then "Smith J (123456)". Seats
                ' psngr1 to psngr7 map to keys *#007 to *#013.
                If Not checkNull(row("psngr1")) Then
                    FILLIN.Add("*#007", row("psngr1"))
                    point = InStr(FILLIN("*#007"), " [M")
                    If point > 0 Then
                        FILLIN("*#007") = Mid(FILLIN("*#007"), 1, point - 1)
                    End If
                    ' Writing the trimmed name back matters because the qualification queries
                    ' further down look up the CAPID from row("psngrN").
                    row("psngr1") = FILLIN("*#007")
                    FILLIN("*#007") = FILLIN("*#007") & " (" & GetCAPIDfromShortName(Trim(FILLIN("*#007")), row("incident")) & ")"
                End If
                If Not checkNull(row("psngr2")) Then
                    FILLIN.Add("*#008", row("psngr2"))
                    point = InStr(FILLIN("*#008"), " [M")
                    If point > 0 Then
                        FILLIN("*#008") = Mid(FILLIN("*#008"), 1, point - 1)
                    End If
                    row("psngr2") = FILLIN("*#008")
                    FILLIN("*#008") = FILLIN("*#008") & " (" & GetCAPIDfromShortName(Trim(FILLIN("*#008")), row("incident")) & ")"
                End If
                If Not checkNull(row("psngr3")) Then
                    FILLIN.Add("*#009", row("psngr3"))
                    point = InStr(FILLIN("*#009"), " [M")
                    If point > 0 Then
                        FILLIN("*#009") = Mid(FILLIN("*#009"), 1, point - 1)
                    End If
                    row("psngr3") = FILLIN("*#009")
                    FILLIN("*#009") = FILLIN("*#009") & " (" & GetCAPIDfromShortName(Trim(FILLIN("*#009")), row("incident")) & ")"
                End If
                If Not checkNull(row("psngr4")) Then
                    FILLIN.Add("*#010", row("psngr4"))
                    point = InStr(FILLIN("*#010"), " [M")
                    If point > 0 Then
                        FILLIN("*#010") = Mid(FILLIN("*#010"), 1, point - 1)
                    End If
                    row("psngr4") = FILLIN("*#010")
                    FILLIN("*#010") = FILLIN("*#010") & " (" & GetCAPIDfromShortName(Trim(FILLIN("*#010")), row("incident")) & ")"
                End If
                If Not checkNull(row("psngr5")) Then
                    FILLIN.Add("*#011", row("psngr5"))
                    point = InStr(FILLIN("*#011"), " [M")
                    If point > 0 Then
                        FILLIN("*#011") = Mid(FILLIN("*#011"), 1, point - 1)
                    End If
                    row("psngr5") = FILLIN("*#011")
                    FILLIN("*#011") = FILLIN("*#011") & " (" & GetCAPIDfromShortName(Trim(FILLIN("*#011")), row("incident")) & ")"
                End If
                If Not checkNull(row("psngr6")) Then
                    FILLIN.Add("*#012", row("psngr6"))
                    point = InStr(FILLIN("*#012"), " [M")
                    If point > 0 Then
                        FILLIN("*#012") = Mid(FILLIN("*#012"), 1, point - 1)
                    End If
                    row("psngr6") = FILLIN("*#012")
                    FILLIN("*#012") = FILLIN("*#012") & " (" & GetCAPIDfromShortName(Trim(FILLIN("*#012")), row("incident")) & ")"
                End If
                If Not checkNull(row("psngr7")) Then
                    FILLIN.Add("*#013", row("psngr7"))
                    point = InStr(FILLIN("*#013"), " [M")
                    If point > 0 Then
                        FILLIN("*#013") = Mid(FILLIN("*#013"), 1, point - 1)
                    End If
                    row("psngr7") = FILLIN("*#013")
                    FILLIN("*#013") = FILLIN("*#013") & " (" & GetCAPIDfromShortName(Trim(FILLIN("*#013")), row("incident")) & ")"
                End If
                ' A contact stored on the sortie wins. Otherwise the first non-null primary home
                ' phone for the pilot's capid is used, and the field stays absent if there is
                ' none.
                If row("pilotContact").ToString <> "" Then
                    FILLIN.Add("*#014", row("pilotContact"))
                ElseIf Not checkNull(row("capid")) Then
                    SQL = "SELECT contact FROM MbrContact WHERE type='HOME PHONE' AND priority='PRIMARY' AND capid=" & row("capid")
                    G = SQLquery(SQL)
                    If G.Tables.Count > 0 Then
                        For Each row4 In G.Tables(0).Rows
                            If Not checkNull(row4("contact")) Then
                                FILLIN.Add("*#014", row4("contact"))
                                Exit For
                            End If
                        Next
                    End If
                End If

                ' The flight designator is only filled when a tail number is present.
                If Not checkNull(row("tail")) Then
                    FILLIN.Add("*#015", row("tail"))
                    If Not checkNull(row("capflight")) Then
                        FILLIN.Add("*#016", row("capflight"))
                    End If
                End If
                If Not checkNull(row("type")) Then
                    ' The aircraft type is cut to 14 characters and written back into the row
                    ' before use.
                    If Len(row("type")) > 14 Then
                        row("type") = Mid(row("type"), 1, 14)
                    End If
                    FILLIN.Add("*#017", row("type"))
                End If
                ' These values come from the aircraft row and must be read here, before row2 is
                ' reused for the taskClass query.
                If dateRangeOK Then
                    If Not checkNull(row2("cruise")) Then
                        FILLIN.Add("*#018", row2("cruise"))
                    End If
                    If Not checkNull(row2("color")) Then
                        If Len(row2("color")) > 14 Then
                            row2("color") = Mid(row2("color"), 1, 14)
                        End If
                        FILLIN.Add("*#019", row2("color"))
                    End If
                End If

                ' Fuel is stored as a time of day and shown as decimal hours. For example, 02:30
                ' gives 2 + 30/60 = 2.5, and 04:15 gives 4.25, shown with one decimal place.
                If IsDate(row("fuel")) Then
                    fuel = Format(row("fuel"), "HH:mm")
                    FILLIN.Add("*#020", FormatNumber(CDbl(Int(Left(fuel, 2)) + Int(Right(fuel, 2)) / 60), 1, TriState.True, TriState.UseDefault, TriState.UseDefault))
                End If

                ' The briefer is shown by short name with a CAPID looked up from the full value
                ' and the incident.
                If Not checkNull(row("briefer")) Then FILLIN.Add("*#023", shortName(row("briefer")) & " (" & GetCAPIDfromShortName(row("briefer"), row("incident")) & ")")

                If Not checkNull(row("fro")) Then
                    ' A release officer entry that contains "see paperwork" leaves the field blank
                    ' instead of printing that text.
                    If InStr(CStr(row("fro")), "see paperwork") = 0 Then
                        FILLIN.Add("*#024", row("fro") & " (" & GetCAPIDfromShortName(row("fro"), row("incident")) & ")")
                    End If
                End If

                If IsDate(row("atd")) Then FILLIN.Add("*#025", Format(row("atd"), "HH:mm"))
                If IsDate(row("ata")) Then FILLIN.Add("*#026", Format(row("ata"), "HH:mm"))
                ' Tach and Hobbs start and end readings pass TriState.False for grouping, so
                ' 1234.5 prints as "1234.5"; the enroute, in-area and total values use regional
                ' defaults.
                If Not checkNull(row("tachstart")) Then FILLIN.Add("*#027", FormatNumber(row("tachstart"), 2, TriState.True, TriState.False, TriState.False))
                If Not checkNull(row("tach")) Then FILLIN.Add("*#028", FormatNumber(row("tach"), 2, TriState.True, TriState.False, TriState.False))
                If Not checkNull(row("hobbsStart")) Then FILLIN.Add("*#029", FormatNumber(row("hobbsStart"), 1, TriState.True, TriState.False, TriState.False))
                If Not checkNull(row("hobbsEnroute")) Then FILLIN.Add("*#030", FormatNumber(row("hobbsenroute"), 1, TriState.True, TriState.UseDefault, TriState.UseDefault))
                If Not checkNull(row("hobbsinArea")) Then FILLIN.Add("*#031", FormatNumber(row("hobbsinArea"), 1, TriState.True, TriState.UseDefault, TriState.UseDefault))
                If Not checkNull(row("hobbstotal")) Then FILLIN.Add("*#032", FormatNumber(row("hobbstotal"), 1, TriState.True, TriState.UseDefault, TriState.UseDefault))
                If Not checkNull(row("hobbsend")) Then FILLIN.Add("*#033", FormatNumber(row("hobbsend"), 1, TriState.True, TriState.False, TriState.False))
                If Not checkNull(row("gallons")) Then FILLIN.Add("*#034", FormatNumber(row("gallons"), 1, TriState.True, TriState.UseDefault, TriState.UseDefault))
                If Not checkNull(row("oil")) Then FILLIN.Add("*#035", FormatNumber(row("oil"), 1, TriState.True, TriState.UseDefault, TriState.UseDefault))
                If Not checkNull(row("cost")) Then FILLIN.Add("*#036", FormatNumber(row("cost"), 2, TriState.True, TriState.UseDefault, TriState.UseDefault))
                If Not checkNull(row("receipt")) Then FILLIN.Add("*#037", row("receipt"))
                If Not checkNull(row("weatherConditions")) Then FILLIN.Add("*#040", row("weatherCOnditions"))

                ' fixNull-wrapped fields are always added, even when the column is null, so their
                ' keys always exist.
                FILLIN.Add("*#038", fixNull(row("sortiesummary")))
                FILLIN.Add("*#039", fixNull(row("results")))

                If Not checkNull(row("remarks")) Then FILLIN.Add("*#041", row("remarks"))

                If Not checkNull(row("attachments")) Then
                    If FILLIN("*#041") <> "" Then
                    End If
                End If

                ' The debriefer is added through ToString; the debrief time is always added
                ' through fixNull.
                If Not checkNull(row("debriefer")) Then FILLIN.Add("*#042", row("debriefer").ToString)
                FILLIN.Add("*#043", fixNull(row("debrfTime")))

                If Not checkNull(row("WMIRSsortie")) Then
                    ' A sortie number of 0 or less is treated as absent.
                    If Int(row("WMIRSsortie")) > 0 Then
                        FILLIN.Add("*#044", row("wmirssortie"))
                    End If
                End If

                ' Origin and destination are always added; the ETD and ETE fields only appear when
                ' those columns hold valid dates.
                FILLIN.Add("*#048", fixNull(row("origin")))
                FILLIN.Add("*#049", fixNull(row("destination")))
                If IsDate(row("etd")) Then FILLIN.Add("*#050", Format(row("etd"), "HH:mm"))
                If IsDate(row("ete")) Then
                    ETE = Format(row("ete"), "HH:mm")
                    FILLIN.Add("*#051", ETE)
                End If
                If Not checkNull(row("basePhone")) Then FILLIN.Add("*#052", row("basePhone"))
                If Not checkNull(row("Basecall")) Then FILLIN.Add("*#053", row("Basecall"))
                If Not checkNull(row("basefreq")) Then FILLIN.Add("*#054", row("basefreq"))
                If Not checkNull(row("mobileFreq")) Then FILLIN.Add("*#055", row("mobileFreq"))
                If Not checkNull(row("AirAirFreq")) Then FILLIN.Add("*#056", row("AirAirFreq"))
                If Not checkNull(row("comproc")) Then FILLIN.Add("*#057", fixTic(row("comproc")))
                FILLIN.Add("*#058", fixNull(row("acNear")))
                If Not checkNull(row("mobileloc")) Then FILLIN.Add("*#059", row("mobileloc"))
                ' With both columns set this gives "loc / near". With only mobileNear set, the
                ' indexer creates the key and the value starts with " / ".
                If Not checkNull(row("mobileNear")) Then FILLIN("*#059") = FILLIN("*#059") & " / " & row("mobileNear")
                ' The tasking text has a fixed fallback order. A description of up to 60
                ' characters is printed as is, a longer one is replaced by "Refer to Tasking
                ' Order", and a null description or no row gives "Support the Incident
                ' Objectives".
                If Not checkNull(row("task")) Then
                    SQL = "SELECT description FROM Taskings WHERE incident='" & sqlText104(row("incident")) & "' AND shortDesc='" & sqlText104(row("task")) & "'"
                Else
                    SQL = "SELECT objectives as description FROM ICS202 WHERE objectives IS NOT NULL AND incident='" & sqlText104(row("incident")) & "' ORDER BY startTime DESC"
                End If
                G = SQLquery(SQL)
                If Not dataEOF(G) Then
                    row4 = G.Tables(0).Rows(0)
                    If Not checkNull(row4("description")) Then
                        If Len(row4("description")) > 60 Then
                            FILLIN.Add("*#060", "Refer to Tasking Order")
                        Else
                            FILLIN.Add("*#060", fixTic(row4("description")))
                        End If
                    Else
                        FILLIN.Add("*#060", "Support the Incident Objectives")
                    End If
                Else
                    FILLIN.Add("*#060", "Support the Incident Objectives")
                End If
                If Not checkNull(row("findProc")) Then FILLIN.Add("*#062", fixTic(fixNull(row("findProc"))))
                ' Altitude, airspeed and separation texts are cut to 50 characters by StringLimit
                ' before fixTic is applied.
                If row("altitudeAssignmentRestrictions").ToString <> "" Then FILLIN.Add("*#063", fixTic(StringLimit(row("altitudeAssignmentRestrictions"), 50)))
                If row("routeOfFlight").ToString <> "" Then FILLIN.Add("*#064", fixTic(row("routeOfFlight")))
                If row("airspeedExpRest").ToString <> "" Then FILLIN.Add("*#065", fixTic(StringLimit(row("airspeedExpRest"), 50)))

                If row("deliverableDescription").ToString <> "" Then FILLIN.Add("*#061", fixTic(row("deliverableDescription")))

                ' This lookup also filters by the current wing, unlike the earlier tasking query,
                ' so it can find nothing even when the description lookup succeeded.
                SQL = "SELECT deliverables, instructions, sortiePurpose, AreaOfOperations FROM Taskings WHERE wing='" & sqlText104(Trim(WingID)) & "' AND incident='" & sqlText104(row("incident")) & "' AND shortDesc='" & sqlText104(row("task")) & "'"
                G = SQLquery(SQL)
                If Not dataEOF(G) Then
                    row4 = G.Tables(0).Rows(0)

                    ' A non-null sortie purpose only decides whether *#046 is filled; the value
                    ' written is the sortie's task short name.
                    If Not checkNull(row4("SortiePurpose")) Then FILLIN.Add("*#046", row("task"))
                    If Not checkNull(row4("areaOfOperations")) Then FILLIN.Add("*#047", row4("areaOfOperations"))
                End If


                If Not checkNull(row("acSeparation")) Then FILLIN.Add("*#066", fixTic(StringLimit(row("acSeparation"), 50)))
                FILLIN.Add("*#068", fixNull(row("milRte")))
                FILLIN.Add("*#069", fixNull(row("Hazard")))
                FILLIN.Add("*#067", fixNull(row("altApt")))
                FILLIN.Add("*#070", fixNull(row("cLclWX")))
                FILLIN.Add("*#071", fixNull(row("enroutewx")))
                FILLIN.Add("*#072", fixNull(row("cSarWX")))
                FILLIN.Add("*#073", fixNull(row("fLclWX")))
                FILLIN.Add("*#074", fixNull(row("ForecastEnrouteWX")))
                FILLIN.Add("*#075", fixNull(row("fSarWX")))
                FILLIN.Add("*#076", fixNull(row("mitigation")))
                ' This relies on G and row4 still holding the wing-filtered tasking row from
                ' above; any query assigned to G in between would change which instructions are
                ' appended.
                If FILLIN("*#063") = "See Tasking Detail - Special instructions" AndAlso Not dataEOF(G) Then
                    FILLIN("*#076") = FILLIN("*#076") & Chr(10) & Chr(13) & fixNull(row4("instructions"))
                End If
                FILLIN.Add("*#077", fixNull(row("crewNotes")))

                ' The task class stored here later decides the recon and SAR checkboxes.
                If Not checkNull(row("task")) Then
                    SQL = "SELECT taskClass FROM Taskings WHERE shortDesc='" & sqlText104(row("task")) & "' AND incident='" & sqlText104(row("incident")) & "'"
                    E = SQLquery(SQL)
                    If Not dataEOF(E) Then
                        row2 = E.Tables(0).Rows(0)
                        If Not checkNull(row2("taskclass")) Then
                            FILLIN.Add("*#045", row2("taskClass"))
                        End If
                    End If
                End If

                SQL = "SELECT missionSymbol, missionName FROM mission_info WHERE mission='" & sqlText104(row("incident")) & "'"
                E = SQLquery(SQL)
                If Not dataEOF(E) Then
                    row2 = E.Tables(0).Rows(0)
                    ' The mission name is only filled when a mission symbol exists, and it is cut
                    ' to 24 characters.
                    If Not checkNull(row2("missionSymbol")) Then
                        FILLIN.Add("*#004", row2("missionSymbol"))
                        FILLIN.Add("*#003", row2("missionName"))
                        If (Len(FILLIN("*#003")) > 24) Then
                            FILLIN("*#003") = Mid(FILLIN("*#003"), 1, 24)
                        End If
                    End If
                End If

                ' An aircraft is treated as corporate unless a matching ICS218 row for the
                ' incident date says corporate = 0, so exactly one of the two ownership boxes is
                ' ticked.
                Dim corp As Boolean = True

                SQL = "SELECT homeBase, corporate FROM ICS218 WHERE incident='" & sqlText104(row("incident")) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' AND number='" & sqlText104(row("tail")) & "'"
                E = SQLquery(SQL)
                If Not dataEOF(E) Then
                    row2 = E.Tables(0).Rows(0)
                    If Not checkNull(row2("homeBase")) Then
                        FILLIN.Add("*#021", row2("homeBase"))
                    End If
                    If row2("corporate") = 0 Then
                        corp = False
                    End If
                End If

                ' Each qualification code is matched as a token with a space on both sides. This
                ' keeps " MP " from matching inside " TMP ", but it also means a code at the very
                ' start or end of the string is only found if spaces pad it there.
                SQL = "SELECT qualification FROM ICS211 WHERE capid=" & row("capid") & " AND incident='" & sqlText104(row("incident")) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' "
                E = SQLquery(SQL)
                If Not dataEOF(E) Then
                    row2 = E.Tables(0).Rows(0)
                    tempStr1 = row2("qualification")
                    If InStr(tempStr1, " MP ") > 0 Then FILLIN.Add("*#0100", "On")
                    If InStr(tempStr1, " TMP ") > 0 Then FILLIN.Add("*#0101", "On")
                End If

                ' The first passenger seat also checks the pilot codes MP and TMP. Seats two to
                ' seven check only the observer and scanner codes.
                If Not checkNull(row("psngr1")) Then
                    SQL = "SELECT qualification FROM ICS211 WHERE capid=" & GetCAPIDfromShortName(row("psngr1"), row("incident")) & " AND incident='" & sqlText104(row("incident")) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' "
                    E = SQLquery(SQL)
                    If Not dataEOF(E) Then
                        row2 = E.Tables(0).Rows(0)
                        tempStr1 = row2("qualification")

                        If InStr(tempStr1, " MP ") > 0 Then FILLIN.Add("*#0111", "On")
                        If InStr(tempStr1, " TMP ") > 0 Then FILLIN.Add("*#0112", "On")
                        If InStr(tempStr1, " MO ") > 0 Then FILLIN.Add("*#0118", "On")
                        If InStr(tempStr1, " MS ") > 0 Then FILLIN.Add("*#0119", "On")
                        If InStr(tempStr1, " ADIS ") > 0 Then FILLIN.Add("*#0120", "On")
                        If InStr(tempStr1, " AP ") > 0 Then FILLIN.Add("*#0121", "On")
                        If InStr(tempStr1, " HRO ") > 0 Then FILLIN.Add("*#0122", "On")
                        If InStr(tempStr1, " LES ") > 0 Then FILLIN.Add("*#0123", "On")
                    End If
                End If

                ' From psngr2 onward, each seat's checkbox block starts 11 keys after the one
                ' before: MO is 126, 137, 148, 159, 170 and 181 for seats two to seven, and the
                ' other codes keep the same offsets within their block.
                If Not checkNull(row("psngr2")) Then
                    SQL = "SELECT qualification FROM ICS211 WHERE capid=" & GetCAPIDfromShortName(row("psngr2"), row("incident")) & " AND incident='" & sqlText104(row("incident")) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' "
                    E = SQLquery(SQL)
                    If Not dataEOF(E) Then
                        row2 = E.Tables(0).Rows(0)
                        tempStr1 = row2("qualification")
                        If InStr(tempStr1, " MO ") > 0 Then FILLIN.Add("*#0126", "On")
                        If InStr(tempStr1, " MS ") > 0 Then FILLIN.Add("*#0127", "On")
                        If InStr(tempStr1, " ADIS ") > 0 Then FILLIN.Add("*#0128", "On")
                        If InStr(tempStr1, " AP ") > 0 Then FILLIN.Add("*#0129", "On")
                        If InStr(tempStr1, " HRO ") > 0 Then FILLIN.Add("*#0130", "On")
                        If InStr(tempStr1, " LES ") > 0 Then FILLIN.Add("*#0132", "On")
                        If InStr(tempStr1, " ARCHOPR ") > 0 Then FILLIN.Add("*#0133", "On")
                        If InStr(tempStr1, " ARCHTRK ") > 0 Then FILLIN.Add("*#0134", "On")
                    End If
                End If

                If Not checkNull(row("psngr3")) Then
                    SQL = "SELECT qualification FROM ICS211 WHERE capid=" & GetCAPIDfromShortName(row("psngr3"), row("incident")) & " AND incident='" & sqlText104(row("incident")) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' "
                    E = SQLquery(SQL)
                    If Not dataEOF(E) Then
                        row2 = E.Tables(0).Rows(0)
                        tempStr1 = row2("qualification")
                        If InStr(tempStr1, " MO ") > 0 Then FILLIN.Add("*#0137", "On")
                        If InStr(tempStr1, " MS ") > 0 Then FILLIN.Add("*#0138", "On")
                        If InStr(tempStr1, " ADIS ") > 0 Then FILLIN.Add("*#0139", "On")
                        If InStr(tempStr1, " AP ") > 0 Then FILLIN.Add("*#0140", "On")
                        If InStr(tempStr1, " HRO ") > 0 Then FILLIN.Add("*#0141", "On")
                        If InStr(tempStr1, " LES ") > 0 Then FILLIN.Add("*#0143", "On")
                        If InStr(tempStr1, " ARCHOPR ") > 0 Then FILLIN.Add("*#0144", "On")
                        If InStr(tempStr1, " ARCHTRK ") > 0 Then FILLIN.Add("*#0145", "On")
                    End If
                End If

                If Not checkNull(row("psngr4")) Then
                    SQL = "SELECT qualification FROM ICS211 WHERE capid=" & GetCAPIDfromShortName(row("psngr4"), row("incident")) & " AND incident='" & sqlText104(row("incident")) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' "
                    E = SQLquery(SQL)
                    If Not dataEOF(E) Then
                        row2 = E.Tables(0).Rows(0)
                        tempStr1 = row2("qualification")
                        If InStr(tempStr1, " MO ") > 0 Then FILLIN.Add("*#0148", "On")
                        If InStr(tempStr1, " MS ") > 0 Then FILLIN.Add("*#0149", "On")
                        If InStr(tempStr1, " ADIS ") > 0 Then FILLIN.Add("*#0150", "On")
                        If InStr(tempStr1, " AP ") > 0 Then FILLIN.Add("*#0151", "On")
                        If InStr(tempStr1, " HRO ") > 0 Then FILLIN.Add("*#0152", "On")
                        If InStr(tempStr1, " LES ") > 0 Then FILLIN.Add("*#0154", "On")
                        If InStr(tempStr1, " ARCHOPR ") > 0 Then FILLIN.Add("*#0155", "On")
                        If InStr(tempStr1, " ARCHTRK ") > 0 Then FILLIN.Add("*#0156", "On")
                    End If
                End If

                If Not checkNull(row("psngr5")) Then
                    SQL = "SELECT qualification FROM ICS211 WHERE capid=" & GetCAPIDfromShortName(row("psngr5"), row("incident")) & " AND incident='" & sqlText104(row("incident")) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' "
                    E = SQLquery(SQL)
                    If Not dataEOF(E) Then
                        row2 = E.Tables(0).Rows(0)
                        tempStr1 = row2("qualification")
                        If InStr(tempStr1, " MO ") > 0 Then FILLIN.Add("*#0159", "On")
                        If InStr(tempStr1, " MS ") > 0 Then FILLIN.Add("*#0160", "On")
                        If InStr(tempStr1, " ADIS ") > 0 Then FILLIN.Add("*#0161", "On")
                        If InStr(tempStr1, " AP ") > 0 Then FILLIN.Add("*#0162", "On")
                        If InStr(tempStr1, " HRO ") > 0 Then FILLIN.Add("*#0163", "On")
                        If InStr(tempStr1, " LES ") > 0 Then FILLIN.Add("*#0165", "On")
                        If InStr(tempStr1, " ARCHOPR ") > 0 Then FILLIN.Add("*#0166", "On")
                        If InStr(tempStr1, " ARCHTRK ") > 0 Then FILLIN.Add("*#0167", "On")
                    End If
                End If

                If Not checkNull(row("psngr6")) Then
                    SQL = "SELECT qualification FROM ICS211 WHERE capid=" & GetCAPIDfromShortName(row("psngr6"), row("incident")) & " AND incident='" & sqlText104(row("incident")) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' "
                    E = SQLquery(SQL)
                    If Not dataEOF(E) Then
                        row2 = E.Tables(0).Rows(0)
                        tempStr1 = row2("qualification")
                        If InStr(tempStr1, " MO ") > 0 Then FILLIN.Add("*#0170", "On")
                        If InStr(tempStr1, " MS ") > 0 Then FILLIN.Add("*#0171", "On")
                        If InStr(tempStr1, " ADIS ") > 0 Then FILLIN.Add("*#0172", "On")
                        If InStr(tempStr1, " AP ") > 0 Then FILLIN.Add("*#0173", "On")
                        If InStr(tempStr1, " HRO ") > 0 Then FILLIN.Add("*#0174", "On")
                        If InStr(tempStr1, " LES ") > 0 Then FILLIN.Add("*#0176", "On")
                        If InStr(tempStr1, " ARCHOPR ") > 0 Then FILLIN.Add("*#0177", "On")
                        If InStr(tempStr1, " ARCHTRK ") > 0 Then FILLIN.Add("*#0178", "On")
                    End If
                End If

                If Not checkNull(row("psngr7")) Then
                    SQL = "SELECT qualification FROM ICS211 WHERE capid=" & GetCAPIDfromShortName(row("psngr7"), row("incident")) & " AND incident='" & sqlText104(row("incident")) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' "
                    E = SQLquery(SQL)
                    If Not dataEOF(E) Then
                        row2 = E.Tables(0).Rows(0)
                        tempStr1 = row2("qualification")
                        If InStr(tempStr1, " MO ") > 0 Then FILLIN.Add("*#0181", "On")
                        If InStr(tempStr1, " MS ") > 0 Then FILLIN.Add("*#0182", "On")
                        If InStr(tempStr1, " ADIS ") > 0 Then FILLIN.Add("*#0183", "On")
                        If InStr(tempStr1, " AP ") > 0 Then FILLIN.Add("*#0184", "On")
                        If InStr(tempStr1, " HRO ") > 0 Then FILLIN.Add("*#0185", "On")
                        If InStr(tempStr1, " LES ") > 0 Then FILLIN.Add("*#0187", "On")
                        If InStr(tempStr1, " ARCHOPR ") > 0 Then FILLIN.Add("*#0188", "On")
                        If InStr(tempStr1, " ARCHTRK ") > 0 Then FILLIN.Add("*#0189", "On")
                    End If
                End If

                ' Ownership and equipment boxes are driven by the flags gathered earlier. When no
                ' aircraft row was found, only the ownership box can be ticked here.
                If corp Then
                    FILLIN.Add("*#0240", "On")
                Else
                    FILLIN.Add("*#0241", "On")
                End If
                If transponder Then
                    FILLIN.Add("*#0192", "On")
                End If
                If vor Then
                    FILLIN.Add("*#0193", "On")
                End If
                If gps Then
                    FILLIN.Add("*#0196", "On")
                End If
                If capRadio Then
                    FILLIN.Add("*#0197", "On")
                End If
                If packet Then
                    FILLIN.Add("*#0198", "On")
                End If
                ' The DF box is ticked only when LORAN is off, so at most one of the two appears.
                If loran Then
                    FILLIN.Add("*#0199", "On")
                ElseIf df Then
                    FILLIN.Add("*#0200", "On")
                End If
                If video Then
                    FILLIN.Add("*#0203", "On")
                End If
                If irdetection Then
                    FILLIN.Add("*#0204", "On")
                End If
                If irtracking Then
                    FILLIN.Add("*#0205", "On")
                End If
                If survival Then
                    FILLIN.Add("*#0206", "On")
                End If
                ' A nonzero value ticks the debrief-by-phone box, and the same test on wingPay
                ' ticks the wing-pay box.
                If row("debrfPhone") <> 0 Then
                    FILLIN.Add("*#0209", "On")
                End If
                If row("wingPay") <> 0 Then
                    FILLIN.Add("*#0211", "On")
                End If
                If Not checkNull(row.Item("status")) Then
                    ' Status is compared without case. Any other value containing "cancel" falls
                    ' back to the cancel-other box, and a status matching none of these patterns
                    ' ticks no outcome box.
                    Select Case LCase(row.Item("status"))
                        Case "completed"
                            FILLIN.Add("*#0212", "On")
                        Case "unsuccessful"
                            FILLIN.Add("*#0214", "On")
                        Case "not required"
                            FILLIN.Add("*#0216", "On")
                        Case Else
                            If InStr(LCase(row.Item("status")), "cancel") > 0 Then
                                Select Case LCase(row.Item("status"))

                                    Case "cancel-wx"
                                        FILLIN.Add("*#0217", "On")
                                    Case "cancel-maint"
                                        FILLIN.Add("*#0218", "On")
                                    Case "cancel-cust"
                                        FILLIN.Add("*#0221", "On")
                                    Case "cancel-other"
                                        FILLIN.Add("*#0222", "On")
                                    Case "cancel-crew"
                                        FILLIN.Add("*#0220", "On")
                                    Case Else
                                        FILLIN.Add("*#0222", "On")
                                End Select
                            End If
                    End Select
                End If

                If Not checkNull(row.Item("effectiveness")) Then
                    ' Any non-zero character among the first 23 effectiveness characters ticks the
                    ' effectiveness box.
                    If Mid(row("effectiveness"), 1, 23) <> "00000000000000000000000" Then
                        FILLIN.Add("*#0235", "On")
                    End If
                    ' Character 24 is only read when the string has at least 25 characters; a
                    ' value of 1, 2 or 3 there picks one of three boxes.
                    If Len(row("effectiveness")) > 24 Then
                        Select Case Mid(row("effectiveness"), 24, 1)
                            Case "1"
                                FILLIN.Add("*#0236", "On")
                            Case "2"
                                FILLIN.Add("*#0237", "On")
                            Case "3"
                                FILLIN.Add("*#0238", "On")
                        End Select
                    End If
                End If

                ' When no task class was added, the lookup yields no text, so neither the recon
                ' box nor the SAR box is ticked.
                If InStr(LCase(FILLIN("*#045")), "recon") > 0 Then
                    FILLIN.Add("*#0227", "On")
                End If
                If InStr(LCase(FILLIN("*#045")), "sar") > 0 Then
                    FILLIN.Add("*#0226", "On")
                End If

                Dim useThePDF As New FillinForm()

                ' An existing file is deleted before writing; File.Delete throws if the file is
                ' open elsewhere, and the print then fails with that exception.
                If IO.File.Exists(targetFile) Then IO.File.Delete(targetFile)
                ' The template is read from the application's startup folder, and the filled form
                ' is written to targetFile.
                useThePDF.Main1(FILLIN, Application.StartupPath & "\F104_Template.pdf", targetFile)
                If showPDF Then Process.Start(targetFile)

            End If
        End If
        ' Only reached when a CAPF104 row was found. The earlier GoTo lands past this line, so
        ' that path returns Nothing.
        printCAPF104 = targetFile
doneExit:

    End Function

    ''' <summary>
    ''' Returns "" for Nothing, and DBNull.Value.ToString is also "". Any other value is converted
    ''' with ToString and escaped with MySqlHelper.EscapeString, so it can be placed inside
    ''' single-quoted SQL literals.
    ''' </summary>
    Private Function sqlText104(value As Object) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value.ToString())
    End Function




End Module
