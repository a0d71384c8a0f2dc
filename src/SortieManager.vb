Imports WMIRS_Interaction.WMIRSCOM
Imports System.ComponentModel
Imports GE_Interaction

Public Class SortieManager
    ''' <summary>
    ''' Kept as form state, but none of the shown members read or change it.
    ''' </summary>
    Dim webCount As Integer = 0


#Region "Form Load / Close"

    ''' <summary>
    ''' The control that opened this form, typed as Object so its enabled and backcolor members bind
    ''' at run time. The caller sets it. The Closing handler gives it back when it is not Nothing.
    ''' </summary>
    Public callbutton As Object 'Button 'Control

    Private Sub SortieManager_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' DoEvents lets the form paint and handle input between the slower steps of the load.
        Application.DoEvents()
        'populate the form components
        'get all air sorties from flight radar....
        If internetAvailable Then
            buildAirSortieList()
        End If

        ' The aircraft list holds only fixed-wing assets of this organization and wing. Rows are
        ' sorted by type, then by asset ID.
        TailList.Items.Clear()
        Dim myData = SQLquery("SELECT * FROM assets WHERE organization='" & fixTic(myOrganization) & "' AND assetType='Aircraft, Fixed Wing' AND wing='" & WingID & "' order by assettype,assetID")
        If dataEOF(myData) = False Then
            For Each row In myData.Tables(0).Rows
                TailList.Items.Add(row("assetID"))
            Next
        End If

        ' The WMIRS import menu shows only when the stored agency setting is exactly "CAP". Any
        ' other value, or the empty default, hides it.
        If r.GetSetting("Settings", "Initial", "agency", "") = "CAP" Then
            ImportWMIRSToolStripMenuItem.Visible = True
        Else
            ImportWMIRSToolStripMenuItem.Visible = False
        End If

        Mission.Text = incident_Numbers(0)
        sortie_Period.Items.Clear()

        MissionStartDate = Incident_Date
        ' The period list gets three entries, each opPeriodHours apart: the one before the mission
        ' start, the one at the mission start, and the one after. With opPeriodHours = 12 and a
        ' start at 08:00, they read 20:00 the day before, 08:00, and 20:00.
        Dim thisDate As DateTime = DateAdd(DateInterval.Hour, -1 * opPeriodHours, MissionStartDate)
        sortie_Period.Items.Add(Format(thisDate, "dddd, MMMM dd, yyyy HH:mm"))
        'get the current Operational Period
        Dim theDate As Date
        theDate = DateAdd(DateInterval.Hour, opPeriodHours, MissionStartDate)
        sortie_Period.Items.Add(Format(MissionStartDate, "dddd, MMMM dd, yyyy HH:mm"))
        Dim periodStartDate As Date = DateAdd(DateInterval.Hour, opPeriodHours, MissionStartDate)

        sortie_Period.Items.Add(Format(periodStartDate, "dddd, MMMM dd, yyyy HH:mm"))
        ' Index 1 is the period at the mission start. Setting it raises
        ' sortie_Period_SelectedIndexChanged, which fills sortieList for that period.
        sortie_Period.SelectedIndex = 1 'current opperiod
        Application.DoEvents()
        ' Where the system can't open the page (Mono here throws), the board loads without it.
        Try : Process.Start(r.GetSetting("ICS Toolbox", "Web", "WMIRS", "http://127.0.0.1:8089/WMIRS/Air/AirSortieList.aspx") & "?missionid=" & WMIRSmissionIDint & "&Ops=1") : Catch ex As ComponentModel.Win32Exception : End Try
        Application.DoEvents()
        ' Panel2 opens visible. The "show local" menu item later swaps it for Panel1.
        Panel2.Visible = True


    End Sub

    ''' <summary>
    ''' Merges the rows from createSortieList into the local sorties table. Only rows whose period,
    ''' as given by getIncidentDate, matches Incident_Date are used. A row updates the existing
    ''' record with the same mission and sortie number, or else it is inserted. Each tail number
    ''' also gets one 'Ref' entry in situationObjects if it has none yet.
    ''' </summary>
    Sub buildAirSortieList()
        Dim sortieData As New DataSet

        sortieData = createSortieList()
        Application.DoEvents()
        If dataEOF(sortieData) = False Then
            For Each rw As DataRow In sortieData.Tables(0).Rows
                Dim fldLIst As String = ""
                Dim valList As String = ""
                Dim theWhere As String = ""

                ' The key date joins the date part of sortieDate with the HH:mm of estDeparture.
                ' getIncidentDate maps that moment to a period start, which is then compared with
                ' Incident_Date.
                Dim thisDate As Date = getIncidentDate(CDate(Format(CDate(rw.Item("sortieDate")), "MM/dd/yyyy") & Format(CDate(rw.Item("estDeparture")), " HH:mm")))
                If thisDate = Incident_Date Then
                    ' A sortie is matched on mission and sortie number alone. A match leads to
                    ' UPDATE; no match leads to INSERT.
                    Dim sid As DataSet = SQLquery("SELECT id FROM sorties WHERE mission='" & incident_Numbers(0) & "' AND sortie='" & fixTic(rw.Item("sortieNumber").ToString) & "'")
                    If dataEOF(sid) = False Then
                        Dim sr = sid.Tables(0).Rows(0)
                        'update
                        fldLIst = ""
                        ' On update, only the details below are rewritten. Mission, wing, opPeriod
                        ' and type keep their stored values.
                        theWhere = "asset='" & fixTic(rw.Item("tailNo").ToString) & "'"
                        theWhere &= ", pilotName='" & fixTic(rw.Item("pilot").ToString) & "'"

                        Dim etdDT As DateTime = Nothing
                        If IsDate(rw.Item("estDeparture")) Then
                            ' The date string and time string are joined, then converted to a
                            ' DateTime implicitly. This only runs after IsDate has passed on the
                            ' time column.
                            etdDT = rw.Item("sortieDate") & " " & rw.Item("estDeparture")
                            theWhere &= ", etd='" & fixTic(rw.Item("sortieDate") & " " & rw.Item("estDeparture")) & "'"
                        Else
                            theWhere &= ", etd=NULL"
                        End If
                        Dim etaDT As DateTime = Nothing
                        If IsDate(rw.Item("estArrival")) Then
                            etaDT = rw.Item("sortieDate") & " " & rw.Item("estArrival")
                            theWhere &= ", eta='" & fixTic(rw.Item("sortieDate") & " " & rw.Item("estArrival")) & "'"
                        Else
                            theWhere &= ", eta=NULL"
                        End If
                        If IsDate(rw.Item("estDeparture")) And IsDate(rw.Item("estArrival")) Then
                            ' The difference is taken ETA to ETD, which is negative for a normal
                            ' flight. Taking the absolute value fixes the sign. For example, ETD
                            ' 09:00 and ETA 10:30 give -90, then 90, then 1.5, which is written as
                            ' ete=1.5.
                            Dim minutes As Double = DateDiff(DateInterval.Minute, etaDT, etdDT)
                            If minutes < 0 Then
                                minutes = -minutes
                            End If
                            minutes = minutes / 60
                            theWhere &= ", ete=" & Format(minutes, "0.0")
                        Else
                            theWhere &= ", ete=0"
                        End If

                        If rw.Item("departureLocation").ToString <> "" Then
                            theWhere &= ", departure='" & fixTic(rw.Item("departureLocation").ToString) & "'"
                        Else
                            theWhere &= ", departure=NULL"
                        End If

                        If rw.Item("destination").ToString <> "" Then
                            theWhere &= ", destination='" & fixTic(rw.Item("destination").ToString) & "'"
                        Else
                            theWhere &= ", destination=NULL"
                        End If
                        ' The remote Fuel column is written to hobbs, and the status column below
                        ' is written to cost. Each is written only when numeric; otherwise the
                        ' column is set to NULL.
                        If IsNumeric(rw.Item("Fuel")) Then
                            theWhere &= ", hobbs=" & rw.Item("Fuel")
                        Else
                            theWhere &= ", hobbs=NULL"
                        End If
                        If IsNumeric(rw.Item("status")) Then
                            theWhere &= ", cost=" & CDbl(rw.Item("status"))
                        Else
                            theWhere &= ", cost=NULL"
                        End If
                        If rw.Item("sortieType").ToString <> "" Then
                            theWhere &= ", sortieType='" & fixTic(rw.Item("sortieType").ToString) & "'"
                        Else
                            theWhere &= ", sortieType=NULL"
                        End If
                        If rw.Item("trackingNo").ToString <> "" Then
                            theWhere &= ", trackingNo='" & fixTic(rw.Item("trackingNo").ToString) & "'"
                        Else
                            theWhere &= ", trackingNo=NULL"
                        End If
                        ' The column list is held in theWhere and applied to the row id found by
                        ' the lookup above.
                        SQLexecute("UPDATE sorties SET " & theWhere & " WHERE id=" & sr.Item("id"))

                    Else
                        Application.DoEvents()
                        'add new
                        theWhere = ""
                        fldLIst = "mission"
                        ' Insert path. The fixed columns are always written. Pilot, hobbs, cost
                        ' and trackingNo are added only when present, so any left out take the
                        ' table's defaults rather than NULL.
                        valList = " '" & incident_Numbers(0) & "'"
                        fldLIst &= ", wing"
                        valList &= ", '" & myWing & "'"
                        fldLIst &= ", opPeriod"
                        valList &= ", '" & thisDate & "'"
                        fldLIst &= ", sortie"
                        valList &= ", '" & fixTic(rw.Item("sortieNumber").ToString) & "'"
                        fldLIst &= ", type"
                        ' The first letter of the sortie number decides its kind: "A" means AIR,
                        ' and anything else means GND.
                        If Mid(rw.Item("sortieNumber"), 1, 1) = "A" Then
                            valList &= ", 'AIR'"
                        Else
                            valList &= ", 'GND'"
                        End If
                        fldLIst &= ", asset"
                        valList &= ", '" & fixTic(rw.Item("tailNo").ToString) & "'"
                        If rw.Item("pilot").ToString <> "" Then
                            fldLIst &= ", pilotName"
                            valList &= ", '" & fixTic(rw.Item("pilot").ToString) & "'"
                        End If
                        fldLIst &= ", ETD"
                        ' ETD and ETA are written as date plus time text even when the time part
                        ' is blank. The update path, by contrast, writes NULL in that case.
                        valList &= ", '" & fixTic(rw.Item("sortieDate") & " " & rw.Item("estDeparture")) & "'"
                        fldLIst &= ", ETA"
                        valList &= ", '" & fixTic(rw.Item("sortieDate") & " " & rw.Item("estArrival")) & "'"

                        fldLIst &= ", departure"
                        valList &= ", '" & fixTic(rw.Item("departureLocation").ToString) & "'"
                        fldLIst &= ", destination"
                        valList &= ", '" & fixTic(rw.Item("destination").ToString) & "'"
                        fldLIst &= ", sortieType"
                        valList &= ", '" & fixTic(rw.Item("sortieType").ToString) & "'"
                        If IsNumeric(rw.Item("Fuel")) Then
                            fldLIst &= ", hobbs"
                            valList &= ", '" & rw.Item("Fuel") & "'"
                        End If
                        If IsNumeric(rw.Item("status")) Then
                            fldLIst &= ", cost"
                            valList &= ", '" & CDbl(rw.Item("status")) & "'"
                        End If
                        If rw.Item("trackingNo").ToString <> "" Then
                            fldLIst &= ", trackingNo"
                            valList &= ", '" & fixTic(rw.Item("trackingNo").ToString) & "'"
                        End If
                        SQLexecute("INSERT INTO sorties (" & fldLIst & ") VALUES (" & valList & ")")

                    End If

                    ' One situation object is kept per tail number in this incident and wing,
                    ' found by matching v00. It is created only if missing, so repeated imports
                    ' add no duplicates.
                    Dim tmpDS As DataSet = SQLquery("SELECT fid FROM situationObjects WHERE incident='" & incident_Numbers(0) & "' AND wing='" & WingID & "' AND v00='" & fixTic(rw.Item("tailNo").ToString) & "'")
                    If dataEOF(tmpDS) Then
                        fldLIst = "incident"
                        valList = "'" & incident_Numbers(0) & "'"
                        fldLIst &= ", wing"
                        valList &= ", '" & WingID & "'"
                        fldLIst &= ", tasking"
                        valList &= ", 'Ref'"
                        fldLIst &= ", objType"
                        If Mid(rw.Item("sortieNumber"), 1, 1) = "A" Then
                            valList &= ", 'Aircraft'"
                        Else
                            valList &= ", 'Vehicle'"
                        End If
                        fldLIst &= ", fid"
                        ' fid and modified both come from the current time as a UTC file time.
                        ' That is a count of 100-nanosecond ticks, written as text.
                        valList &= ", '" & Now.ToFileTimeUtc.ToString & "'"
                        fldLIst &= ", V00"
                        valList &= ", '" & fixTic(rw.Item("tailNo").ToString) & "'"
                        fldLIst &= ", V10"
                        valList &= ", 'Ref'"
                        fldLIst &= ", modified"
                        valList &= ", '" & Now.ToFileTimeUtc & "'"
                        fldLIst &= ", `group`"
                        valList &= ", 'Situation'"
                        SQLexecute("INSERT INTO situationObjects (" & fldLIst & ") VALUES (" & valList & ")")
                    End If
                End If

            Next
        End If
    End Sub

    Private Sub sortie_Period_SelectedIndexChanged(sender As Object, e As EventArgs) Handles sortie_Period.SelectedIndexChanged
        ' Lists the sorties of this wing and mission whose opPeriod equals the chosen period,
        ' ordered by sortie number. "New..." is always added last, so it is there even when no
        ' sorties match.
        sortieList.Items.Clear()
        Dim ds = SQLquery("SELECT sortie, opPeriod, etd FROM sorties WHERE wing='" & WingID & "' AND mission='" & incident_Numbers(0) & "' AND opPeriod='" & CDate(sortie_Period.Text) & "' ORDER BY sortie")
        If dataEOF(ds) = False Then
            For Each r As DataRow In ds.Tables(0).Rows
                If IsDate(r.Item("etd").ToString) Then
                    Dim thisDate = CDate(Format(CDate(r.Item("opPeriod").ToString), "MM/dd/yyyy") & " " & Format(CDate(r.Item("etd")), "HH:mm"))
                End If
                sortieList.Items.Add(r.Item("sortie"))
            Next
        End If
        sortieList.Items.Add("New...")
        'get the end of the current opPeriod
        Dim thisDateTo As Date
        ' The period end is the start plus opPeriodHours, less one minute. For a 12-hour period
        ' starting at 08:00, it shows 19:59.
        thisDateTo = CDate(sortie_Period.Text)
        thisDateTo = DateAdd(DateInterval.Hour, opPeriodHours, thisDateTo)
        thisDateTo = DateAdd(DateInterval.Minute, -1, thisDateTo)
        OPto.Text = Format(thisDateTo, "dddd, MMM dd, yyyy HH:mm")

    End Sub

#End Region

#Region "Sorties"
    Private Sub sortieList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles sortieList.SelectedIndexChanged
        ' The fields are cleared first, so choosing "New..." leaves a blank form. Otherwise the
        ' matching sortie record fills them.
        clearSortie()
        If sortieList.Text <> "New..." Then
            Dim myCommand = SQLquery("SELECT * FROM sorties WHERE wing='" & WingID & "' AND mission='" & incident_Numbers(0) & "' AND sortie='" & fixTic(sortieList.Text) & "'")
            If dataEOF(myCommand) = False Then
                Dim r = myCommand.Tables(0).Rows(0)

                TailList.Text = r.Item("asset").ToString
                callSign.Text = r.Item("callSign").ToString
                ACtype.Text = r.Item("model").ToString
                Pilot.Text = r.Item("pilotName").ToString

                Try
                    ' pilotName and pilotID are joined into the form "ID, First Last (Exp)". The
                    ' text is then cut apart at the comma, the first space, " (" and ")".
                    Dim strngAll As String = r.Item("pilotName").ToString & " (" & r.Item("pilotID") & ")"

                    ' When a separator is missing, InStr returns 0 and Mid gets a length of -1,
                    ' which throws. The Catch then skips the ICS211 record without stopping the
                    ' rest of the load.
                    Dim strPilotID As String = Mid(strngAll, 1, InStr(strngAll, ",") - 1)
                    strngAll = Trim(strngAll.Replace(strPilotID & ", ", ""))
                    Dim strPilotFirstName As String = Mid(strngAll, 1, InStr(strngAll, " ") - 1)
                    strngAll = Trim(strngAll.Replace(strPilotFirstName & " ", ""))
                    Dim strPilotLastName As String = Mid(strngAll, 1, InStr(strngAll, " (") - 1)
                    strngAll = Trim(strngAll.Replace(strPilotLastName & " (", ""))
                    Dim strPilotRank As String = ""
                    Dim strPilotExperience As String = Mid(strngAll, 1, InStr(strngAll, ")") - 1)

                    'create an ICS211 record
                    Application.DoEvents()


                    Dim thePosition As String = "ICP"
                    Dim theAgency As String = "CAP"
                    Dim theCategory As String = "Aircraft"
                    Dim theKind As String = "Aircrew"
                    Dim theType As String = "Pilot"
                    ' The ETA joins the date of the selected period with the time of day of the
                    ' sortie's etd.
                    Dim theETA As DateTime = CDate(Format(CDate(sortie_Period.Text), "MM/dd/yyyy ") & Format(CDate(r.Item("etd")), "HH:mm"))
                    Dim theOrigin As String
                    theOrigin = r.Item("departure").ToString
                    Dim theArrival As DateTime

                    ' The pilot is filed with type "Pilot". The crew below use the same fixed
                    ' position, agency, category and kind, but with type "Aircrew".
                    BuildICS211(strPilotExperience, strPilotID, strPilotFirstName, strPilotLastName, strPilotRank, incident_Numbers(0), Format(CDate(sortie_Period.Text), "MM/dd/yyyy"), thePosition, theAgency, theCategory, theKind, theType, theETA, theOrigin, theArrival, Date.MinValue)
                Catch ex As Exception

                End Try
                Crew.Text = r.Item("crew").ToString
                Dim crewLine As String
                Dim theString As String = Crew.Text
                ' The crew field holds one member per line, in the same "ID, First Last (Exp)"
                ' form as the pilot string. One Try wraps the whole loop, so the first line that
                ' cannot be parsed stops the processing of every line after it.
                Dim reader As New IO.StringReader(theString)
                Try
                    Do
                        crewLine = reader.ReadLine()
                        If crewLine Is Nothing Then
                            Exit Do
                        End If
                        'Do something with the current line

                        Dim strngAll As String = crewLine

                        Dim strPilotID As String = Mid(strngAll, 1, InStr(strngAll, ",") - 1)
                        strngAll = Trim(strngAll.Replace(strPilotID & ", ", ""))
                        Dim strPilotFirstName As String = Mid(strngAll, 1, InStr(strngAll, " ") - 1)
                        strngAll = Trim(strngAll.Replace(strPilotFirstName & " ", ""))
                        Dim strPilotLastName As String = Mid(strngAll, 1, InStr(strngAll, " (") - 1)
                        strngAll = Trim(strngAll.Replace(strPilotLastName & " (", ""))
                        Dim strPilotRank As String = ""
                        Dim strPilotExperience As String = Mid(strngAll, 1, InStr(strngAll, ")") - 1)

                        'create an ICS211 record
                        Application.DoEvents()

                        Dim thePosition As String = "ICP"
                        Dim theAgency As String = "CAP"
                        Dim theCategory As String = "Aircraft"
                        Dim theKind As String = "Aircrew"
                        Dim theType As String = "Aircrew"
                        Dim theETA As DateTime = CDate(Format(CDate(sortie_Period.Text), "MM/dd/yyyy ") & Format(CDate(r.Item("etd")), "HH:mm"))
                        Dim theOrigin As String
                        theOrigin = r.Item("departure").ToString
                        Dim theArrival As DateTime

                        BuildICS211(strPilotExperience, strPilotID, strPilotFirstName, strPilotLastName, strPilotRank, incident_Numbers(0), Format(CDate(sortie_Period.Text), "MM/dd/yyyy"), thePosition, theAgency, theCategory, theKind, theType, theETA, theOrigin, theArrival, Date.MinValue)
                    Loop
                Catch ex As Exception

                End Try

                Status.Text = r.Item("status").ToString
                Dim tsk As String = r.Item("task").ToString

                Try
                    ' If the text starts with a carriage return (code 13), the first two
                    ' characters are dropped, which is taken to be a line break. Empty text makes
                    ' Asc throw, and the Catch keeps the text as it was.
                    If Asc(Mid(tsk, 1, 1)) = 13 Then
                        tsk = Mid(tsk, 3, Len(tsk) - 2)
                    End If
                Catch ex As Exception

                End Try

                task.Text = tsk

                Dim res As String = r.Item("results").ToString
                Try
                    If Asc(Mid(res, 1, 1)) = 13 Then
                        res = Mid(res, 3, Len(res) - 2)
                    End If
                Catch ex As Exception

                End Try

                results.Text = res

                ' The time, place, hobbs and cost fields show the stored values as text, with no
                ' extra formatting.
                ETD.Text = r.Item("etd").ToString
                ATD.Text = r.Item("atd").ToString
                Dep.Text = r.Item("departure").ToString
                ETA.Text = r.Item("eta").ToString
                ETE.Text = r.Item("ete").ToString
                ATA.Text = r.Item("ata").ToString
                Dest.Text = r.Item("destination").ToString
                Hobbs.Text = r.Item("hobbs").ToString
                LastContact.Text = r.Item("lastContact").ToString
                cost.Text = r.Item("cost").ToString
                SPOTsuffix.Text = r.Item("spot").ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empties every sortie field. The combo boxes get SelectedIndex -1 so that no item stays
    ''' selected.
    ''' </summary>
    Sub clearSortie()
        TailList.Text = ""
        callSign.Text = ""
        ACtype.Text = ""
        Pilot.Text = ""
        Status.SelectedIndex = -1
        task.Text = ""
        ETD.Text = ""
        ATD.Text = ""
        Dep.Text = ""
        ETA.Text = ""
        Crew.Text = ""
        ETE.Text = ""
        ATA.Text = ""
        results.Text = ""
        Dest.Text = ""
        Hobbs.Text = ""
        LastContact.Text = ""
        cost.Text = ""
        SortieType.SelectedIndex = -1
        SPOTsuffix.Text = ""
    End Sub
    'air or ground
    Private Sub AirSorties_CheckedChanged(sender As Object, e As EventArgs) Handles AirSorties.CheckedChanged
        ' When checked, the list is rebuilt from the sorties of type 'air' in this wing for the
        ' chosen period. When unchecked, it stays empty.
        sortieList.Items.Clear()
        If AirSorties.Checked Then
            Dim ds = SQLquery("SELECT sortie FROM sorties WHERE wing='" & WingID & "' AND type='air' AND opPeriod ='" & CDate(sortie_Period.Text) & "' ORDER BY sortie")
            If dataEOF(ds) = False Then
                For Each r As DataRow In ds.Tables(0).Rows
                    sortieList.Items.Add(r.Item("sortie"))
                Next
            End If
        End If
    End Sub

    Private Sub sortieList_MouseHover(sender As Object, e As EventArgs) Handles sortieList.MouseHover


    End Sub
#End Region


    Private Sub RefreshToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NavigateToolStripMenuItem.Click
        Dim myData As String

        ' Walks the page text one row at a time. A row begins just after each ">Debrief</a></div>"
        ' marker.
        Dim startpos As Integer = InStr(myData, ">Debrief</a></div>")
        While startpos > 0

            ' A row ends at the next "grid_row". If there is none, it runs to the end of the text,
            ' so the last row is still read.
            Dim endpos As Integer = InStr(startpos, myData, "grid_row", CompareMethod.Binary)
            If endpos = 0 Then
                endpos = Len(myData)
            End If
            ' Adding 18 skips the marker itself, which is 18 characters long.
            Dim str As String = Mid(myData, startpos + 18, endpos - startpos - 18)
            Application.DoEvents()

            'sortieNumber
            Dim startitem As Integer = InStr(str, "<td>")
            Dim enditem As Integer = InStr(startitem, str, "</td>")
            Dim sortieNumber As String = (Mid(str, startitem + 4, enditem - startitem - 4))
            'sortieDate
            startitem = InStr(enditem, str, "<td>")
            enditem = InStr(startitem, str, "</td>")
            Dim sortieDate As String = (Mid(str, startitem + 4, enditem - startitem - 4))
            'type
            startitem = InStr(enditem, str, "<td>")
            enditem = InStr(startitem, str, "</td>")
            Dim sortieTypeText As String = (Mid(str, startitem + 4, enditem - startitem - 4))
            'unused column
            startitem = InStr(enditem, str, "<td>")
            enditem = InStr(startitem, str, "</td>")
            Dim column4 As String = (Mid(str, startitem + 4, enditem - startitem - 4))
            'tailNo
            startitem = InStr(enditem, str, "<td>")
            enditem = InStr(startitem, str, "</td>")
            Dim tailNo As String = (Mid(str, startitem + 4, enditem - startitem - 4))
            'unused column
            startitem = InStr(enditem, str, "<td>")
            enditem = InStr(startitem, str, "</td>")
            Dim column6 As String = (Mid(str, startitem + 4, enditem - startitem - 4))
            'call sign
            startitem = InStr(enditem, str, "<td>")
            enditem = InStr(startitem, str, "</td>")
            Dim callSignText As String = (Mid(str, startitem + 4, enditem - startitem - 4))
            'pilot
            startitem = InStr(enditem, str, "<td>")
            enditem = InStr(startitem, str, "</td>")
            Dim pilotText As String = (Mid(str, startitem + 4, enditem - startitem - 4))
            'trackingNo
            startitem = InStr(enditem, str, "<td>")
            enditem = InStr(startitem, str, "</td>")
            Dim trackingNumber As String = (Mid(str, startitem + 4, enditem - startitem - 4))
            'departure
            startitem = InStr(enditem, str, "<td>")
            enditem = InStr(startitem, str, "</td>")
            Dim departureLocation As String = (Mid(str, startitem + 4, enditem - startitem - 4))
            'destination
            startitem = InStr(enditem, str, "<td>")
            enditem = InStr(startitem, str, "</td>")
            Dim Destination As String = (Mid(str, startitem + 4, enditem - startitem - 4))
            'estDeparture
            startitem = InStr(enditem, str, "<td>")
            enditem = InStr(startitem, str, "</td>")
            Dim estDeparture As String = (Mid(str, startitem + 4, enditem - startitem - 4))
            'estArrival
            startitem = InStr(enditem, str, "<td>")
            enditem = InStr(startitem, str, "</td>")
            Dim estArrival As String = (Mid(str, startitem + 4, enditem - startitem - 4))
            'hobbs
            startitem = InStr(enditem, str, "<td>")
            enditem = InStr(startitem, str, "</td>")
            Dim Fuel As String = (Mid(str, startitem + 4, enditem - startitem - 4))

            ' cost starts as " ". If its marker is missing, InStr or Mid throws, the Catch leaves
            ' cost as " ", and IsNumeric then keeps the cost column out of the insert.
            Dim cost As String = " "
            Try

                startitem = InStr(enditem, str, "popup'>")
                enditem = InStr(startitem, str, "</a>")
                cost = (Mid(str, startitem + 6, enditem - startitem - 6))
            Catch ex As Exception

            End Try
            Dim dispo As String
            Try

                startitem = InStr(enditem, str, "'Complete'>")
                enditem = InStr(startitem, str, "</span")
                dispo = (Mid(str, startitem + 10, enditem - startitem - 10))
            Catch ex As Exception

            End Try
            'if the record doesn't exist, create it.
            Dim curSortie As DataSet

            ' Rows whose sortie number already exists for the mission are skipped, so running the
            ' parse again adds nothing twice.
            curSortie = SQLquery("SELECT id FROM sorties WHERE mission='" & incident_Numbers(0) & "' AND sortie='" & fixTic(sortieNumber) & "'")
            If dataEOF(curSortie) Then
                Dim fieldList As String = "Mission"
                Dim theValues As String = "'" & fixTic(incident_Number) & "'"
                fieldList &= ", wing"
                theValues &= ", '" & fixTic(WingID) & "'"
                fieldList &= ", opPeriod"
                ' opPeriod is found the same way as in buildAirSortieList: the sortie date plus
                ' the departure time, mapped through getIncidentDate.
                theValues &= ", '" & getIncidentDate(CDate(Format(CDate(sortieDate), "MM/dd/yyyy") & " " & estDeparture)) & "'"
                fieldList &= ", sortie"
                theValues &= ", '" & fixTic(sortieNumber) & "'"
                fieldList &= ", type"
                theValues &= ", 'AIR'"
                fieldList &= ", asset"
                theValues &= ", '" & fixTic(tailNo) & "'"
                fieldList &= ", pilotName"
                ' The pilot cell has the form "Name (ID)". The part between the parentheses
                ' becomes PilotID, and the trimmed text before "(" becomes pilotName.
                Dim strngAll As String = pilotText
                Dim startpos1 As Integer = InStr(strngAll, "(")
                Dim endpos1 As Integer = InStr(strngAll, ")")
                Dim pilotID As String = Mid(strngAll, startpos1 + 1, endpos1 - startpos1 - 1)
                strngAll = Trim(Mid(strngAll, 1, startpos1 - 1))
                theValues &= ", '" & fixTic(strngAll) & "'"
                fieldList &= ", PilotID"
                theValues &= ", '" & fixTic(pilotID) & "'"
                fieldList &= ", ETD"
                ' ETD and ETA take the sortie date, since the page gives only times. The values
                ' are rewritten in place so the DateDiff below can parse them.
                estDeparture = Format(CDate(sortieDate), "MM/dd/yyyy") & " " & estDeparture
                theValues &= ", '" & fixTic(estDeparture) & "'"
                estArrival = Format(CDate(sortieDate), "MM/dd/yyyy") & " " & estArrival
                fieldList &= ", ETA"
                theValues &= ", '" & fixTic(estArrival) & "'"
                Dim stDate As Date
                Dim arDate As Date
                stDate = CDate(estDeparture)
                arDate = CDate(estArrival)
                Dim tmin As Integer


                ' A negative span leaves ETE out. This happens when the arrival time is earlier in
                ' the day than the departure time, since both use the same date. For example,
                ' 23:00 to 01:00 gives -1320 minutes.
                tmin = DateDiff(DateInterval.Minute, stDate, arDate)
                If tmin >= 0 Then
                    fieldList &= ", ETE"
                    theValues &= ", " & Format(tmin / 60, "0.0")
                End If
                fieldList &= ", departure"
                theValues &= ", '" & fixTic(departureLocation) & "'"
                fieldList &= ", destination"
                theValues &= ", '" & fixTic(Destination) & "'"
                fieldList &= ", SortieType"
                theValues &= ", '" & fixTic(sortieTypeText) & "'"
                If IsNumeric(Fuel) Then
                    fieldList &= ", hobbs"
                    theValues &= ", " & Fuel
                End If
                Dim strngll As String = callSignText
                ' A call sign cell holding only "&nbsp;" is treated as empty, so no callSign
                ' column is written.
                Select Case strngll
                    Case "&nbsp;"
                    Case Else
                        Dim regex As System.Text.RegularExpressions.Regex
                        regex = New System.Text.RegularExpressions.Regex("\D")
                        Dim str1 As String = regex.Replace(strngll, "")
                        fieldList &= ", callSign"
                        theValues &= ", '" & fixTic(strngll) & "'"
                End Select
                If IsNumeric(cost) Then
                    fieldList &= ", cost"
                    theValues &= ", " & CDbl(cost)
                End If
                If trackingNumber <> "" Then
                    fieldList &= ", trackingNo"
                    theValues &= ", '" & fixTic(trackingNumber) & "'"
                End If
                SQLexecute("INSERT INTO sorties (" & fieldList & ") VALUES (" & theValues & ")")
            End If
            Application.DoEvents()

            ' The next search starts at the end of the current row, so each row is read once. When
            ' InStr finds no more markers it returns 0, which ends the loop.
            startpos = InStr(endpos, myData, ">Debrief</a></div>")
        End While
    End Sub


    Private Sub ShowLocalSortieManagerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowLocalSortieManagerToolStripMenuItem.Click
        ' Hides the web panel and shows the local sortie manager panel in its place.
        Panel2.Visible = False
        Panel1.Visible = True
    End Sub

    Private Sub SortieManager_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        If callbutton IsNot Nothing Then
            ' Gives the control that opened the form back, enabled and colored lime. It is reached
            ' on Exit too, since Close raises Closing.
            callbutton.enabled = True
            callbutton.backcolor = Color.Lime
        End If

    End Sub

    Private Sub SpecialTestLinkToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpecialTestLinkToolStripMenuItem.Click
        Application.DoEvents()
    End Sub

    Private Sub SortieStatusBoardToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub TaskingOrderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TaskingOrderToolStripMenuItem.Click
        ' The tasking order form opens modally. This form waits until it is closed.
        Dim myOpen = New TargetRequest

        Application.DoEvents()
        myOpen.ShowDialog()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub MinimizeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MinimizeToolStripMenuItem.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
End Class
