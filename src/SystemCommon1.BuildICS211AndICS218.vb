Imports System.Drawing.Printing
Imports System.IO
Imports System.Math
Imports System.Net.Mail
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports GE_Interaction
Imports MySql.Data.MySqlClient
Imports WMIRS_Interaction
Imports Font = iTextSharp.text.Font
Imports Rectangle = System.Drawing.Rectangle

Partial Module SystemCommon1


    '-- WING REGIONS
    Function GetWingRegions() As String
        Dim qString As String = ""

        Dim dsRegion As DataSet
        Dim rw As DataRow

        dsRegion = SQLquery("SELECT wing from natMember WHERE wing IS NOT NULL GROUP BY wing ORDER BY wing")
        If dataEOF(dsRegion) Then Return ""
        For Each rw In dsRegion.Tables(0).Rows
            If qString = "" Then qString = "((member.wing='" & rw.Item("wing") & "')" Else qString = qString & " OR (member.wing='" & rw.Item("wing") & "')"
        Next
        If Not (qString = "") Then qString = qString & ")"

        Return qString
    End Function

    'CHANGES for BUILD4090
    '   At the March training (Herndon) Assembly, initial Version was developed.  This Version 4090 was "tabled"
    '   At the May 2010 training (Herndon), as an outgrowth of the "Incipient Command Team" training, the following changes were implemented:
    '       1.  86A     bold added to text describing ICS 218, a very fundamental ICS document
    '       2.  86B     The use of Sorties instead of ICS 215 was discovered to be unacceptable because:
    '               a.  Sorties are not organized with time ever.  Sortie number is linear and assigned by 00060 wing as things "arise"
    '               b.  It developed that the sortie by it's very nature is within the mission.  It was NOT the category of activity requested by attendees
    '               c.  THEREFORE, the Sortie should NOT be used for resource tracking
    '       3.  86C     Therefore, new file in database (ICS216) was created
    '       4.  106     Incident number management was modified to use alpha (Base 26) incident numbers.  This is to prevent the real-world
    '                       catastrophally costly problem of "plus 1000", a year 2000 event, from resulting
    '       5.  107     The Core of the "Solution" to create the ICS216.  Imbedded in this concept was the development of the "Incident DAF"
    '                       meaning, "Daily Action Form".  Within the bounds of building this structure, the following sub-issues were addressed
    '           Clear Incident
    '           Select Incident is used with Daily Action Form Access
    '           Finish Incident
    '           Finish Incident -- Daily Operations Data, Now added List of Incidents and DAF Access (to allow data entry after Incident officially complete)
    '           DAF -- Daily Action Form   which integrates Sorties and 218 completion.  As seen later in the code, this was achieved
    '       6.  120     Whereas, in real life, the ICS218 event must be described in terms of the OSC Office for a jurisdiction, the use of the Taskings
    '                   module tables contained more information that was maintained up-to-date than does the BESTSAR database Incident table.  Therefore
    '                   the Taskings table is used as a list of incidents rather than the Incident table.
    '           It was also a philosophy decision that the ICS216 would be used as the drive for placing an asset in service.  WITH EACH NEW PERIOD.
    '               This includes A/C NOT used.
    '               Rather than extracting data from an old ICS218 or RPTS, we trust the FEMA data management techniques that were taught to CAP
    '               so for EVERY incident period, EVERY aircraft is listed
    Function BuildICS211(capid As String, nameLast As String, nameFirst As String, nameMiddle As String, nameSuffix As String, sortieMissionNumber As String, sdate As String, Optional ByVal Location As String = "", _
                               Optional ByVal agency As String = "", Optional ByVal travel As String = "OTHER", _
                               Optional ByVal assignment As String = "POOL-BASE RESOURCES", Optional ByVal quals As String = "", _
                               Optional ByVal checkInTime As Date = #12:00:00 AM#, Optional ByVal Departure As String = "HOME", _
                               Optional ByVal HomeBase As String = "", Optional ByVal checkOutTime As Date = #12:00:00 AM#) As Object
        Dim dsMember, dsICS211 As DataSet
        Dim rw As DataRow
        Dim valuelist, fieldlist As String

        '   Obtain and, if necc, add to member table
        dsMember = SQLquery("SELECT * from natMember WHERE capid='" & fixTic(capid) & "'")
        If Not dataEOF(dsMember) Then
            rw = dsMember.Tables(0).Rows(0)
            If Not rw.Item("nameSuffix").ToString = "" Then nameSuffix = rw.Item("namesuffix").ToString
        Else
            '-- CHANGES for BUILD4110
            '   For use when building a RAW FORM (or Historical collection) force in the nat member if they are not there right away
            fieldlist = "CAPID"
            valuelist = "'" & fixTic(capid) & "'"
            fieldlist += ",nameLast"
            valuelist += ", '" & fixTic(nameLast) & "'"
            fieldlist += ",nameFirst"
            valuelist += ", '" & fixTic(nameFirst) & "'"
            If nameMiddle <> "" Then
                fieldlist += ",nameMiddle"
                valuelist += ", '" & fixTic(nameMiddle) & "'"
            End If
            If nameSuffix <> "" Then
                fieldlist += ",nameSuffix"
                valuelist += ", '" & fixTic(nameSuffix) & "'"
            End If
            '   Wing number is part of primary key and is required
            fieldlist += ",wing"
            valuelist += ", '" & WingID & "'"
            '   Unit is part of primary key and is required.
            '   Unknown is unit 000
            fieldlist += ",unit"
            valuelist += ", '000'"
            fieldlist += ",type"
            valuelist += ", 'SENIOR'"
            fieldlist += ",region"
            valuelist += ", 'CAP'"
            SQLexecute("INSERT INTO member (" & fieldlist & ") VALUES (" & valuelist & ")")
            '   Pull up and create lookup tables
            Try
                Dim fullname As String
                fullname = nameLast & ", " & nameFirst
                If nameMiddle <> "" Then fullname = fullname & " " & Mid(nameMiddle, 1, 1)
                If nameSuffix <> "" Then fullname = fullname & " " & nameSuffix
                mbrCAPIDs.Add(fullname, capid)
            Catch ex As Exception
            End Try

        End If

        '   Build/update ICS211 contents, the dataset it returns is ALWAYS both 1) AN ICS211 and 2) associated with the given asset
        dsICS211 = SQLquery("SELECT id, name FROM ICS211 WHERE capid='" & fixTic(capid) & "' AND incident='" & fixTic(sortieMissionNumber) & "' AND incidentDate='" & _
                                        MYSQLdate(sdate) & "'")
        If dataEOF(dsICS211) AndAlso capid <> "999999" Then   ' make new 211 entry

            valuelist = "incident"
            fieldlist = "'" & fixTic(sortieMissionNumber) & "'"
            valuelist += ", incidentDate"
            fieldlist += ", '" & MYSQLdate(sdate) & "'"
            valuelist += ", wing"
            fieldlist += ", '" & Trim(WingID) & "'"
            valuelist += ", homeBase"
            If Not HomeBase = "" Then
                fieldlist += ", '" & fixTic(HomeBase) & "'"
            Else
                fieldlist += ", 'UNKNOWN'"
            End If
            valuelist += ", checkin"
            If checkInTime <> #12:00:00 AM# Then
                fieldlist += ", '" & Format(checkInTime, "HH:mm MM/dd/yyyy") & "'"
            Else
                fieldlist += ", '" & sdate & "'"
            End If
            valuelist += ", checkout"
            If checkInTime <> #12:00:00 AM# Then
                If IsDate(checkOutTime) Then
                    If checkOutTime <> CDate("12:00:00 AM") Then
                        fieldlist += ", '" & Format(checkOutTime, "HH:mm MM/dd/yyyy") & "'"
                    Else
                        fieldlist += ", NULL"
                    End If
                Else
                    fieldlist += ", NULL"
                End If
            Else
                fieldlist += ", '" & sdate & " 23:59'"
            End If

            valuelist += ", agncy"
            If agency = "" Then
                fieldlist += ", 'CAP'"
            Else
                fieldlist += ", '" & fixTic(agency) & "'"
            End If
            valuelist += ", capid"
            fieldlist += ", '" & fixTic(capid) & "'"
            valuelist += ", name"
            fieldlist += ", '" & Trim(fixTic(nameLast) & ", " & fixTic(nameFirst) & " " & fixTic(nameMiddle)) & "'"
            '   Persnl is a code field, 1=CAP, 2=State, 3=FEMA, 4=Military, 5=7th special QUERY
            '       If field was used, this would be always = 1 and should be passed
            valuelist += ", persnl"
            fieldlist += ", 1"
            valuelist += ", methodOfTravel"
            fieldlist += ", '" & fixTic(travel) & "'"
            valuelist += ", assignment"
            fieldlist += ", '" & fixTic(assignment) & "'"
            valuelist += ", departurePoint"
            fieldlist += ", '" & fixTic(Departure) & " '"
            valuelist += ", qualification"
            fieldlist += ", '" & fixTic(quals) & " '"
            valuelist += ", stagingArea"
            If Location = "" Then
                fieldlist += ", 'ICP'"
            Else
                fieldlist += ", '" & fixTic(Location) & "'"
            End If
            SQLexecute("INSERT INTO ICS211 (" & valuelist & ") VALUES (" & fieldlist & ")")
            Try
                Dim fullname As String
                fullname = nameLast & ", " & nameFirst
                If nameMiddle <> "" Then fullname = fullname & " " & Mid(nameMiddle, 1, 1)
                If nameSuffix <> "" Then fullname = fullname & " " & nameSuffix
                mbrCAPIDs.Add(fullname, capid)
            Catch ex As Exception
            End Try
        End If

    End Function


    '-- CHECK INS
    ' Takes a time from the date-time stamp and converts the base 60 to a
    '   value seperated by a decimal point.  Essentially this is an easy way
    '   to suck out the time value and later treat it as a decimal portion of 24 hrs
    '   rather than trying to maniacally deal with ins and outs of the SqlDate oriented 
    '   world and the Access based world
    Function HRS2Decimal(clockTime As Date) As String
        Dim hr As Integer
        Dim mn As Double

        hr = Int(Format(clockTime, "HH"))
        mn = Format(clockTime, "mm")

        Return FormatNumber(hr + mn / 60, 2, True)
    End Function

    '-- DECIMAL2HRS
    ' Takes a time stamp in decimal value of 24 hrs and multiplies back into
    '   Base 60 for hours and minutes
    Function Decimal2HRS(decimalTime As Double) As String
        Dim hr As Integer
        Dim mn As Double
        Dim minutes As String
        mn = Round(decimalTime * 60)
        hr = Int(mn / 60)
        mn = mn - hr * 60
        Decimal2HRS = hr
        ' PATCH FIX 4110  (Need to fill with 0's)
        If Len(Decimal2HRS) < 2 Then Decimal2HRS = "0" & Decimal2HRS
        Decimal2HRS = Decimal2HRS & ":"
        minutes = Int(mn)
        ' PATCH FIX 4110  (Need to fill with 0's)
        If Len(minutes) < 2 Then minutes = "0" & minutes
        Decimal2HRS = Decimal2HRS & minutes
    End Function

    Sub BuildICS218(incident As String, incidentDate As Date, asset As String, assetIdentifier As String, capid As String, aircraft As Boolean)
        Dim dsICS218, dsEvents As DataSet
        Dim rwAircraft As DataRow
        Dim valuelist, fieldlist As String
        Dim incidentList(1) As String
        Dim x As Integer
        incidentList(0) = stripIncident(incident)
        '----------------
        '--- FIXED A LARGE MISCONCEPT FOR 4110
        'Here we ARE using Taskings because, in reality a tasking is actually an ICS 214
        '   Each tasking (actually by hard copy of days work at an OSC) is a mission activity because
        '   it is strictly limited to one effect.
        '   Therefore we DO use the taskings table to get the list of incidents that are outstanding, rather than ICS 218
        '   Why? The 218 is built to display resources that are available to an incident.
        '   The Taskings table is used instead because, in the lastest version of DBASE3, this information was actually 
        '   more accurately listed because it was accessed weekly 
        dsEvents = SQLquery("SELECT incident FROM Events WHERE eventName='" & fixTic(stripIncident(incident)) & "'")
        If Not dataEOF(dsEvents) Then
            For Each rwEvent As DataRow In dsEvents.Tables(0).Rows
                '  This is to avoid doing a SELECT DISTINCT which might be more time inefficient
                '       than form code to reduce duplication... Standard Programming Question
                Dim dupFound As Boolean
                dupFound = False
                '   If this incident number is in the Taskings Table, but has already been added to the 218 incident list
                '       then dont add it again
                If Not dataEOF(SQLquery("SELECT fid FROM Taskings WHERE taskStatus<>'completed' AND incident='" & fixTic(rwEvent.Item("incident")) & "'")) Then
                    '   DUPLICATE CHECKER -- In this section ONLY.
                    '-----------------
                    For x = 0 To incidentList.GetUpperBound(0) - 1
                        If incidentList(x) = rwEvent.Item("incident") Then
                            dupFound = True
                            Exit For
                        End If
                    Next
                    '-----------------
                    If Not dupFound Then
                        ReDim Preserve incidentList(incidentList.GetUpperBound(0) + 1)
                        incidentList(incidentList.GetUpperBound(0) - 1) = rwEvent.Item("incident")
                    End If
                End If
            Next
        End If
        For x = 0 To incidentList.GetUpperBound(0) - 1
            '-------
            '   The incident list must be maintained for proper periodization, even though an active ICS214
            '       has no reason or requirement to be a part of programming
            dsICS218 = SQLquery("SELECT fid FROM ICS218 WHERE incident='" & fixTic(incidentList(x)) & "' AND incidentDate='" & MYSQLdate(incidentDate) & "' AND number='" & fixTic(asset) & "'")
            If dataEOF(dsICS218) Then
                dsICS218 = SQLquery("SELECT * FROM ICS218 WHERE incident='" & fixTic(incidentList(x)) & "' AND number='" & fixTic(asset) & "' ORDER BY incidentDate DESC")
                If Not dataEOF(dsICS218) Then
                    rwAircraft = dsICS218.Tables(0).Rows(0)
                    valuelist = "aircraft"
                    fieldlist = rwAircraft.Item("aircraft")
                    ' the following code extracts the values needed to duplicate the last record
                    '   Note the use of checkNull to determine existence and thereby ADD valuelist id list
                    '   but the value list always uses the existing 218's contents
                    ' NOTE: If asset is UNAVAILABLE, should we wait to add it to 218 until available?
                    '   Answer:  NO. The 211 members list contains the NORMAL pool values BEFORE CHECKIN
                    '   must assume that the asset is available when event starts or at least
                    '   wait for the available indicator to be marked "No"
                    If Not checkNull(rwAircraft.Item("corporate")) Then
                        valuelist += ", corporate"
                        fieldlist = fieldlist & ", " & rwAircraft.Item("corporate")
                    End If
                    If Not checkNull(rwAircraft.Item("available")) Then
                        valuelist += ", available"
                        fieldlist = fieldlist & ", " & rwAircraft.Item("available")
                    End If
                    If Not checkNull(rwAircraft.Item("radioCall")) Then
                        valuelist += ", radioCall"
                        fieldlist = fieldlist & ", '" & getTextNumber(rwAircraft.Item("radioCall")) & "'"
                    End If
                    valuelist += ", number"
                    fieldlist = fieldlist & ", '" & fixTic(rwAircraft.Item("number")) & "'"
                    valuelist += ", checkin"
                    fieldlist = fieldlist & ", '" & MYSQLdate(incidentDate) & "'"
                    If Not checkNull(rwAircraft.Item("owner")) Then
                        valuelist += ", owner"
                        fieldlist = fieldlist & ", " & rwAircraft.Item("owner")
                    End If
                    If Not checkNull(rwAircraft.Item("seats")) Then
                        valuelist += ", seats"
                        fieldlist = fieldlist & ", " & rwAircraft.Item("seats")
                    End If

                    If Not checkNull(rwAircraft.Item("capComm")) Then
                        valuelist += ", capComm"
                        fieldlist = fieldlist & ", " & rwAircraft.Item("capComm")
                    End If
                    If Not checkNull(rwAircraft.Item("homeBase")) Then
                        valuelist += ", homeBase"
                        fieldlist = fieldlist & ", '" & fixTic(rwAircraft.Item("homeBase")) & "'"
                    End If
                    If Not checkNull(rwAircraft.Item("model")) Then
                        valuelist += ", model"
                        fieldlist = fieldlist & ", '" & fixTic(rwAircraft.Item("model")) & "'"
                    End If
                    If Not checkNull(rwAircraft.Item("wing")) Then
                        valuelist += ", wing"
                        fieldlist = fieldlist & ", '" & rwAircraft.Item("wing") & "'"
                    End If
                    If Not checkNull(rwAircraft.Item("WMIRSwing")) Then
                        valuelist += ", WMIRSwing"
                        fieldlist = fieldlist & ", '" & rwAircraft.Item("WMIRSwing") & "'"
                    End If

                    ' the following code alters the in-table contents for the new record
                    valuelist += ", incident"
                    fieldlist = fieldlist & ", '" & fixTic(incidentList(x)) & "'"
                    valuelist += ", incidentDate"
                    fieldlist = fieldlist & ", '" & MYSQLdate(incidentDate) & "'"

                    If Not checkNull(rwAircraft.Item("Fuel")) Then
                        valuelist += ", Fuel"
                        fieldlist = fieldlist & ", " & rwAircraft.Item("Fuel")
                    End If
                    If Not checkNull(rwAircraft.Item("Hrs")) Then
                        valuelist += ", Hrs"
                        fieldlist = fieldlist & ", " & rwAircraft.Item("Hrs")
                    End If
                    SQLexecute("INSERT INTO ICS218 (" & valuelist & ") VALUES (" & fieldlist & ")")
                Else   ' a fresh new record
                    valuelist = "aircraft"
                    fieldlist = aircraft
                    ' the following two add-ins assume NEVER aircraft that are Commercial and NEVER aircraft that are unavailable
                    valuelist += ", corporate"
                    fieldlist += ", TRUE"
                    valuelist += ", available"
                    fieldlist += ", TRUE"
                    valuelist += ", number"
                    fieldlist = fieldlist & ", '" & fixTic(asset) & "'"
                    valuelist += ", checkin"
                    fieldlist = fieldlist & ", '" & MYSQLdate(incidentDate) & "'"
                    valuelist += ", homeBase"
                    fieldlist += ", 'TBD'"
                    valuelist += ", model"
                    fieldlist = fieldlist & ", '" & fixTic(assetIdentifier) & "'"
                    '-- CHANGE 5010 -- New fields added because the incident langauge was modified by conjoining 3 incidents
                    '   into an impossibly long language per incident.  THEREFORE the fields are string limited and the incident
                    '   itself security controlled
                    '   WING responsibility is borne by the incident name.  WMIRS Wing is WHO FUNDS
                    valuelist += ", wing"
                    fieldlist = fieldlist & ", '" & Trim(WingID) & "'"
                    valuelist += ", WMIRSwing"
                    fieldlist = fieldlist & ", '" & Trim(WingID) & "'"
                    valuelist += ", incident"
                    fieldlist = fieldlist & ", '" & fixTic(incidentList(x)) & "'"
                    valuelist += ", incidentDate"
                    fieldlist = fieldlist & ", '" & MYSQLdate(incidentDate) & "'"
                    '   Build the record from known values
                    SQLexecute("INSERT INTO ICS218 (" & valuelist & ") VALUES (" & fieldlist & ")")
                End If
            End If
        Next
    End Sub
    Function getHTMLvalue(fieldName As String, formText As String) As String
        Dim pointer, startpoint As Integer
        getHTMLvalue = ""
        pointer = InStr(formText, "name=" & fieldName)
        If pointer = 0 Then Exit Function
        startpoint = pointer
        Do While Mid(formText, pointer, 1) <> "<"
            pointer = pointer - 1
        Loop
        pointer = InStr(pointer, formText, "value=")
        If pointer < startpoint Then
            If Asc(Mid(formText, pointer + 6, 1)) = 34 Then
                startpoint = InStr(pointer, formText, Chr(34) & " ")
                getHTMLvalue = Mid(formText, pointer + 7, startpoint - pointer - 7)
            Else
                startpoint = InStr(pointer, formText, " ")
                getHTMLvalue = Mid(formText, pointer + 6, startpoint - pointer - 6)
            End If
        End If
    End Function
    Function getHTMLselector(fieldName As String, formText As String) As String
        Dim pointer, startpoint, endpoint As Integer
        getHTMLselector = ""
        pointer = InStr(formText, "name=" & fieldName)
        If pointer = 0 Then Exit Function
        endpoint = InStr(pointer, LCase(formText), "</select>")
        startpoint = InStr(pointer, formText, "selected value=")
        '-- CHANGES for BUILD4090
        '   For the presence of "(null) selected defined values, specifically code null
        '       a corresponding bug was corrected.  The BUG was correct but had never been encountered
        If startpoint < endpoint And startpoint > pointer Then
            endpoint = startpoint + 15  '-- "selected value=" is 15 characters
            If Asc(Mid(formText, endpoint, 1)) = 34 Then
                startpoint = InStr(endpoint, formText, Chr(34) & ">")
                getHTMLselector = Mid(formText, endpoint + 1, startpoint - endpoint - 1)
            Else
                startpoint = InStr(endpoint, formText, ">")
                getHTMLselector = Mid(formText, endpoint, startpoint - endpoint)
            End If
        End If
    End Function
    'CHANGES for BUILD4090
    '   At the March training (Herndon) Assembly, initial Version was developed.  This Version 4090 was "tabled"
    '   At the May 2010 training (Herndon), as an outgrowth of the "Incipient Command Team" training, the following changes were implemented:
    '           .....
    '       2.  86B     The use of Sorties instead of ICS 215 was discovered to be unacceptable because:
    '               a.  Sorties are not organized with time ever.  Sortie number is linear and assigned by 00060 wing as things "arise"
    '               b.  It developed that the sortie by it's very nature is within the mission.  It was NOT the category of activity requested by attendees
    '               c.  THEREFORE, the Sortie should NOT be used for resource tracking
    Function GetWMIRSsortie(formtext As String) As String
        Dim endpoint, startpoint, finger As Integer
        endpoint = InStr(formtext, "WMIRS Sortie '")
        endpoint = InStr(endpoint, formtext, "</FONT>")
        finger = endpoint
        For startpoint = finger To finger - 10 Step -1
            If Mid(formtext, startpoint, 1) = ">" Then Exit For
        Next
        Return Mid(formtext, startpoint + 1, endpoint - startpoint - 1)
    End Function
    Function getHTMLcheckbox(fieldName As String, formText As String) As String
        Dim x As Integer = 1
        Dim startPoint, endPoint As Integer
        Dim value As String
        getHTMLcheckbox = ""
        value = ""
        x = InStr(formText, "name=" & fieldName)
        Do While x > 0
            endPoint = x
            Do While Mid(formText, x, 1) <> "<"
                x = x - 1
            Loop
            x = InStr(x, formText, "value=")
            If Asc(Mid(formText, x + 6, 1)) = 34 Then
                startPoint = InStr(x, formText, Chr(34) & " ")
                value = Mid(formText, x + 7, startPoint - x - 7)
            Else
                startPoint = InStr(x, formText, " ")
                value = Mid(formText, x + 6, startPoint - x - 6)
            End If
            If InStr(Mid(formText, Min(startPoint, endPoint), Abs(endPoint - startPoint)), " CHECKED ") > 0 Then
                getHTMLcheckbox = getHTMLcheckbox & value & " "
            End If
            x = InStr(endPoint + 5, formText, "name=" & fieldName)
        Loop
    End Function

End Module
