Imports iTextSharp.text.pdf
Imports System.Dynamic

Partial Module SystemCommon1

    ''' <summary>
    ''' Reads the rate for the exact model from DryRates and uses only the first matching row. When
    ''' no row matches, it falls back to the row whose model is 'other'. That fallback read takes
    ''' row 0 without an EOF check, so the 'other' row must exist for unknown types.
    ''' </summary>
    Function getDryRate(AcType As String) As Single
        Dim AFdat As DataSet

        AFdat = SQLquery("SELECT rate FROM DryRates WHERE model='" & fixTic(AcType) & "'")
        If Not dataEOF(AFdat) Then
            getDryRate = AFdat.Tables(0).Rows(0).Item("rate")
        Else
            AFdat = SQLquery("SELECT rate FROM DryRates WHERE model='other'")
            getDryRate = AFdat.Tables(0).Rows(0).Item("rate")
        End If


    End Function

    ''' <summary>
    ''' Returns "City, State" from the first PUBARPTS row for the identifier. An unknown identifier
    ''' comes back as the identifier, a comma and the trimmed WingID, so callers always get
    ''' non-empty text.
    ''' </summary>
    Function getArea(faaID As String) As String
        Dim AFdat As DataSet
        Dim tmpRow As DataRow

        AFdat = SQLquery("SELECT city, state FROM PUBARPTS WHERE ident='" & fixTic(faaID) & "'")
        If Not dataEOF(AFdat) Then
            tmpRow = AFdat.Tables(0).Rows(0)
            getArea = tmpRow.Item("city") & ", " & tmpRow.Item("state")
        Else
            getArea = faaID & ", " & Trim(WingID)
        End If

    End Function
    ''' <summary>
    ''' Slices a fixed-layout "YYYY-MM-DDTHH:MM:SS..." string by character position. Year is
    ''' characters 1-4, month 6-7, day 9-10, hour 12-13, minute 15-16 and second 18-19. Any other
    ''' layout shifts every field.
    ''' </summary>
    Function Iso8601TimeToLocalVbTime(sIso8601 As String) As DateTime
        Dim sYear As String
        Dim sMonth As String
        Dim sDay As String
        Dim sHours As String
        Dim sMinutes As String
        Dim sSeconds As String
        Dim sOffset As String

        Dim oVbTime As DateTime 'VB Date/Time object to be returned

        'Explode into respective time components
        sYear = Left(sIso8601, 4)
        sMonth = Mid(sIso8601, 6, 2)
        sDay = Mid(sIso8601, 9, 2)
        sHours = Mid(sIso8601, 12, 2)
        sMinutes = Mid(sIso8601, 15, 2)
        sSeconds = Mid(sIso8601, 18, 2)
        'sOffset is not used at the present time
        sOffset = Mid(sIso8601, 20)


        'Set the date and time portions of the VB date
        oVbTime = DateSerial(sYear, sMonth, sDay) & " " & TimeSerial(sHours, sMinutes, sSeconds)
        'Convert to local time zone
        oVbTime = oVbTime.ToLocalTime
        Iso8601TimeToLocalVbTime = oVbTime

    End Function

    Function WMIRStime(mytime As Date) As Date
        Dim DST_start As Date, DST_end As Date, DSToffset As Integer, wkDay As Integer, counter As Integer
        Dim firstDay As Date
        Dim hrs As Integer, mins As Integer
        Dim roundmins As Integer, totmins As Integer
        Dim millitext As String

        DSToffset = 0
        ' The daylight-saving test looks at the current moment rather than mytime, so a winter
        ' input formatted during summer still gets the extra hour.
        If System.TimeZone.CurrentTimeZone.IsDaylightSavingTime(Now) Then
            millitext = Format(DateAdd(DateInterval.Hour, 1, mytime), "yyyy-MM-ddTHH:mm:sszzz")
        Else
            millitext = Format(mytime, "yyyy-MM-ddTHH:mm:sszzz")
        End If

        'establish conversion factor
        firstDay = DateSerial(Year(mytime), 3, 1)
        ' Walks forward from 1 March and stops on the second Sunday, since Weekday with
        ' FirstDayOfWeek.Sunday returns 1 for Sunday. For example, if 1 March is a Sunday, counter
        ' 0 counts the first and counter 7 gives the second, 8 March.
        For counter = 0 To 31
            DST_start = DateAdd(DateInterval.Day, counter, firstDay)
            wkDay = Weekday(DST_start, FirstDayOfWeek.Sunday)
            If wkDay = 1 Then
                DSToffset = DSToffset + 1
                If DSToffset = 2 Then Exit For
            End If
        Next
        ' The window opens at 02:00 on that second Sunday of March.
        DST_start = DateAdd(DateInterval.Hour, 2, DST_start)

        DSToffset = 0
        firstDay = DateSerial(Year(mytime), 11, 1)
        ' Uses the same walk from 1 November but stops at the first Sunday, so the window closes
        ' at 02:00 on the first Sunday of November.
        For counter = 0 To 31
            DST_end = DateAdd(DateInterval.Day, counter, firstDay)
            wkDay = Weekday(DST_end, FirstDayOfWeek.Sunday)
            If wkDay = 1 Then
                DSToffset = DSToffset + 1
                If DSToffset = 1 Then Exit For
            End If
        Next
        DST_end = DateAdd(DateInterval.Hour, 2, DST_end)

        Dim myLocaltime As Date, myUTCTime As Date, myDSTstart As Date
        myUTCTime = mytime.ToUniversalTime
        myLocaltime = mytime
        ' Adds whole hours to the local time until it reaches its UTC equivalent. counter ends as
        ' the zone's hours behind UTC, for example 5 at UTC-5, or 0 for zones at or ahead of UTC.
        For counter = 0 To 24
            myDSTstart = DateAdd(DateInterval.Hour, counter, myLocaltime)
            If myDSTstart >= myUTCTime Then Exit For
        Next
        ' Inside the March–November window the offset is counter-4, outside it counter-5. Both
        ' give 0 for a zone at UTC-4 in summer and UTC-5 in winter, and non-zero values for other
        ' zones.
        If mytime >= DST_start And mytime < DST_end Then
            DSToffset = counter - 4
            ' the 2006 firstSunday was a month later
            If Year(mytime) = 2006 Then DSToffset = counter - 5
        Else
            DSToffset = counter - 5
        End If

        WMIRStime = DateAdd(DateInterval.Hour, 0 - DSToffset, mytime)
        WMIRStime = DateAdd(DateInterval.Hour, -2, mytime)

        'round off to nearest 5-minutes.
        hrs = Hour(WMIRStime) * 60
        mins = Minute(WMIRStime)
        roundmins = Int(mins / 5)
        ' Remainders 3 and 4 round up and 0-2 round down. For example, 10:42 gives 8 steps, which
        ' is 10:40, while 10:43 gives 9 steps, which is 10:45.
        If mins Mod 5 > 2 Then roundmins = roundmins + 1
        totmins = hrs + roundmins * 5
        ' Rebuilds the time from midnight of the same day plus the total minutes, which drops
        ' seconds and lets a rounded 60 carry over. For example, 10:58 becomes 11:00 and 23:58
        ' becomes 00:00 of the next day.
        WMIRStime = DateAdd(DateInterval.Minute, totmins, DateSerial(Year(WMIRStime), Month(WMIRStime), DateAndTime.Day(WMIRStime)))
    End Function
    ''' <summary>
    ''' Reads "HH:mm"-style text by position, rounds the minutes to the nearest five and returns
    ''' hours and minutes as two-character text. For example, "09:58" becomes hours "10" and minutes
    ''' "00", and "23:58" wraps to "00","00" with no date change.
    ''' </summary>
    Function time2five(timeString As String) As hoursMinutes
        Dim HM As hoursMinutes
        Dim min As Integer, hrs As String, rawMin As Integer

        hrs = Mid(timeString, 1, 2)
        rawMin = Int(Mid(timeString, 4, 2))
        min = rawMin
        ' Steps down to the multiple of five at or below the raw minutes, for example 58 to 55. A
        ' non-numeric minute slice makes Int throw before this point.
        Do Until min Mod 5 = 0
            min = min - 1
        Loop
        ' Remainders 3 and 4 move up one step, so 58 ends at 60, which the next lines roll into
        ' the hour.
        If rawMin Mod 5 > 2 Then min = min + 5
        HM.minutes = min
        If Len(HM.minutes) < 2 Then HM.minutes = "0" & HM.minutes
        If HM.minutes = "60" Then
            HM.minutes = "00"
            hrs = (Int(hrs) + 1).ToString
            If Len(hrs) < 2 Then hrs = "0" & hrs
        End If
        HM.hours = hrs

        If HM.hours = "24" Then HM.hours = "00"
        Return HM
    End Function
    ''' <summary>
    ''' Same scheme on quarter hours: remainders 8-14 round up and 0-7 round down. For example,
    ''' "10:52" gives "10:45", while "10:53" gives "11:00".
    ''' </summary>
    Function time2fifteen(timeString As String) As hoursMinutes
        Dim HM As hoursMinutes
        Dim min As Integer, hrs As String, rawMin As Integer

        hrs = Mid(timeString, 1, 2)
        rawMin = Int(Mid(timeString, 4, 2))
        min = rawMin
        Do Until min Mod 15 = 0
            min = min - 1
        Loop
        If rawMin Mod 15 > 7 Then min = min + 15
        HM.minutes = min
        If Len(HM.minutes) < 2 Then HM.minutes = "0" & HM.minutes
        If HM.minutes = "60" Then
            HM.minutes = "00"
            hrs = (Int(hrs) + 1).ToString
            If Len(hrs) < 2 Then hrs = "0" & hrs
        End If
        HM.hours = hrs

        If HM.hours = "24" Then HM.hours = "00"
        Return HM
    End Function
    ''' <summary>
    ''' "HH" already yields two digits, so the padding loop only acts if the format returns
    ''' something shorter.
    ''' </summary>
    Public Function time2Hours(realTime As Date) As String
        time2Hours = Format(realTime, "HH")
        Do Until Len(time2Hours) >= 2
            time2Hours = "0" & time2Hours
        Loop

    End Function
    ''' <summary>
    ''' "mm" is minutes, not the month ("MM").
    ''' </summary>
    Public Function time2Min(realTime As Date) As String
        time2Min = Format(realTime, "mm")
        Do Until Len(time2Min) >= 2
            time2Min = "0" & time2Min
        Loop

    End Function
    ''' <summary>
    ''' Drops any bracketed suffix before the lookup, so "Name [tag]" searches for "Name". The
    ''' result is "000000" when no ICS211 row has that exact name.
    ''' </summary>
    Public Function getCAPIDfromName(mbrName As String) As String
        Dim ICS211rst As DataSet, pos As Integer

        getCAPIDfromName = "000000"
        pos = InStr(mbrName, "[")
        If pos > 0 Then mbrName = Trim(Mid(mbrName, 1, pos - 1))
        ICS211rst = SQLquery("SELECT capid FROM ICS211 WHERE ICS211.name='" & fixTic(mbrName) & "'")
        If Not dataEOF(ICS211rst) Then getCAPIDfromName = ICS211rst.Tables(0).Rows(0).Item("capid")
    End Function
    ''' <summary>
    ''' Finds the capid for the name within the first incident number, then builds "Last, FM Suffix"
    ''' from natMember using only the first letters of first and middle names. Null parts are left
    ''' out.
    ''' </summary>
    Function buildMemberName(fullName As String) As String
        ' return a member name in the "short format"
        Dim ICS211rst As DataSet, natMember As DataSet
        Dim myRow As DataRow
        Dim capid As Integer

        buildMemberName = ""
        ICS211rst = SQLquery("SELECT capid FROM ICS211 WHERE name='" & fixTic(fullName) & "' AND incident='" & fixTic(incident_Numbers(0)) & "'")
        If Not dataEOF(ICS211rst) Then
            myRow = ICS211rst.Tables(0).Rows(0)
            capid = myRow.Item("capid")
            natMember = SQLquery("SELECT nameLast, nameFirst, nameMiddle, nameSuffix from natMember WHERE capid=" & capid)
            If Not dataEOF(natMember) Then
                myRow = natMember.Tables(0).Rows(0)
                buildMemberName = myRow.Item("nameLast") & ", "
                If Not checkNull(myRow.Item("namefirst")) Then buildMemberName = buildMemberName & Mid(myRow.Item("namefirst"), 1, 1)
                If Not checkNull(myRow.Item("namemiddle")) Then buildMemberName = buildMemberName & Mid(myRow.Item("namemiddle"), 1, 1)
                If Not checkNull(myRow.Item("namesuffix")) Then buildMemberName = buildMemberName & " " & myRow.Item("nameSuffix")
            End If
        End If
        If buildMemberName = "" Then
            ' Fallback when either lookup finds nothing: takes the text after the first hyphen and
            ' trims it. Mid clips at the string's end, so "(X) - Name" starts at 6 with length
            ' 10-3+1 and yields "Name". With no hyphen, the whole trimmed string is returned.
            buildMemberName = Trim(Mid(fullName, InStr(fullName, "-") + 1, Len(fullName) - InStr(fullName, ")") + 1))
        End If

    End Function
    Function isCAPF84(taskClass As String) As Boolean
        ' Return true if this task class executes a CAPF/ICS 84
        isCAPF84 = False
        ' When CDevent is set, every task class counts. Otherwise only the thirteen classes listed
        ' return True, and anything else, including empty text, returns False.
        If CDevent Then
            isCAPF84 = True
        Else
            Select Case taskClass
                Case "Marijuana Eradication", "Transportation", "Air Reconnaissance", "Marine Reconnaissance"
                    isCAPF84 = True
                Case "Radar Evaluation", "Airfield Photography", "Video/Digital Photography", "Training"
                    isCAPF84 = True
                Case "Orientation", "Other Support", "Communications", "DDR Support", "Airport Reconnaissance"
                    isCAPF84 = True
            End Select
        End If
    End Function
    Function CDobj(taskClass As String) As String
        ' this function returns the mission cd object
        '    E- Eradication, T-Transportation, A-Air Recon
        '    M-Marine Recon, R-Radar Eval, P-photography
        '   S - other support (default)
        CDobj = "S"
        ' Any class not listed, including empty text, keeps the default "S".
        Select Case taskClass
            Case "Marijuana Eradication" : CDobj = "E"
            Case "Transportation" : CDobj = "T"
            Case "Air Reconnaissance" : CDobj = "A"
            Case "Airport Reconnaissance" : CDobj = "C"
            Case "Marine Reconnaissance" : CDobj = "M"
            Case "Radar Evaluation" : CDobj = "R"
            Case "Airfield Photography" : CDobj = "P"
            Case "Video/Digital Photography" : CDobj = "V"
            Case "Training" : CDobj = "X"
            Case "Orientation" : CDobj = "O"
            Case "Other Support" : CDobj = "S"
            Case "Communications" : CDobj = "Q"
            Case "DDR Support" : CDobj = "D"
        End Select
    End Function
    Function isMissionOpen(msnNumber As String) As Boolean
        ' return True if the mission is "open" and thus reqirig a notation on the 9-line
        Dim CAPF122dat As DataSet, reqDat As DataSet, reqRow As DataRow

        ' A mission counts as closed as soon as CAPF122 has a non-null f4a for it. Otherwise it is
        ' open when it has no Requests rows or any request lacks deliveredTo or deliveredAt. It is
        ' closed only when every request has both.
        isMissionOpen = False
        CAPF122dat = SQLquery("SELECT f4a FROM CAPF122 WHERE mission='" & fixTic(msnNumber) & "' AND f4a IS NOT NULL")
        If Not dataEOF(CAPF122dat) Then
            isMissionOpen = False
        Else
            reqDat = SQLquery("SELECT deliveredTo, deliveredAt FROM Requests WHERE incident='" & fixTic(msnNumber) & "'")
            If Not dataEOF(reqDat) Then
                For Each reqRow In reqDat.Tables(0).Rows
                    If checkNull(reqRow.Item("deliveredTo")) Or checkNull(reqRow.Item("deliveredAt")) Then
                        isMissionOpen = True
                        Exit For
                    End If
                Next
            Else
                isMissionOpen = True
            End If
        End If

    End Function
    ''' <summary>
    ''' Applies one statement to every open mission grouped under the current event. The
    ''' mission-open test is repeated inline; okDone ends True for an open mission.
    ''' </summary>
    Public Sub executeOnOpenMissions(sqlString As String)
        Dim events As DataSet, neaCounter As DataSet
        Dim eventRow As DataRow, neaRow As DataRow
        Dim pos As Integer, notDone As Boolean

        notDone = False
        ' Events rows whose eventName equals the first incident number list the missions grouped
        ' under that event.
        events = SQLquery("SELECT incident FROM Events WHERE eventName='" & fixTic(incident_Numbers(0)) & "'")
        If Not dataEOF(events) Then
            For Each eventRow In events.Tables(0).Rows
                Dim okDone As Boolean = False
                neaCounter = SQLquery("SELECT f4a FROM CAPF122 WHERE mission='" & fixTic(eventRow.Item("incident")) & "' AND f4a IS NOT NULL")
                If Not dataEOF(neaCounter) Then
                    okDone = False
                Else
                    neaCounter = SQLquery("SELECT deliveredTo, deliveredAt FROM Requests WHERE incident='" & fixTic(eventRow.Item("incident")) & "'")
                    If Not dataEOF(neaCounter) Then
                        For Each neaRow In neaCounter.Tables(0).Rows
                            If checkNull(neaRow.Item("deliveredTo")) Or checkNull(neaRow.Item("deliveredAt")) Then
                                okDone = True
                                Exit For
                            End If
                        Next
                    Else
                        okDone = True
                    End If
                End If
                If okDone Then
                    pos = InStr(sqlString, incident_Number)
                    If pos > 0 Then
                        ' Only the first occurrence of incident_Number is replaced. The prefix
                        ' before it, the quoted mission number and everything after the match are
                        ' rejoined. For example, "...WHERE incident='A'" with incident_Number "A"
                        ' and mission "B" becomes "...WHERE incident='B'".
                        SQLexecute(Mid(sqlString, 1, pos - 1) & fixTic(eventRow.Item("incident")) & Mid(sqlString, pos + Len(incident_Number), Len(sqlString) - pos - Len(incident_Number) + 1))
                        If incident_Number = eventRow.Item("incident") Then notDone = True
                    End If
                End If
            Next
        End If
        ' The unmodified statement runs unless the loop already ran it for the current incident.
        ' So the current incident gets the statement even when it is closed or absent from Events.
        If Not notDone Then
            SQLexecute(sqlString)
        End If
    End Sub
    ''' <summary>
    ''' Runs the statement with the first incident_Number swapped for assocMission, then the
    ''' original too unless both numbers match, so the row lands under both missions without a
    ''' duplicate. incident_Number must occur in SQLstring, because with pos 0 the Mid call gets
    ''' length -1 and throws.
    ''' </summary>
    Public Sub missionInsert(SQLstring As String, assocMission As String)
        Dim pos As Integer

        pos = InStr(SQLstring, incident_Number)
        SQLexecute(Mid(SQLstring, 1, pos - 1) & assocMission & Mid(SQLstring, pos + Len(incident_Number), Len(SQLstring) - pos - Len(incident_Number) + 1))
        If incident_Number <> assocMission Then SQLexecute(SQLstring)
    End Sub
    Public Sub CheckoutMember(longName As String, checkoutTime As Date)
        ' delete team assignments (or leader assignment) when checking out a member
        Dim ICS211rst As DataSet, teamsrs As DataSet
        Dim ICS211row As DataRow, teamsrow As DataRow
        Dim r211 As Integer

        ICS211rst = SQLquery("SELECT capid FROM ICS211 WHERE name = '" & fixTic(longName) & "'")
        ' Nothing is deleted unless ICS211 has the name with a numeric capid.
        If Not dataEOF(ICS211rst) Then
            ICS211row = ICS211rst.Tables(0).Rows(0)
            If IsNumeric(ICS211row.Item("capid")) Then
                r211 = ICS211row.Item("capid")
                teamsrs = SQLquery("SELECT leaderName FROM Teams WHERE leader<>0 AND memberName='" & fixTic(longName) & "'")
                If Not dataEOF(teamsrs) Then
                    ' we are checking out a team leader. 
                    teamsrow = teamsrs.Tables(0).Rows(0)
                    ' Deleting by leaderName removes the whole team led by this member for the
                    ' current incident and operational date, members included.
                    SQLexecute("delete FROM Teams WHERE leaderName = '" & fixTic(teamsrow.Item("leaderName")) & "' AND incident='" & fixTic(incident_Numbers(0)) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "'")
                End If
                ' delete any other team assignments
                SQLexecute("delete FROM Teams WHERE membername = '" & fixTic(longName) & "' AND incident='" & fixTic(incident_Numbers(0)) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "'")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Finds the exact "&lt;wing&gt;name&lt;/wing&gt;" case-insensitively, then returns the text
    ''' between the first "&lt;id&gt;" after it and the first "&lt;/id&gt;" in the remaining text,
    ''' keeping the original case. For example, "&lt;wing&gt;ctm&lt;/wing&gt;&lt;x&gt;5&lt;/x&gt;"
    ''' with wing "CTM" and id "x" returns "5".
    ''' </summary>
    Public Function XMLgetValue(XMLstring As String, wing As String, id As String) As String
        ' extract a single keyed value in the form <wing>ctm<id>xx</id></wing>
        Dim pos1 As Integer, pos2 As Integer
        Dim hold As String

        XMLgetValue = ""
        ' find the wing record
        pos1 = InStr(LCase(XMLstring), "<wing>" & LCase(Trim(wing)) & "</wing>")
        If pos1 > 0 Then
            ' hold starts one character past the match, so the id search covers the wing record
            ' and everything after it.
            hold = Mid(XMLstring, pos1 + 1, Len(XMLstring) - pos1)
            pos1 = InStr(LCase(hold), "<" & LCase(Trim(id)) & ">")
            If pos1 > 0 Then
                ' Skips "<", the id and ">" (2 plus the id length) to point at the first value
                ' character. The guard below returns "" when the first closing tag is not after
                ' it.
                pos1 = pos1 + 2 + Len(Trim(id))
                pos2 = InStr(LCase(hold), "</" & LCase(Trim(id)) & ">")
                If pos2 > 0 AndAlso pos2 > pos1 Then XMLgetValue = Mid(hold, pos1, pos2 - pos1)
            End If
        End If
    End Function

End Module
