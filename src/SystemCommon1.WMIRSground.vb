' Turns stored sortie records into field sets for WMIRS. Build104Detail reads one CAPF104 row and
' copies the name/value pairs in airControls into the shared IMSdata collection. It then reshapes
' the crew, ownership, ETA and ATA entries into the form-field keys expected downstream.
' BuildWMIRSground reads one CAPF109 row, fills in tasking, wing and officer details from
' Taskings, ICS218 and ICS211, and normalizes taskforce and time values; when the row's
' wmirsSortie is 0 it updates that column. Quoted values in the SQL text pass through EscapeSql
' first.
Imports MySql.Data.MySqlClient

Partial Module SystemCommon1

    ''' <summary>
    ''' Convert.ToString turns Nothing or DBNull into an empty string before escaping, so null
    ''' inputs become an empty SQL literal rather than an exception. EscapeString backslash-escapes
    ''' quote characters so the value can sit inside the single-quoted literals used by the queries
    ''' below.
    ''' </summary>
    Private Function EscapeSql(ByVal value As Object) As String
        Return MySqlHelper.EscapeString(Convert.ToString(value))
    End Function

    Sub Build104Detail(ByVal SortieID As String, ByVal Mission As String)

        Dim blankUpdate As Boolean = UpdateBlank

        'Lets now look at each CAPF 104 record to see if it has info for the tasks
        Dim targetrecord As DataSet

        Dim record As DataSet = SQLquery("SELECT * FROM CAPF104 WHERE fid='" & EscapeSql(SortieID) & "'")

        Dim row As DataRow
        ' Rows(0) throws when no CAPF104 row matches the fid, and the Catch then leaves the sub
        ' without touching IMSdata.
        Try
            row = record.Tables(0).Rows(0)
        Catch ex As Exception
            Exit Sub
        End Try

        If (row("task").ToString <> "") Then
            Dim temp As DataRow = SQLquery("SELECT * FROM Taskings WHERE incident='" & EscapeSql(stripIncident(Mission)) & "' AND shortDesc='" & EscapeSql(row("task")) & "'").Tables(0).Rows(0)
            If Not checkNull(row("tail")) Then
                targetrecord = SQLquery("SELECT * FROM aircraft WHERE tail='" & EscapeSql(row("tail")) & "'")
                If Not dataEOF(targetrecord) Then
                    Dim temprecord = targetrecord.Tables(0).Rows(0)
                End If
            End If

        End If

        ' Clearing first means IMSdata afterwards holds only the fields built by this call.
        IMSdata.Clear()

        ' Row 0 of airControls holds field names and row 1 holds values. The bound stops one short
        ' of GetUpperBound(1), so the final column is not visited. Any exception from the key
        ' mapping, the Fuel date conversion or the Add is swallowed, so that entry is skipped and
        ' the loop continues.
        For control = 0 To airControls.GetUpperBound(1) - 1
            Try
                If airControls(0, control) = "ATAhour" Then
                    Application.DoEvents()
                End If

                If airControls(0, control) = "Fuel" Then
                    ' Fuel is held as a time-like value, so it is parsed with CDate and converted
                    ' by HRS2Decimal before being stored.
                    IMSdata.Add(IMS2WMIRS(airControls(0, control)), HRS2Decimal(CDate(airControls(1, control))))
                Else
                    IMSdata.Add(IMS2WMIRS(airControls(0, control)), airControls(1, control))
                End If
            Catch ex As Exception
                Application.DoEvents()
            End Try
        Next

        IMSdata.Remove("ctl00$BodyContent$ddlSortieNo")

        ' For each crew slot 1 to 8, the text value is read, passed through extractNumber and
        ' Zero2Null, and stored under the matching ddlCrewName key, after which the text key is
        ' removed. The read has to happen before the Remove.
        IMSdata.Add("ctl00$BodyContent$ddlCrewName1", Zero2Null(extractNumber(IMSdata("ctl00$BodyContent$txtCrewName1"))))

        IMSdata.Remove("ctl00$BodyContent$txtCrewName1")

        IMSdata.Add("ctl00$BodyContent$ddlCrewName2", Zero2Null(extractNumber(IMSdata("ctl00$BodyContent$txtCrewName2"))))

        IMSdata.Remove("ctl00$BodyContent$txtCrewName2")

        IMSdata.Add("ctl00$BodyContent$ddlCrewName3", Zero2Null(extractNumber(IMSdata("ctl00$BodyContent$txtCrewName3"))))

        IMSdata.Remove("ctl00$BodyContent$txtCrewName3")
        IMSdata.Add("ctl00$BodyContent$ddlCrewName4", Zero2Null(extractNumber(IMSdata("ctl00$BodyContent$txtCrewName4"))))

        IMSdata.Remove("ctl00$BodyContent$txtCrewName4")

        IMSdata.Add("ctl00$BodyContent$ddlCrewName5", Zero2Null(extractNumber(IMSdata("ctl00$BodyContent$txtCrewName5"))))

        IMSdata.Remove("ctl00$BodyContent$txtCrewName5")

        IMSdata.Add("ctl00$BodyContent$ddlCrewName6", Zero2Null(extractNumber(IMSdata("ctl00$BodyContent$txtCrewName6"))))

        IMSdata.Remove("ctl00$BodyContent$txtCrewName6")

        IMSdata.Add("ctl00$BodyContent$ddlCrewName7", Zero2Null(extractNumber(IMSdata("ctl00$BodyContent$txtCrewName7"))))

        IMSdata.Remove("ctl00$BodyContent$txtCrewName7")

        IMSdata.Add("ctl00$BodyContent$ddlCrewName8", Zero2Null(extractNumber(IMSdata("ctl00$BodyContent$txtCrewName8"))))

        IMSdata.Remove("ctl00$BodyContent$txtCrewName8")

        ' Maps display labels to short codes: "Corporate" becomes "Corp" and "Member Owned"
        ' becomes "Member". Any other value is left unchanged.
        If IMSdata("ctl00$BodyContent$ddlCorp") = "Corporate" Then
            IMSdata("ctl00$BodyContent$ddlCorp") = "Corp"
        End If

        If IMSdata("ctl00$BodyContent$ddlCorp") = "Member Owned" Then
            IMSdata("ctl00$BodyContent$ddlCorp") = "Member"
        End If

        '*************** ETA block ******************

        If Not IsNumeric(IMSdata("ctl00$BodyContent$ddlEstArrivalHour")) Then

            ' The ETA is built only when the copied hour is not numeric. The ete time is converted
            ' by HRS2Decimal and multiplied by 60 to get minutes, then added to the local etd. For
            ' example, if 01:30 converts to 1.5, that gives 90 minutes, and an etd of 14:00 gives
            ' "15:30", split into hour "15" and minute "30". When ete is not a date, both ETA keys
            ' are dropped.
            If IsDate(row.Item("ete")) Then
                Dim hours As Integer = HRS2Decimal(CDate(Format(row.Item("ete"), "HH:mm"))) * 60
                Dim eta As String = Format(DateAdd(DateInterval.Minute, hours, CDate(row.Item("etd")).ToLocalTime), "HH:mm")
                Dim etaHour As String = Mid(eta, 1, 2)
                Dim etaMinutes As String = Mid(eta, 4, 2)
                IMSdata("ctl00$BodyContent$ddlEstArrivalHour") = etaHour
                IMSdata("ctl00$BodyContent$ddlEstArrivalMinute") = etaMinutes
            Else
                IMSdata.Remove("ctl00$BodyContent$ddlEstArrivalHour")
                IMSdata.Remove("ctl00$BodyContent$ddlEstArrivalMinute")
            End If

        End If


        ' The ATA hour and minute are overwritten from AirXferHr and AirXferMin, replacing
        ' whatever the copy loop stored.
        IMSdata("ctl00$BodyContent$ddlATAHour") = AirXferHr

        IMSdata("ctl00$BodyContent$ddlATAMinute") = AirXferMin

    End Sub


    ''' <summary>
    ''' Cuts a string to at most maxLen characters. For example, ("ABCDEFG", 4) returns "ABCD".
    ''' Shorter strings, and Nothing (Len is 0), come back unchanged. With no As clause, the result
    ''' is typed Object.
    ''' </summary>
    Function StringLimit(rawString As String, maxLen As Integer)

        Dim toreturn As String
        toreturn = rawString

        If Len(toreturn) > maxLen Then
            toreturn = Mid(toreturn, 1, maxLen)
        End If


        Return toreturn

    End Function

    Public Sub BuildWMIRSground(ByVal sortieLocator)

        Dim Mission_Base As String
        Dim Destination As String
        Dim Stmp As String
        Dim officerWMIRS As String
        Dim greySide As Boolean = False
        Dim buildICS220 As Boolean

        ' Nothing in the sub has any effect unless a CAPF109 row exists for this locator. greySide
        ' stays False otherwise, so the closing UPDATE is skipped.
        Dim record As DataSet = SQLquery("SELECT * FROM CAPF109 WHERE fid='" & EscapeSql(sortieLocator) & "'")

        If Not dataEOF(record) Then


            Dim row As DataRow = record.Tables(0).Rows(0)
            ' Taskings is matched on shortDesc alone. Its description feeds Mission_Base and its
            ' areaOfOperations feeds Destination.
            Dim temp As DataSet = SQLquery("SELECT description, areaOfOperations FROM Taskings WHERE shortDesc='" & EscapeSql(row("shortDesc")) & "'")


            If Not dataEOF(temp) Then
                Dim tempRow As DataRow = temp.Tables(0).Rows(0)


                If Not checkNull(tempRow("description")) Then
                    Mission_Base = tempRow("description")
                End If

                If Not checkNull(tempRow("areaofoperations")) Then
                    Destination = tempRow("areaofoperations")
                End If


            End If

            ' An unassigned String is Nothing, and in VB Nothing = "" is True. So the defaults
            ' apply when the tasking is missing, when its columns are null, or when they are
            ' empty.
            If Mission_Base = "" Then
                Mission_Base = "XPORT To-From Base"
            End If

            If Destination = "" Then
                Destination = Trim(WingID)
            End If

            ' The officer wing comes first from the ICS218 vehicle entry (aircraft=0) for the same
            ' vehicle, incident date and first incident number.
            Dim leRecord As DataSet = SQLquery("SELECT wmirsWing FROM ICS218 WHERE aircraft=0 AND number='" & EscapeSql(row("vehicle_number")) & "' AND incidentDate='" & EscapeSql(MYSQLdate(row("incidentDate"))) & "' AND incident='" & EscapeSql(incident_Numbers(0)) & "'")

            If Not dataEOF(leRecord) Then
                officerWMIRS = leRecord.Tables(0).Rows(0).Item("wmirsWing")
            End If


            Dim trimmedWing As String = Trim(WingID)

            trimmedWing = Trim(WingID)

            ' A match in ICS211 for capid_1 replaces the ICS218 value, so the ICS211 result wins
            ' when both exist. capid goes into the SQL unquoted, which is why the IsNumeric check
            ' comes first.
            If IsNumeric(row("capid_1")) Then
                leRecord = SQLquery("SELECT wmirsWing FROM ICS211 WHERE wmirsWing IS NOT NULL AND capid=" & row("capid_1") & " AND incidentDate='" & EscapeSql(MYSQLdate(row("incidentDate"))) & "' AND incident='" & EscapeSql(incident_Numbers(0)) & "'")
                If Not dataEOF(leRecord) Then
                    officerWMIRS = leRecord.Tables(0).Rows(0).Item("wmirsWing")
                End If
            End If


            ' A missing wmirsWing defaults to the trimmed WingID. This changes the in-memory
            ' DataRow, not the database.
            If checkNull(row("wmirsWing")) Then
                row("wmirsWing") = Trim(WingID)
            End If


            'ok, pay or taskforce?

            If checkNull(row("taskforce")) Then
                ' Null taskforce becomes -1, and values 1 to 9 collapse to 0. Other values are
                ' kept: 7 becomes 0, 12 stays 12, and -1 stays -1.
                row("taskforce") = -1
            End If


            If Int(row("taskforce")) > 0 And Int(row("taskforce")) < 10 Then
                row("taskforce") = 0
            End If


            Dim payingWing As String

            ' DataRow column lookup ignores case, so wmirswing and WMIRSwing read the same column.
            ' payingWing gets that wing in every branch.
            If row("wingPay") = False Then   'taskforce is on wing pay
                If Int(row("taskforce")) = 0 Then
                    payingWing = row("wmirswing")       'Name of the wing
                Else   'Wing receives no pay but links search to capid number of the task force it fuels
                    payingWing = row("WMIRSwing")    'Name of the wing
                    Dim linkedCapid As String = row("capid_1").ToString
                End If
            Else   'Title 10
                payingWing = row("wmirswing")
            End If

            Dim temper As String = fixNull(row("radio_call"))
            Dim fullTail As String = "" 'nnnnnn
            Dim intCounter As Integer

            ' Keeps only the digit characters of radio_call. For example, "CAP 4521" yields
            ' "4521".
            For intCounter = 1 To Len(temper)

                If IsNumeric(Mid(temper, intCounter, 1)) Then fullTail = fullTail & Mid(temper, intCounter, 1)

            Next

            If fullTail <> "" Then

            End If

            Dim mission_status As String

            mission_status = row("status")

            Select Case LCase(mission_status)
                Case "unsuccessful"
                Case "cancel-wx"
                Case "cancel-maint"
                Case "cancel-cust"
                Case "cancel-other"
                Case "cancelled"
                Case "crew non-availability"
                Case "lea coord failed"
                Case "not required"
            End Select

            Dim effectiveFlag As String = 1

            buildICS220 = True 'this is a flag to determine if the ICS220 should be built, will change to false if type is no CAP use

            Select Case LCase(mission_status)
                Case "unsuccessful"
                Case "cancel-wx"
                Case "cancel-maint"
                Case "cancel-cust"
                Case "cancel-other"
                Case "cancelled"
                Case "not required"
                Case "briefing"
                Case "planning"
                Case "enroute"
                Case "in assigned area"
                Case "returning to base"
                Case "debriefing"
            End Select

            If row("sortieType").ToString = "" Then 'dita

            End If

            Dim Sortie_ID As String

            ' The two-digit day of the incident date, a hyphen, then the sortie number. For
            ' example, day 5 with sortie 3 gives "05-3".
            Sortie_ID = Format(CDate(row("incidentDate")), "dd") & "-" & row("sortie")

            Dim Start_Time As String
            Dim End_Time As String

            ' etd and departure are shifted to UTC and rounded through time2fifteen, keeping only
            ' its minutes part. A null value gives "00".
            If Not checkNull(row("etd")) Then
                Dim etdUTC = CDate(row("etd")).ToUniversalTime
                Call time2fifteen(Format(etdUTC, "HH:mm"))
                Dim ETDminutes As String = time2fifteen(Format(etdUTC, "HH:mm")).minutes
                Start_Time = ETDminutes
            Else
                Start_Time = "00"
            End If


            If Not checkNull(row("departure")) Then
                Dim departureUTC = CDate(row("departure")).ToUniversalTime
                Call time2fifteen(Format(departureUTC, "HH:mm"))
                Dim departureMinutes As String = time2fifteen(Format(departureUTC, "HH:mm")).minutes
                End_Time = departureMinutes
            Else
                End_Time = "00"
            End If


            If Not checkNull(row("eta")) Then
                Dim etaTemp = CDate(row("eta")).ToUniversalTime

                Dim ETA_UTC = time2fifteen(Format(etaTemp, "HH:mm"))
                Dim etaTimeLatest = time2fifteen(Format(etaTemp, "HH:mm"))
                Dim etaDateLatest As String = Format(etaTemp, "MM/dd/yyyy")
            Else
                ' Without an ETA, End_Time is forced to "00" even if a departure time was set
                ' above.
                End_Time = "00" ' No ETA, no time at destination 
                Dim etaDateLatest As String = Format(Incident_Date, "MM/dd/yyyy") ' No ETA, no time at destination use incident start date
            End If


            ' Single-digit minutes are left-padded, so "5" becomes "05".
            If Len(Start_Time) < 2 Then
                Start_Time = "0" + Start_Time
            End If

            If Len(End_Time) < 2 Then
                End_Time = "0" + End_Time
            End If

            Dim etcAsNumber As String = 0

            ' A wmirsSortie of 0 marks the row for the UPDATE after this block.
            If Int(row("WmirsSortie")) = 0 Then
                greySide = True
            End If

            For counter = 0 To 24
                Select Case counter
                    Case 0

                    Case 1

                    Case 2

                    Case 3

                    Case 4

                    Case 5

                    Case 6
                        If Not checkNull(row("base")) Then

                        End If

                    Case 7

                        If Not checkNull(row("destination")) Then

                        End If

                    Case 12
                        If Len(Mission_Base) > 100 Then
                        End If

                    Case 23
                        Dim sortieNumber As String = row("wmirsSortie")

                        ' Pads to at least three digits and prefixes G. For example, 7 becomes
                        ' "G007", while 1234 stays "G1234".
                        Do While Len(sortieNumber) < 3
                            sortieNumber = "0" + sortieNumber
                        Loop

                        sortieNumber = "G" + sortieNumber

                    Case 24

                End Select

            Next counter


        End If

        If greySide Then
            ' Stmp is reduced by extractNumber and written unquoted as the new wmirsSortie for
            ' this CAPF109 row.
            SQLexecute("UPDATE CAPF109 SET wmirsSortie=" & extractNumber(Stmp) & " WHERE fid='" & EscapeSql(sortieLocator) & "'")
        End If


    End Sub

    ''' <summary>
    ''' Formats all-numeric phone strings: "1234567890" becomes "123-456-7890" and "1234567" becomes
    ''' "123-4567". Other lengths and non-numeric input are returned as given.
    ''' </summary>
    Function expandPhone(rawPhone As String) As String

        Dim tmpString As String = rawPhone

        If Len(rawPhone) = 10 AndAlso IsNumeric(rawPhone) Then
            tmpString = Mid(rawPhone, 1, 3) & "-" & Mid(rawPhone, 4, 3) & "-" & Mid(rawPhone, 7, 4)

        End If

        If Len(rawPhone) = 7 AndAlso IsNumeric(rawPhone) Then
            tmpString = Mid(rawPhone, 1, 3) & "-" & Mid(rawPhone, 4, 4)
        End If

        Return tmpString

    End Function

End Module
