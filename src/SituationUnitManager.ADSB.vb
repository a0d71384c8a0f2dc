Imports MySql.Data.MySqlClient
Imports WMIRS_Interaction
Imports GE_Interaction
Imports NewToolbox.Base36
Imports FlightRadar

Partial Public Class SituationUnitManager
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Builds a comma list of tails and asks Get_Aircraft for aircraft inside a fixed box. In DEMO
    ''' mode it may pair one feed aircraft with an unassigned asset and create a sortie for it.
    ''' ICS218 and Assets are refreshed from the feed, and one Master row per plotted tail is
    ''' written into SituationObjects. Then CAPF110 records newer than lastComRead place sorties
    ''' that have no ADS-B position. Stale and unplotted Active rows are deleted on the way.
    ''' </summary>
    Public Sub getADSb()
        ' Holds each tail seen in the feed this call. It later stops comm-based inserts for those
        ' tails and keeps their Active rows from the final sweep.
        Dim plottedTails As New Hashtable
        Dim singleSortie As FlightStruc
        ' The box passed to Get_Aircraft runs from latitude 17 to 50 and longitude -162 to -69, in
        ' the argument order upper lat, lower lat, upper long, lower long.
        Dim UpperLat As Single = 50
        Dim LowerLat As Single = 17
        Dim UpperLong As Single = -162
        Dim LowerLong As Single = -69
        Dim cmdText As String = ""
        ' ADSB_list is a shared field, so it is reset on each call and rebuilt rather than
        ' appended to.
        ADSB_list = ""

        ' For the "CAP" organization the list starts with the entry "CAP*", and the incident's
        ' tails follow it.
        If myOrganization = "CAP" Then
            ADSB_list = "CAP*"
        End If


        ' GROUP BY gives each tail once. With tails N1 and N2 the list becomes "CAP*,N1,N2" for
        ' "CAP" and "N1,N2" otherwise.
        cmdText = "SELECT tailNo FROM SortieList WHERE " & fixIncidentNumbers("Incident") & " GROUP BY tailNo"
        Dim tailData As DataSet = SQLquery(cmdText)

        If dataEOF(tailData) = False Then
            For Each ro As DataRow In tailData.Tables(0).Rows
                ' A comma is added only when the list already holds an entry, so the result never
                ' starts with a comma.
                If ADSB_list <> "" Then
                    ADSB_list = ADSB_list & "," & ro("tailNo")
                Else
                    ADSB_list = ADSB_list & ro("tailNo")
                End If
            Next
        End If

        Dim list As List(Of String)
        Dim allAircraft As String = ""
        allAircraft = ADSB_list
        Dim fr24 As New FlightRadar.Web_Interface
        ' Each entry of list is one comma-separated line. The code below reads position 1 as
        ' latitude, 2 as longitude, 9 as tail and 16 as call sign.
        list = fr24.Get_Aircraft(UpperLat, LowerLat, UpperLong, LowerLong, allAircraft)


        Dim singleLine() As String
        createSortieList()

        fillGrid()

        ' Each aircraft asset in ICS218 for Incident_Date and the incident is read once, because
        ' of GROUP BY.
        cmdText = "SELECT asset FROM ICS218 WHERE aircraft<>0 AND incidentDate='" & MYSQLdate(Incident_Date) & "' AND " & fixIncidentNumbers("Incident") & " GROUP BY asset"
        Dim ics218 As DataSet = SQLquery(cmdText)

        If dataEOF(ics218) = False Then


            For Each icsRow As DataRow In ics218.Tables(0).Rows

                With icsRow
                    Try
                        ' acExists persists across calls. Add throws for an asset already present,
                        ' and the empty Catch ignores that, so the set keeps one entry per asset.
                        acExists.Add(.Item("asset"), 1)
                    Catch ex As Exception

                    End Try

                    ' The demo pairing runs only when incident_Number is "DEMO" and
                    ' situationMaster is True. It acts only on an asset with no SortieList row yet
                    ' for the first incident number and WingID.
                    If incident_Number = "DEMO" And situationMaster = True Then
                        Dim demoTail As String = .Item("asset")
                        cmdText = "SELECT id FROM SortieList WHERE incident='" & incident_Numbers(0) & "' AND wing='" & WingID & "' AND tailNo='" & .Item("asset") & "'"
                        Dim assignCheck As DataSet = SQLquery(cmdText)

                        ' assign tailnumber to an order
                        If dataEOF(assignCheck) = True Then


                            ' Only the first request with no assignedToSortie is used, so each
                            ' paired asset takes one open tasking.
                            cmdText = "SELECT id, shortName FROM taskRequests WHERE assignedToSortie IS NULL AND incident='" & incident_Numbers(0) & "'"
                            assignCheck = SQLquery(cmdText)
                            If dataEOF(assignCheck) = False Then
                                Dim myOrder As DataRow = assignCheck.Tables(0).Rows(0)

                                ' Searches for the first feed aircraft whose tail (position 9) has
                                ' no alias yet. Exit For at the end means at most one feed
                                ' aircraft is paired per asset on each call.
                                For getTail As Integer = 0 To list.Count - 1
                                    singleLine = list(getTail).Split(",")
                                    If demoAlias.ContainsKey(singleLine(9)) = False Then

                                        cmdText = "SELECT latitude, longitude, callsign FROM demoResources WHERE tailNo='" & .Item("asset") & "' AND wing='" & WingID & "'"
                                        ' The asset's stored demoResources position is the point
                                        ' the real aircraft's offset is measured from.
                                        Dim getUnit As DataRow = SQLquery(cmdText).Tables(0).Rows(0)
                                        Application.DoEvents()
                                        Dim tailLat As Double = getUnit("latitude")
                                        Dim tailLong As Double = getUnit("longitude")

                                        Dim newLat As Double = singleLine(1)
                                        Dim newLong As Double = singleLine(2)

                                        ' deltaLat is the feed latitude minus the stored one. With
                                        ' feed 40.5 and stored 38.0 it is 2.5. A later feed
                                        ' latitude of 40.7 is plotted as 40.7 - 2.5 = 38.2, so the
                                        ' asset moves as the real aircraft does, around its own
                                        ' position.
                                        Dim deltaLat As Double = singleLine(1) - tailLat
                                        ' The feed longitude is negated before the stored value is
                                        ' subtracted. A feed value of -80 and a stored value of 78
                                        ' give 2, and the alias step further down turns a later
                                        ' -80 into -80 + 2 = -78.
                                        Dim deltaLong As Double = -singleLine(2) - tailLong

                                        Try
                                            ' demoActive records the paired feed tail. The empty
                                            ' Catch ignores a tail already present.
                                            demoActive.Add(singleLine(9), 1)
                                        Catch ex As Exception

                                        End Try


                                        Dim aliasTail As aircraftAlias
                                        aliasTail.aliasTail = .Item("asset")
                                        aliasTail.callsign = getUnit("callSign")
                                        aliasTail.deltaLat = deltaLat
                                        aliasTail.deltaLong = deltaLong
                                        ' Keyed by the real feed tail. The ContainsKey test above
                                        ' keeps this Add from meeting a duplicate key.
                                        demoAlias.Add(singleLine(9), aliasTail)

                                        ' Any earlier link row for this feed tail, incident and
                                        ' wing is removed before the new link is inserted.
                                        cmdText = "DELETE FROM linkADSB WHERE incident='" & incident_Numbers(0) & "' AND wing='" & WingID & "' AND `key`='" & sqlText(singleLine(9)) & "'"
                                        SQLexecute(cmdText)

                                        cmdText = "INSERT INTO linkADSB (`key` ,aliasTail, callSign, deltaLat, deltaLong) VALUES ('" & sqlText(singleLine(0)) & "', '" & .Item("asset") & "', '" & getUnit("callSign") & "', '" & deltaLat & "', '" & deltaLong & "')"
                                        SQLexecute(cmdText)



                                        Dim addColumns As String = "incident"
                                        Dim addValues As String = "'" & incident_Numbers(0) & "'"

                                        addColumns = addColumns & ", wing"
                                        addValues = addValues & ", '" & WingID & "'"

                                        ' Static keeps one Random for the life of the form. A new
                                        ' generator created in quick succession could repeat the
                                        ' same numbers.
                                        Static generate As Random = New Random


                                        ' Next(20, 150) yields 20 to 149, padded to four digits,
                                        ' so 57 becomes "0057" and the sortie number "A0057".
                                        Dim rndNumber As String = CStr(generate.Next(20, 150))
                                        Do While Len(rndNumber) < 4
                                            rndNumber = "0" & rndNumber
                                        Loop


                                        addColumns = addColumns & ", sortieNumber"
                                        addValues = addValues & ", 'A" & rndNumber & "'"
                                        Dim sortieNumber As String = "A" & rndNumber

                                        addColumns = addColumns & ", sortieDate"
                                        ' The sortie date is midnight of Incident_Date.
                                        addValues = addValues & ", '" & Format(Incident_Date, "yyyy-MM-dd 00:00:00.0") & "'"

                                        addColumns = addColumns & ", sortieType"
                                        addValues = addValues & ", 'DR'"

                                        addColumns = addColumns & ", tailNo"
                                        addValues = addValues & ", '" & .Item("asset") & "'"

                                        addColumns = addColumns & ", pilot"
                                        addValues = addValues & ", 'TBD'"

                                        addColumns = addColumns & ", trackingNo"
                                        addValues = addValues & ", '" & myOrder("shortName") & "'"

                                        cmdText = "SELECT homeBase FROM ICS218 WHERE asset='" & .Item("asset") & "' AND incident='" & incident_Numbers(0) & "' AND homeBase IS NOT NULL"
                                        Dim homeBase As DataSet = SQLquery(cmdText)
                                        If dataEOF(homeBase) = False Then
                                            addColumns = addColumns & ", departureLocation"
                                            addValues = addValues & ", '" & homeBase.Tables(0).Rows(0).Item(0) & "'"
                                            addColumns = addColumns & ", destination"
                                            addValues = addValues & ", '" & homeBase.Tables(0).Rows(0).Item(0) & "'"

                                        End If


                                        addColumns = addColumns & ", estDeparture"
                                        ' Departure is now in UTC, and arrival is a random 75 to
                                        ' 179 minutes later.
                                        addValues = addValues & ", '" & Now.ToUniversalTime & "'"


                                        Dim flightTime As Integer = generate.Next(75, 180)

                                        addColumns = addColumns & ", estArrival"
                                        addValues = addValues & ", '" & DateAdd(DateInterval.Minute, flightTime, Now.ToUniversalTime) & "'"

                                        addColumns = addColumns & ", status"
                                        addValues = addValues & ", 'Approved/Released'"

                                        ' enroute holds the flight time as a clock value. 130
                                        ' minutes gives a TimeSpan of 2 h 10 min, the text "2:10"
                                        ' and a CDate of 02:10. The range stays under three hours.
                                        Dim ts As New TimeSpan(0, flightTime, 0)

                                        addColumns = addColumns & ", enroute"
                                        addValues = addValues & ", '" & CDate(ts.Hours & ":" & ts.Minutes) & "'"


                                        ' The sortie is inserted as Approved/Released, the status
                                        ' the contact step below looks for. assignedToSortie
                                        ' receives the padded digits without the A prefix.
                                        SQLexecute("INSERT INTO SortieList (" & addColumns & ") VALUES (" & addValues & ")")
                                        SQLexecute("UPDATE taskRequests SET assignedToSortie='" & rndNumber & "' WHERE id=" & myOrder("id"))
                                        Application.DoEvents()
                                        Exit For
                                    End If
                                Next
                            End If
                        End If


                    End If


                End With
            Next
        End If


        ' ReDim with list.Count makes list.Count + 1 slots. Only indexes 0 to list.Count - 1 are
        ' filled.
        ReDim currentADSB(list.Count)

        For getTail As Integer = 0 To list.Count - 1

            singleLine = list(getTail).Split(",")

            ' Fields are taken by position from the raw feed line, without FlightStruc.
            currentADSB(getTail).tailNo = singleLine(9)
            currentADSB(getTail).callSign = singleLine(16)
            currentADSB(getTail).latitude = singleLine(1)
            currentADSB(getTail).Longitude = singleLine(2)

        Next

        ' Selects non-Resource aircraft rows whose v02 is none of the listed idle states, so rows
        ' marked like 'Base' or 'Active' are checked for age.
        cmdText = "Select id, modified,agency FROM SituationObjects WHERE `group`<>'Resource' AND objType='Aircraft' AND (v02<>'queued' AND v02<>'available' AND v02<>'tasked' AND v02<>'at base' AND v02<>'staging' AND v02<>'not mission capable')"
        Dim check4nonMission As DataSet = SQLquery(cmdText)

        If dataEOF(check4nonMission) = False Then
            For Each ro In check4nonMission.Tables(0).Rows
                ' modified is read as a UTC file time and compared with the current UTC time in
                ' minutes.
                Dim lastMod As Int64 = ro("modified")
                Application.DoEvents()
                Dim modDate As DateTime = DateTime.FromFileTimeUtc(lastMod)
                Application.DoEvents()
                Dim timeDif As Integer = DateDiff(DateInterval.Minute, modDate, Now.ToUniversalTime)

                ' A row without an agency is dropped after 10 minutes, one with an agency after
                ' 45. A row last touched 20 minutes ago is deleted only if its agency is empty.
                If timeDif > 10 And ro("agency").ToString = "" Then
                    Application.DoEvents()
                    SQLexecute("DELETE FROM SituationObjects WHERE id=" & ro("id"))
                End If
                If timeDif > 45 And ro("agency").ToString <> "" Then
                    Application.DoEvents()
                    SQLexecute("DELETE FROM SituationObjects WHERE id=" & ro("id"))
                End If
            Next

        End If

        ' One pass per feed aircraft. FlightStruc parses the line, and plottedTails ignores a tail
        ' already added.
        For Each bar In list
            Dim tic As String = ""
            singleSortie = New FlightStruc(bar)

            Try
                plottedTails.Add(singleSortie.Tail, "1")
            Catch ex As Exception

            End Try

            ' ICS218 and Assets are updated before the demo alias is applied, so these tables
            ' always get the real feed tail and position.
            cmdText = "UPDATE ICS218 SET radioCall='" & sqlText(singleSortie.Call_Sign) & "', model='" & sqlText(singleSortie.Manufacturer) & "' WHERE number='" & sqlText(singleSortie.Tail) & "'"
            SQLexecute(cmdText)

            cmdText = "UPDATE Assets SET assetCallSign='" & sqlText(singleSortie.Call_Sign) & "',  model='" & sqlText(singleSortie.Manufacturer) & "', assetHomeBase='" & sqlText(fixNull(singleSortie.Departure)) & "', latitude=" & singleSortie.Lat & ", longitude=" & singleSortie.Lon & " WHERE assetid='" & sqlText(singleSortie.Tail) & "'"

            SQLexecute(cmdText)


            ' For a paired demo tail, any rows plotted under the real tail are removed. The tail,
            ' call sign and position are then replaced by the asset's alias, and the rest of the
            ' pass works on the alias.
            If demoAlias.ContainsKey(singleSortie.Tail) = True Then
                SQLexecute("DELETE FROM SituationObjects WHERE V00='" & sqlText(singleSortie.Tail) & "'")
                With demoAlias(singleSortie.Tail)
                    singleSortie.Tail = .aliasTail
                    singleSortie.Call_Sign = .callsign
                    singleSortie.Lat = singleSortie.Lat - .deltaLat
                    singleSortie.Lon = -(-singleSortie.Lon - .deltaLong)
                    Application.DoEvents()
                End With
            End If

            If singleSortie.Tail = "N566CP" Or singleSortie.Tail = "N947CP" Then
                Application.DoEvents()
            End If

            ' An empty tail is not plotted at all.
            If singleSortie.Tail <> "" Then
                ' Only tails known from ICS218 get a contact. The first Approved/Released sortie
                ' of the tail either has its existing sortieContacts row refreshed with type ADS-B
                ' and the current UTC time, or gets a new one. Query errors in this step are
                ' ignored.
                If acExists.ContainsKey(singleSortie.Tail) Then


                    cmdText = "SELECT sortieNumber FROM SortieList WHERE incident='" & incident_Numbers(0) & "' AND tailNo='" & sqlText(singleSortie.Tail) & "' AND status='Approved/Released'"
                    Dim sortieCheck As DataSet = SQLquery(cmdText)
                    If dataEOF(sortieCheck) = False Then
                        Try
                            cmdText = "SELECT id FROM sortieContacts WHERE incident='" & incident_Numbers(0) & "' AND sortie='" & sortieCheck.Tables(0).Rows(0)(0) & "'"
                            sortieCheck = SQLquery(cmdText)

                            If dataEOF(sortieCheck) = False Then
                                cmdText = "UPDATE sortieContacts SET eventType='ADS-B', eventTime='" & Now.ToUniversalTime & "' WHERE ID=" & sortieCheck.Tables(0).Rows(0)(0)
                                SQLexecute(cmdText)
                            Else

                                cmdText = "INSERT INTO sortieContacts (incident, incidentDate, sortie, air, eventTime, eventType, source, fid) VALUES ('" & incident_Numbers(0) & "', '" & MYSQLdate(Incident_Date) & "', '" & sortieCheck.Tables(0).Rows(0)(0) & "', 1, '" & Now.ToUniversalTime & "', 'ADS-B', 'Comm', '" & Now.ToFileTimeUtc.ToString & "')"
                                SQLexecute(cmdText)

                            End If


                        Catch ex As Exception

                        End Try

                    End If


                End If


                ' assignStatus stays "NA" when the tail has no SortieList rows in the incident.
                ' Otherwise it becomes "Active" and tic lists the sorties, read in estDeparture
                ' order.
                Dim assignStatus As String = "NA"
                cmdText = "SELECT * FROM SortieList WHERE tailNo='" & sqlText(singleSortie.Tail) & "' AND " & fixIncidentNumbers("Incident") & " ORDER BY estDeparture"
                Dim ds6 As DataSet = SQLquery(cmdText)

                If dataEOF(ds6) = False Then

                    If dataEOF(ds6) = True Then
                        assignStatus = "Available"
                        tic = "Sortie is not assigned to a sortie" & vbNewLine
                    Else

                        assignStatus = "Active"

                        ' A single Approved/Released or Pending Release row becomes tic by itself.
                        ' With several rows, a sortie is appended only when CAPF110 has no ATA for
                        ' it under this call sign. With two released sorties where the first has
                        ' landed, tic names only the second.
                        For Each foo As DataRow In ds6.Tables(0).Rows
                            If foo("status") = "Approved/Released" Then
                                If ds6.Tables(0).Rows.Count = 1 Then
                                    tic = "Sortie: " & foo("sortieNumber") & ";  Tasking: " & foo("trackingNo").ToString
                                    Exit For
                                Else
                                    cmdText = "SELECT recordNumber FROM CAPF110 WHERE mission='" & incident_Numbers(0) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' AND aircraft=1 AND `call`='" & sqlText(singleSortie.Call_Sign) & "' AND mType='ATA - Actual Time of Arrival' AND sortie='" & foo("sortieNumber") & "'"
                                    If dataEOF(SQLquery(cmdText)) = True Then
                                        cmdText = "SELECT recordNumber FROM CAPF110 WHERE mission='" & incident_Numbers(0) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' AND aircraft=1 AND `call`='" & sqlText(singleSortie.Call_Sign) & "' AND mType='ATD - Actual Time of Departure' AND sortie='" & foo("sortieNumber") & "'"
                                        SQLquery(cmdText)
                                        tic = tic & "Sortie: " & foo("sortieNumber") & ";  Tasking: " & foo("trackingNo").ToString & vbNewLine
                                    End If
                                End If
                            ElseIf foo("status") = "Pending Release" Then
                                If ds6.Tables(0).Rows.Count = 1 Then
                                    tic = "Sortie: " & foo("sortieNumber") & ";  Tasking: " & foo("trackingNo").ToString
                                    Exit For
                                Else
                                    cmdText = "SELECT recordNumber FROM CAPF110 WHERE " & fixIncidentNumbers("Mission") & " AND incidentDate='" & MYSQLdate(Incident_Date) & "' AND aircraft=1 AND `call`='" & sqlText(singleSortie.Call_Sign) & "' AND mType='ATA - Actual Time of Arrival' AND sortie='" & foo("sortieNumber") & "'"
                                    If dataEOF(SQLquery(cmdText)) = True Then
                                        cmdText = "SELECT recordNumber FROM CAPF110 WHERE " & fixIncidentNumbers("Mission") & " AND incidentDate='" & MYSQLdate(Incident_Date) & "' AND aircraft=1 AND `call`='" & sqlText(singleSortie.Call_Sign) & "' AND mType='ATD - Actual Time of Departure' AND sortie='" & foo("sortieNumber") & "'"
                                        SQLquery(cmdText)
                                        tic = tic & "Sortie: " & foo("sortieNumber") & ";  Tasking: " & foo("trackingNo").ToString & vbNewLine
                                    End If
                                End If
                            End If
                        Next
                    End If



                    If tic = "" Then

                    End If

                Else
                    assignStatus = "NA"
                    tic = ""
                End If


                ' The wing key is the first two digits of the call sign's number after a
                ' three-digit number is padded. "123" gives "0123" and then "01", and "4567" gives
                ' "45".
                Dim wingNumber As String = extractNumber(singleSortie.Call_Sign)

                Dim wingName As String = ""

                If Len(wingNumber) = 3 Then
                    wingNumber = "0" & wingNumber

                End If
                wingNumber = Mid(wingNumber, 1, 2)

                wingName = wingNum(wingNumber)

                ' tit is the header of the tasking text: wing name, call sign, departure, the time
                ' of this update, ground speed, altitude and track. tic is appended below it.
                Dim tit As String = wingName & "  " & singleSortie.Call_Sign & "        From: " & singleSortie.Departure & vbNewLine & vbNewLine & "Last ADS-B:   " & Format(Now, "MM/dd/yyyy HH:mm:ss") & vbNewLine & "GS: " & singleSortie.Ground_Speed & " kts " & singleSortie.Alt & "ft.  CRS: " & singleSortie.Track

                Dim linIncident As String = incident_Numbers(0)
                Dim linWing As String = WingID

                ' A Master row that already exists for the tail is updated; otherwise a new one is
                ' inserted.
                cmdText = "Select id FROM SituationObjects WHERE `group`='Master' AND v00='" & sqlText(singleSortie.Tail) & "'"
                Dim objCheck As DataSet = SQLquery(cmdText)

                If dataEOF(objCheck) = False Then

                    Dim linkInc As String = "NULL"
                    ' With sorties, the row becomes Active and linked to the incident through v11.
                    ' Rows of the incident for this tail whose tasking contains "B not" are
                    ' deleted first. Without sorties, v02 is Base and v11 is NULL.
                    If assignStatus <> "NA" Then
                        linkInc = "'" & incident_Numbers(0) & "'"

                        SQLexecute("DELETE FROM SituationObjects WHERE " & fixIncidentNumbers("Incident") & " AND v00='" & sqlText(singleSortie.Tail) & "' AND tasking like '%B not%'")

                        ' modified is written with ToFileTimeUtc, the scale the age check above
                        ' reads back.
                        cmdText = "UPDATE SituationObjects SET incident='" & incident_Numbers(0) & "', v02='Active', v11=" & linkInc & ", tasking='" & fixTic(tit & vbNewLine & tic) & "',  modified='" & Now.ToFileTimeUtc.ToString & "', V05=" & degree2degMin(singleSortie.Lat, False) & ",  V06=" & degree2degMin(singleSortie.Lat, True) & ",  V07=" & degree2degMin(-singleSortie.Lon, False) & ",  V08=" & degree2degMin(singleSortie.Lon, True) & ",  lat0=" & singleSortie.Ground_Speed & ", lat1=" & singleSortie.Alt & ", long0=" & singleSortie.Track & " WHERE `group`='Master' AND V00='" & sqlText(singleSortie.Tail) & "'"

                    Else
                        cmdText = "UPDATE SituationObjects SET incident='" & incident_Numbers(0) & "', v02='Base', v11=" & linkInc & ", tasking='" & fixTic(tit & vbNewLine & tic) & "',  modified='" & Now.ToFileTimeUtc.ToString & "', V05=" & degree2degMin(singleSortie.Lat, False) & ",  V06=" & degree2degMin(singleSortie.Lat, True) & ",  V07=" & degree2degMin(-singleSortie.Lon, False) & ",  V08=" & degree2degMin(singleSortie.Lon, True) & ",  lat0=" & singleSortie.Ground_Speed & ", lat1=" & singleSortie.Alt & ", long0=" & singleSortie.Track & " WHERE `group`='Master' AND V00='" & sqlText(singleSortie.Tail) & "'"

                    End If

                    SQLexecute(cmdText)
                Else

                    ' A new row always starts with V02 Base. V11 is added only when the tail has
                    ' sorties.
                    Dim cols As String = ""
                    Dim values As String = ""

                    cols = "incident"
                    values = "'" & linIncident & "'"

                    cols = cols & ", tasking"
                    values = values & ", '" & fixTic(tit & vbNewLine & tic) & "'"

                    cols = cols & ", objType"
                    values = values & ", 'Aircraft'"

                    cols = cols & ", V00"
                    values = values & ", '" & sqlText(singleSortie.Tail) & "'"

                    cols = cols & ", V01"
                    values = values & ", '" & sqlText(singleSortie.Manufacturer) & "'"

                    cols = cols & ", V02"
                    values = values & ", 'Base'"

                    cols = cols & ", V05"
                    values = values & ", " & degree2degMin(singleSortie.Lat, False)

                    cols = cols & ", V06"
                    values = values & ", " & degree2degMin(singleSortie.Lat, True)

                    cols = cols & ", V07"
                    values = values & ", " & degree2degMin(-singleSortie.Lon, False)

                    cols = cols & ", V08"
                    values = values & ", " & degree2degMin(-singleSortie.Lon, True)

                    cols = cols & ", V09"
                    values = values & ", '" & sqlText(singleSortie.Departure) & "'"

                    cols = cols & ", V10"
                    values = values & ", 'ref'"

                    If assignStatus <> "NA" Then
                        cols = cols & ", V11"
                        values = values & ", '" & incident_Numbers(0) & "'"
                    End If

                    cols = cols & ", lat0"
                    values = values & ", '" & singleSortie.Ground_Speed & "'"

                    cols = cols & ", lat1"
                    values = values & ", '" & singleSortie.Alt & "'"

                    cols = cols & ", long0"
                    values = values & ", '" & singleSortie.Track & "'"

                    cols = cols & ", fid"
                    values = values & ", '" & Now.ToFileTimeUtc.ToString & "'"

                    cols = cols & ", modified"
                    values = values & ", '" & Now.ToFileTime.ToString & "'"

                    cols = cols & ", `group`"
                    values = values & ", 'Master'"

                    cmdText = "INSERT INTO SituationObjects(" & cols & ") VALUES (" & values & ")"
                    SQLexecute(cmdText)

                End If
            End If
        Next


        ' Reads sorties with a departure, arrival or positive-latitude record since lastComRead.
        ' GROUP BY gives each sortie once.
        cmdText = "SELECT sortie FROM CAPF110 WHERE " & fixIncidentNumbers("Mission") & " AND zTime>='" & MYSQLdate(lastComRead) & "' AND (mType='ATD - Actual Time of Departure' OR mType='ATA - Actual Time of Arrival' OR latitude>0) GROUP BY sortie"
        Dim ds As DataSet = SQLquery(cmdText)
        If dataEOF(ds) = False Then
            ' lastComRead moves forward only when records were found. A call that finds none keeps
            ' the old mark and reads the same window again next time.
            lastComRead = Now.ToUniversalTime

            Dim comTail As String = ""
            cmdText = "SELECT * FROM SortieList WHERE " & fixIncidentNumbers("Incident") & " AND sortieNumber='" & ds.Tables(0).Rows(0)(0) & "'"
            Dim sortieList As DataSet = SQLquery(cmdText)
            If dataEOF(sortieList) = False Then
                ' The first sortie's row only opens the pass; each sortie's own row is read below.
                Dim sortieRecord As DataRow

                Dim whereThey As String = ""
                For Each bar As DataRow In ds.Tables(0).Rows
                    ' Each sortie's records go to its own aircraft.
                    Dim barSortie As DataTable = situationQuery("SELECT * FROM SortieList WHERE " & fixIncidentNumbers("Incident") & " AND sortieNumber=@p0", bar("sortie"))
                    If barSortie.Rows.Count = 0 Then Continue For
                    sortieRecord = barSortie.Rows(0) : comTail = sortieRecord("tailNo")

                    ' whereThey holds a pending INSERT for this sortie. It is run at the end only
                    ' if nothing cleared it.
                    whereThey = ""


                    ' With no departure record, the sortie is placed at its departure airport. A
                    ' four-character code starting with k in either case loses that letter, so
                    ' "KXYZ" is looked up as "XYZ".
                    cmdText = "SELECT * FROM CAPF110 WHERE mission='" & incident_Numbers(0) & "' AND sortie='" & bar("sortie") & "'" & " AND mType='ATD - Actual Time of Departure' "
                    Dim remCheck As DataSet = SQLquery(cmdText)
                    If dataEOF(remCheck) = True Then
                        Dim base36Code As String = sortieRecord("departureLocation").ToString
                        If Len(base36Code) = 4 And LCase(Mid(base36Code, 1, 1)) = "k" Then
                            base36Code = Mid(base36Code, 2, 3)
                        End If
                        cmdText = "SELECT latitude, longitude FROM PUBARPTS WHERE ident='" & base36Code & "'"
                        remCheck = SQLquery(cmdText)
                        If dataEOF(remCheck) = False Then

                            Dim updateDepartTime As DataRow = remCheck.Tables(0).Rows(0)

                            Dim sortieLat As Double = updateDepartTime("latitude")
                            Dim sortieLong As Double = updateDepartTime("longitude")
                            Application.DoEvents()

                            Dim tit As String = WingID & "  " & sortieRecord("tailNo") & "        From: " & sortieRecord("departureLocation") & vbNewLine & vbNewLine & "Last Comm Update:   " & Format(Now, "MM/dd/yyyy HH:mm:ss") & vbNewLine

                            Dim insCols As String = ""
                            Dim insValues As String = ""

                            insCols = "incident"
                            insValues = "'" & incident_Numbers(0) & "'"

                            insCols = insCols & ", wing"
                            insValues = insValues & ", '" & WingID & "'"

                            insCols = insCols & ", tasking"
                            insValues = insValues & ", '" & fixTic(tit & vbNewLine & sortieRecord("sortieNumber") & "  " & sortieRecord("trackingNo").ToString) & "'"

                            insCols = insCols & ", objType"

                            ' A sortie number starting with "A", such as the ones created in demo
                            ' mode, makes an Aircraft object. Any other start makes a Vehicle.
                            If Mid(sortieRecord("sortieNumber"), 1, 1) = "A" Then
                                insValues = insValues & ", 'Aircraft'"
                            Else
                                insValues = insValues & ", 'Vehicle'"
                            End If

                            insCols = insCols & ", V00"
                            insValues = insValues & ", '" & sortieRecord("tailNo") & "'"

                            insCols = insCols & ", V01"
                            insValues = insValues & ", ' '"

                            insCols = insCols & ", V02"
                            insValues = insValues & ", 'Active'"

                            insCols = insCols & ", V05"
                            insValues = insValues & ", " & degree2degMin(sortieLat, False)

                            insCols = insCols & ", V06"
                            insValues = insValues & ", " & degree2degMin(sortieLat, True)

                            insCols = insCols & ", V07"
                            insValues = insValues & ", " & degree2degMin(sortieLong, False)

                            insCols = insCols & ", V08"
                            insValues = insValues & ", " & degree2degMin(sortieLong, True)

                            insCols = insCols & ", V09"
                            insValues = insValues & ", '" & sortieRecord("departureLocation") & "'"

                            insCols = insCols & ", V10"
                            insValues = insValues & ", 'ref'"

                            insCols = insCols & ", V11"
                            insValues = insValues & ", '" & incident_Numbers(0) & "'"

                            insCols = insCols & ", fid"
                            insValues = insValues & ", '" & Now.ToFileTimeUtc.ToString & "'"

                            insCols = insCols & ", modified"
                            insValues = insValues & ", '" & Now.ToFileTime.ToString & "'"

                            insCols = insCols & ", `group`"
                            insValues = insValues & ", 'Master'"

                            whereThey = "INSERT INTO SituationObjects(" & insCols & ") VALUES (" & insValues & ")"


                        End If

                    End If

                    ' Takes the newest record with latitude above 0 and longitude below 0 as the
                    ' sortie's latest position.
                    cmdText = "SELECT * FROM CAPF110 WHERE " & fixIncidentNumbers("Mission") & " AND sortie='" & bar("sortie") & "'" & " AND latitude>0 AND longitude<0 ORDER BY ztime desc"
                    remCheck = SQLquery(cmdText)
                    If dataEOF(remCheck) = False Then
                        Dim lastPos As DataRow = remCheck.Tables(0).Rows(0)

                        cmdText = "SELECT id FROM SituationObjects WHERE " & fixIncidentNumbers("Incident") & " AND `group`='Master' AND v00='" & comTail & "'"
                        Dim getObjectID As DataSet = SQLquery(cmdText)
                        Dim tit As String = WingID & "  " & sortieRecord("tailNo") & "        From: " & sortieRecord("departureLocation") & vbNewLine & vbNewLine & "Last Comm Update:   " & Format(Now, "MM/dd/yyyy HH:mm:ss") & vbNewLine

                        ' The latest record's remarks are added under the header.
                        tit = tit & lastPos("remarks").ToString & vbNewLine

                        If dataEOF(getObjectID) = False Then
                            Application.DoEvents()
                            cmdText = "UPDATE SituationObjects SET v02='Active',  tasking='" & fixTic(tit & vbNewLine & sortieRecord("sortieNumber") & "  " & sortieRecord("trackingNo").ToString) & "',  modified='" & Now.ToFileTimeUtc.ToString & "', V05=" & degree2degMin(lastPos("latitude"), False) & ",  V06=" & degree2degMin(lastPos("latitude"), True) & ",  V07=" & -degree2degMin(lastPos("longitude"), False) & ",  V08=" & degree2degMin(lastPos("longitude"), True) & " WHERE `group`='Master' AND V00='" & comTail & "'"
                            SQLexecute(cmdText)
                        Else
                            Application.DoEvents()
                            Dim insCols As String = ""
                            Dim insValues As String = ""

                            insCols = "incident"
                            insValues = "'" & incident_Numbers(0) & "'"

                            insCols = insCols & ", wing"
                            insValues = insValues & ", '" & WingID & "'"

                            insCols = insCols & ", tasking"
                            insValues = insValues & ", '" & fixTic(tit & vbNewLine & sortieRecord("sortieNumber") & "  " & sortieRecord("trackingNo").ToString) & "'"

                            insCols = insCols & ", objType"

                            If Mid(sortieRecord("sortieNumber"), 1, 1) = "A" Then
                                insValues = insValues & ", 'Aircraft'"
                            Else
                                insValues = insValues & ", 'Vehicle'"
                            End If

                            insCols = insCols & ", V00"
                            insValues = insValues & ", '" & comTail & "'"

                            insCols = insCols & ", V01"
                            insValues = insValues & ", ' '"

                            insCols = insCols & ", V02"
                            insValues = insValues & ", 'Active'"

                            insCols = insCols & ", V05"
                            insValues = insValues & ", " & degree2degMin(lastPos("latitude"), False)

                            insCols = insCols & ", V06"
                            insValues = insValues & ", " & degree2degMin(lastPos("latitude"), True)

                            insCols = insCols & ", V07"
                            insValues = insValues & ", " & degree2degMin(-lastPos("longitude"), False)

                            insCols = insCols & ", V08"
                            insValues = insValues & ", " & degree2degMin(-lastPos("longitude"), True)

                            insCols = insCols & ", V09"
                            insValues = insValues & ", '" & sortieRecord("departureLocation") & "'"

                            insCols = insCols & ", V10"
                            insValues = insValues & ", 'ref'"

                            insCols = insCols & ", V11"
                            insValues = insValues & ", '" & incident_Numbers(0) & "'"

                            insCols = insCols & ", fid"
                            insValues = insValues & ", '" & Now.ToFileTimeUtc.ToString & "'"

                            insCols = insCols & ", modified"
                            insValues = insValues & ", '" & Now.ToFileTime.ToString & "'"

                            insCols = insCols & ", `group`"
                            insValues = insValues & ", 'Master'"

                            whereThey = "INSERT INTO SituationObjects(" & insCols & ") VALUES (" & insValues & ")"


                            SQLexecute(cmdText)
                        End If


                    End If

                    cmdText = "SELECT * FROM CAPF110 WHERE " & fixIncidentNumbers("Mission") & " AND sortie='" & bar("sortie") & "'" & " AND mType='ATA - Actual Time of Arrival' "
                    remCheck = SQLquery(cmdText)
                    ' An arrival record clears any pending insert and sets the tail's Active rows
                    ' to Base. Dating modified one hour back makes an Aircraft row older than both
                    ' the 10 and 45 minute limits, so the next call's age check removes it.
                    If dataEOF(remCheck) = False Then
                        whereThey = ""
                        cmdText = "UPDATE SituationObjects SET V02='Base', modified='" & DateAdd(DateInterval.Hour, -1, Now.ToUniversalTime).ToFileTime.ToString & "' WHERE v00='" & comTail & "' AND v02='Active'"
                        SQLexecute(cmdText)
                    End If


                    ' A comm-based insert runs only for a tail the feed did not plot on this call,
                    ' so an ADS-B position takes precedence.
                    If whereThey <> "" And plottedTails.ContainsKey(comTail) = False Then
                        SQLexecute(whereThey)

                    End If

                Next

            End If


            ' Runs only on calls that found comm records. It deletes Active Master rows whose tail
            ' is in neither plottedTails nor curTail.
            cmdText = "SELECT id, v00 FROM SituationObjects WHERE " & fixIncidentNumbers("Incident") & " AND `group`='Master' AND V02='Active'"
            ds = SQLquery(cmdText)
            If dataEOF(ds) = False Then

                For Each bar As DataRow In ds.Tables(0).Rows

                    If plottedTails.ContainsKey(bar("v00")) = False Then

                        If curTail.ContainsKey(bar("v00")) = False Then
                            cmdText = "DELETE FROM SituationObjects WHERE id=" & bar("id")
                            SQLexecute(cmdText)
                        End If

                    End If
                Next

            End If



        End If







    End Sub

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted MySQL literal. Values must still be wrapped
    ''' in quotes by the caller.
    ''' </summary>
    Private Shared Function sqlText(ByVal value As String) As String
        ' Nothing is escaped as an empty string.
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function
End Class
