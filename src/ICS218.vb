' Keeps the ICS218 check-in table for one mission's aircraft and ground vehicles, with
' RadioButton3 switching to the aircraft entry panel and RadioButton4 to the vehicle panel.
' Leaving the tail, license or vehicle-number box looks the value up: first the ICS218 row for the
' chosen period, then the aircraft or vehicles master table. The Enter buttons insert or update
' that row and keep the aircraft, vehicles, Assets and iToolBoxAssets tables in step. Change
' detection rests on lastEntry, captured on GotFocus and compared on LostFocus, and on
' vehDataChanged, which decides whether the vehicles table is written. Each save ends by
' rebuilding the checked-in list through PeriodSelector_SelectedIndexChanged.
Option Explicit On
Public Class ICS218
    '  ICS218 -- Available aircraft form to allow for maintenance of the ICS218 form.
    Public dataChanged As Boolean = False
    ''' <summary>
    ''' Text of a control as it stood when it gained focus, compared on LostFocus to tell whether
    ''' the user changed it. TailNumber, ACtype, vehNumber and vehLicense all share this one field,
    ''' so only the most recently focused control's snapshot is kept.
    ''' </summary>
    Public lastEntry As String = ""
    ''' <summary>
    ''' Typeahead buffer for ACtype keystrokes. It is emptied whenever TailNumber or ACtype gains
    ''' focus, so each visit to the box starts a fresh search.
    ''' </summary>
    Public testString As String = ""
    ''' <summary>
    ''' Raised by Veh_DatatChanged when vehicle checkboxes, seats or call sign change, and reset
    ''' after lookups and on cancel. vehEnter_Click writes the vehicles table only while it is True.
    ''' </summary>
    Private vehDataChanges As Boolean = False

    Private Sub ICS218_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'fill TailNumber and ACtype with existing data from the aircraft database...
        Dim aircraftInfo As DataSet = SQLquery("SELECT assetID FROM iToolBoxAssets WHERE organization='" & fixTic(myOrganization) & "' AND state='" & fixTic(WingID) & "' AND (assetType='aircraft') GROUP BY assetID ORDER BY assetID")
        Dim thisData As DataRow
        If Not dataEOF(aircraftInfo) Then
            For Each thisData In aircraftInfo.Tables(0).Rows
                TailNumber.Items.Add(thisData("assetID"))
            Next
        End If
        ' Reuses the same DataSet variable for the aircraft type list, which comes from the acfGrp
        ' table.
        aircraftInfo = SQLquery("SELECT aircraftType FROM acfGrp order by aircrafttype")
        If Not dataEOF(aircraftInfo) Then
            For Each thisData In aircraftInfo.Tables(0).Rows
                ACtype.Items.Add(thisData("aircraftType"))
            Next
        End If

        'Fill vehLocation with existing facility data
        FillFacilities(vehLocation)

        'I need to set the radio button for aircraft to be checked...
        RadioButton3.Checked = True

        ' Fills the periods with items whose first 16 characters match the MM/dd/yyyy HH:mm
        ' pattern; the period start is later read from those characters. The refresh below is then
        ' called directly so the checked-in list matches the initial period.
        FillPeriodSelector(PeriodSelector, "MM/dd/yyyy HH:mm")
        PeriodSelector_SelectedIndexChanged(Nothing, Nothing)

        'This table also includes existing vehicle staging areas...
        vehLocation.Text = thisBaseName
    End Sub

    Private Sub aircraftToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aircraftToolStripMenuItem.Click
        Dim cStart As Date
        Dim cFilename As String = ""
        ' Period start is the first 16 characters of the selected period, shifted by ICPoffset
        ' hours. For example, an offset of 3 turns 08:00 into 11:00. ACenter, vehEnter and the
        ' period refresh derive the same start value the same way.
        cStart = CDate(Mid(PeriodSelector.Text, 1, 16))
        cStart = DateAdd(DateInterval.Hour, ICPoffset, cStart)

        ' True asks PrintICS218 for the aircraft report. The returned path is opened with its
        ' associated program, and any failure to open it is swallowed by the empty Catch.
        cFilename = PrintICS218(vehLocation.Text, myMissionName, True, cStart)
        Try
            Process.Start(cFilename)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds any late-bound list control (Items, Text, Sorted) with the staging areas,
    ''' facilityType 'SA', for myMissionName. It then appends a "New ..." entry that
    ''' vehLocation_SelectedIndexChanged turns into an add-facility prompt.
    ''' </summary>
    Public Sub FillFacilities(ByRef localCombo As Object, Optional ByVal myIncident As String = "")
        Dim existingFacility As DataSet, thisData As DataRow
        ' Captured before the items are cleared so the user's current entry can be put back after
        ' the rebuild.
        Dim existingValue As String = localCombo.text
        Dim addedSoFar As New Hashtable

        localCombo.items.clear()
        existingFacility = SQLquery("SELECT facilityName FROM Facilities WHERE facilityType='SA' AND facilityName IS NOT NULL AND incident='" & fixTic(myMissionName) & "' GROUP BY facilityName ORDER BY facilityName")
        If Not dataEOF(existingFacility) Then
            For Each thisData In existingFacility.Tables(0).Rows
                ' Skips blank names and any name containing a line feed.
                If Trim(thisData("FacilityName").ToString) <> "" And InStr(Trim(thisData("FacilityName").ToString), vbLf) = 0 Then
                    Try
                        ' Hashtable.Add throws on a key it already holds. The Catch then skips the
                        ' Items.Add, so a repeated facility name is listed only once.
                        addedSoFar.Add(thisData("FacilityName"), 1)
                        localCombo.Items.Add(thisData("FacilityName"))
                    Catch
                    End Try
                End If
            Next
        End If
        ' Sorts the names and then turns sorting off, so the "New ..." appended next stays last
        ' instead of being sorted in among the names.
        localCombo.Sorted = True
        Application.DoEvents()
        localCombo.Sorted = False
        localCombo.Items.Add("New ...")

        ' Restores the earlier text if there was any; otherwise the box defaults to thisBaseName.
        If existingValue <> "" Then
            localCombo.text = existingValue
        Else      'default to base or home base
            localCombo.text = thisBaseName
        End If
    End Sub
    ''' <summary>
    ''' Resets the aircraft entry fields. With includeTail True (after a save or cancel), it also
    ''' empties and focuses the tail box; with False, the tail is kept while a new one is being
    ''' looked up. ACout is disabled until a lookup finds an existing row again.
    ''' </summary>
    Public Sub ClearAC(ByVal includeTail As Boolean)
        lastEntry = ""
        ACtype.SelectedIndex = -1
        CAPflight.Text = ""
        ACbase.Text = ""
        ACseats.Text = ""
        ACcolor.Text = ""

        ' Hiding Panel1 raises Panel1_VisibleChanged if it was visible, which resets
        ' availableSelector and refreshes the checked-in list.
        Panel1.Visible = False 'First deal with the hide/show of the basic panels...
        ACsignIn.Text = ""
        ACsignOut.Text = ""
        existing218a.Text = ""
        dataChanged = False

        If includeTail = True Then
            TailNumber.Text = ""
            TailNumber.Focus()
        End If
        ACout.Enabled = False
        dataChanged = False
    End Sub

    Private Sub TailNumber_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TailNumber.GotFocus
        ' Snapshot used to tell whether the tail was edited before focus left.
        lastEntry = TailNumber.Text
    End Sub

    ''' <summary>
    ''' Runs only when the tail text differs from the focus snapshot: it clears the fields and adds
    ''' a leading N, so "123AB" becomes "N123AB". It then copies type and color from the first
    ''' matching aircraft row.
    ''' </summary>
    Private Sub TailNumber_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If TailNumber.Text <> lastEntry Then
            ClearAC(False)
            If Mid(TailNumber.Text, 1, 1) <> "N" Then TailNumber.Text = "N" & TailNumber.Text
        End If
        Dim TailInfo As DataSet = SQLquery("SELECT * FROM aircraft WHERE tail='" & fixTic(TailNumber.Text) & "'")
        If Not dataEOF(TailInfo) Then
            Dim thisData As DataRow = TailInfo.Tables(0).Rows(0)
            ACtype.Text = thisData("type")
            ACcolor.Text = fixNull(thisData("color"))
        End If
    End Sub

    Private Sub TailNumber_GotFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles TailNumber.GotFocus
        'This empties this variable so that it will be changed if sender.text<>lastEntry. Since you can both arrow through the list and find things by typing
        'lastEntry = text box text = text when it first hits the got focus...
        lastEntry = sender.text
        ' Starts a fresh typeahead buffer for any keystrokes that follow.
        testString = ""
    End Sub

    Private Sub TailNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TailNumber.KeyPress
        Exit Sub
    End Sub

    Private Sub TailNumber_LostFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles TailNumber.LostFocus
        Dim TailInfo As DataSet
        Dim thisData As DataRow
        'For those times when it wasn't completed by the combo select fucntion. ie if you paste in an existing tail number...

        Application.DoEvents()
        ' In vehicle mode there is no tail to look up.
        If RadioButton4.Checked = True Then
            Exit Sub
        End If

        ' An empty tail skips the lookup, so no fields are cleared or filled.
        If TailNumber.Text = "" Then
            Exit Sub
        End If
        Dim eStart As Date
        ' Same period-start derivation as the print and save handlers, so the lookup finds the row
        ' that ACenter_Click would write.
        eStart = CDate(Mid(PeriodSelector.Text, 1, 16))
        eStart = DateAdd(DateInterval.Hour, ICPoffset, eStart)

        ' Uppercases the typed tail so it matches the stored numbers. The SelectedIndexChanged
        ' call then clears the fields, moves focus to ACtype and sets lastEntry.
        sender.text = UCase(sender.text)
        lastEntry = UCase(lastEntry)
        TailNumber.Text = sender.text
        TailNumber_SelectedIndexChanged(Nothing, Nothing)
        lastEntry = ""

        If lastEntry <> sender.text Then
            ClearAC(False)

            ' Default sign-in time of now; it is replaced below if the aircraft is already checked
            ' in.
            ACsignIn.Text = Format(Now(), "HH:mm MM/dd/yy")

            ' Looks for this aircraft's row on the same key the save uses: mission, period start
            ' date, aircraft<>0 and tail number.
            TailInfo = SQLquery("SELECT * FROM ICS218 WHERE incident='" & fixTic(myMissionName) & "' AND incidentDate='" & MYSQLdate(eStart) & "' AND aircraft<>0 AND number='" & fixTic(TailNumber.Text) & "'")
            If Not dataEOF(TailInfo) Then
                ' existing218a keeps the WHERE clause text that identifies the row found.
                existing218a.Text = "incident='" & fixTic(myMissionName) & "' AND incidentDate='" & MYSQLdate(eStart) & "' AND aircraft<>0 AND number='" & TailNumber.Text & "'"
                thisData = TailInfo.Tables(0).Rows(0)
                ACtype.Text = Trim(thisData("model"))
                ACseats.Text = fixNull(thisData("seats"))
                CAPflight.Text = Trim(thisData("radioCall").ToString)
                ACbase.Text = Trim(thisData("homeBase").ToString)
                vehLocation.Text = thisData("stagingarea").ToString
                ' Check-in is saved converted to UTC, so it is converted back to local time for
                ' display.
                ACsignIn.Text = Format(CDate(thisData("checkin")).ToLocalTime, "HH:mm MM/dd/yyyy")
                ' Checkout is shown only when the column is not null.
                If Not checkNull(thisData("checkout")) Then ACsignOut.Text = Format(CDate(thisData("checkout")).ToLocalTime, "HH:mm MM/dd/yyyy")
                ' The ICS218 insert in ACenter_Click writes no color, so color comes from the
                ' aircraft table.
                TailInfo = SQLquery("SELECT * FROM aircraft WHERE tail='" & fixTic(sender.text) & "'")
                If Not dataEOF(TailInfo) Then
                    thisData = TailInfo.Tables(0).Rows(0)
                    ACcolor.Text = fixNull(thisData("color"))
                End If

                ' ACout is enabled only on this path, where an existing check-in row was found.
                ACout.Enabled = True
            Else    'not checked in previously... first see if it is lurking as an asset in the aircraft database...
                TailInfo = SQLquery("SELECT * FROM aircraft WHERE tail='" & fixTic(sender.text) & "'")
                If Not dataEOF(TailInfo) Then
                    thisData = TailInfo.Tables(0).Rows(0)
                    Dim typeName As String = thisData("type")
                    ' Folds variant model names into the names used for the type list. For
                    ' example, "c172s" uppercases to "C172S" and becomes "C172", and "U206H"
                    ' becomes "C206". A name not listed passes through unchanged and is uppercased
                    ' below.
                    Select Case UCase(typeName)
                        Case "C182T", "182T" : typeName = "C182/G1000"
                        Case "C172N", "C172P", "C172Q", "C172R", "C172S", "172N", "172P", "172Q", "172R", "172S" : typeName = "C172"
                        Case "C182P", "C182R", "182R", "182P" : typeName = "C182"
                        Case "C182Q", "182Q" : typeName = "C182Q"
                        Case "R182" : typeName = "C182RG"
                        Case "T182" : typeName = "C182T"
                        Case "T182R" : typeName = "C182RG"
                        Case "TU206G", "U206G", "U206H", "206G", "206H" : typeName = "C206"
                    End Select
                    'trap the aircraft type here since this where it is found...
                    ACtype.Text = UCase(typeName)
                    fixBit(thisData("capflight")).ToString()
                    Application.DoEvents()
                    ACbase.Text = fixNull(thisData("homeBase"))
                    ACcolor.Text = fixNull(thisData("color"))
                    ACseats.Text = fixNull(thisData("seats"))
                    CAPflight.Text = fixNull(thisData("capflight"))
                End If
            End If

            Application.DoEvents()

        End If
        ' Values filled in by the lookup are not counted as user edits.
        dataChanged = False
    End Sub

    ''' <summary>
    ''' Also called directly from TailNumber_LostFocus1 after uppercasing, so both picking from the
    ''' list and typing a tail end with cleared fields, focus on ACtype and lastEntry equal to the
    ''' tail.
    ''' </summary>
    Private Sub TailNumber_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TailNumber.SelectedIndexChanged

        Application.DoEvents() 'to let the form complete the selection
        ClearAC(False) 'clear all the signature boxes but not the tail number
        Application.DoEvents() 'To let the form complete hte clear so the focus coes to the right box
        ACtype.Focus() 'set the focus to the next entry box
        lastEntry = TailNumber.Text ' set the lastEntry to the present value...

    End Sub

    Private Sub TailNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TailNumber.TextChanged

        Exit Sub
    End Sub

    Private Sub ACtype_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ACtype.GotFocus
        lastEntry = sender.text
        testString = ""
    End Sub

    ''' <summary>
    ''' Builds testString from keystrokes and selects the first item that starts with it, ignoring
    ''' case. For example, with items C172, C182 and C206, typing "c" selects C172 and "c18" selects
    ''' C182. e.Handled stops the key from editing the text, so only the selection changes.
    ''' </summary>
    Private Sub ACtype_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ACtype.KeyPress
        'This bit of code allows you to type the first few letters of the name instead of selecting it from the dropdown list...
        Dim myChar As Char = e.KeyChar
        ' Chr(8) is Backspace. It drops the last buffered character; when the buffer becomes
        ' empty, the selection is cleared.
        If myChar = Chr(8) Then
            If Len(testString) > 0 Then testString = Mid(testString, 1, Len(testString) - 1)
            If Len(testString) = 0 Then sender.selectedindex = -1
        Else
            testString &= e.KeyChar  'appends the new data to the current testtext value
        End If

        If Len(testString) > 0 Then
            ' Scans in list order, and the first prefix match wins.
            For Iteration = 0 To sender.items.count - 1
                If LCase(Mid(sender.items(Iteration), 1, Len(testString))) = LCase(testString) Then
                    sender.selectedindex = Iteration
                    Exit For
                End If
            Next
        End If
        e.Handled = True
    End Sub

    Private Sub ACtype_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ACtype.LostFocus
        ' Marks the form changed only if the type text differs from its value on focus.
        If sender.text <> lastEntry Then
            dataChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Any checkbox change marks the form changed. Only the control named ACpvt toggles Panel1,
    ''' showing it while checked.
    ''' </summary>
    Private Sub ACcorp_CheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'used to check whether a selected aircraft is corporate or CAP aircraft
        dataChanged = True
        If sender.name = "ACpvt" Then
            If sender.checked = True Then
                Panel1.Visible = True
            Else
                Panel1.Visible = False
            End If
        End If
    End Sub

    Private Sub ACenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ACenter.Click
        Dim aircraftInfo As DataSet, thisData As DataRow

        'see if there are already aircraft in this file or not... save originalaircraft checked in status for later if edited...
        Dim cStart As Date
        cStart = CDate(Mid(PeriodSelector.Text, 1, 16))
        cStart = DateAdd(DateInterval.Hour, ICPoffset, cStart)

        ' A staging area is required before anything is written.
        If vehLocation.Text = "" Then
            MsgBox("You must select or enter the check-in staging area")
            Exit Sub
        End If
        ' A blank sign-in defaults to now.
        If ACsignIn.Text = "" Then ACsignIn.Text = Format(Now(), "HH:mm MM/dd/yyyy")

        Dim SQLcommand As String = ""
        Dim SQLcommand2 As String = ""
        Dim SQLupdateC As String = ""
        ' Writes the color to the aircraft table first, as 'Unknown' when the box is empty.
        If ACcolor.Text <> "" Then
            SQLupdateC &= ", color='" & fixTic(ACcolor.Text) & "'"
        Else
            SQLupdateC &= ", color='Unknown'"
        End If
        ' Strips the leading ", ": for example, ", color='Red'" becomes "color='Red'" before it
        ' goes into the SET clause.
        If Mid(SQLupdateC, 1, 1) = "," Then
            SQLupdateC = Mid(SQLupdateC, 3, Len(SQLupdateC) - 2)
        End If
        SQLexecute("UPDATE aircraft SET " & SQLupdateC & " WHERE tail='" & fixTic(TailNumber.Text) & "'")
        SQLupdateC = ""

        'Need to test whether this ACfile data has already been set for today...
        aircraftInfo = SQLquery("SELECT fid FROM ICS218 WHERE incident='" & fixTic(myMissionName) & "' AND incidentDate='" & MYSQLdate(cStart) & "' AND aircraft<>0 AND number='" & fixTic(TailNumber.Text) & "'")
        If dataEOF(aircraftInfo) Then
            ' SQLcommand (columns) and SQLcommand2 (values) grow in step, so each column added
            ' must be matched by exactly one value in the same position. The integer 1 becomes the
            ' text "1" and marks the row as an aircraft.
            SQLcommand = "aircraft"
            SQLcommand2 = 1

            SQLcommand &= ", number"
            SQLcommand2 &= ", '" & fixTic(TailNumber.Text) & "'"

            SQLcommand &= ", asset"
            SQLcommand2 &= ", '" & fixTic(TailNumber.Text) & "'"

            SQLcommand &= ", incident"
            SQLcommand2 &= ", '" & fixTic(myMissionName) & "'"

            SQLcommand &= ", incidentDate"
            SQLcommand2 &= ", '" & MYSQLdate(cStart) & "'"

            SQLcommand &= ", available"
            SQLcommand2 &= ", 1"

            SQLcommand &= ", model"
            SQLcommand2 &= ", '" & fixTic(ACtype.Text) & "'"

            ' Seats and radio call are added only when numeric; otherwise the column is left out
            ' of the insert.
            If IsNumeric(ACseats.Text) Then
                SQLcommand &= ", seats"
                SQLcommand2 &= ", '" & fixTic(ACseats.Text) & "'"
            End If

            If IsNumeric(CAPflight.Text) Then
                SQLcommand &= ", radioCall"
                SQLcommand2 &= ", '" & fixTic(CAPflight.Text) & "'"
            End If

            SQLcommand &= ", checkin"

            ' Check-in is converted to UTC before formatting; the lookup converts it back with
            ' ToLocalTime.
            SQLcommand2 &= ", '" & MYSQLdate(CDate(ACsignIn.Text).ToUniversalTime) & "'"

            ' Checkout is included only when the box holds a parseable date.
            If IsDate(ACsignOut.Text) Then
                SQLcommand &= ", checkout"
                SQLcommand2 &= ", '" & MYSQLdate(CDate(ACsignOut.Text).ToUniversalTime) & "'"
            End If

            SQLcommand &= ", stagingArea"
            SQLcommand2 &= ", '" & fixTic(vehLocation.Text) & "'"

            SQLcommand &= ", wing"
            SQLcommand2 &= ", '" & fixTic(Trim(WingID)) & "'"

            SQLcommand &= ", WMIRSwing"
            SQLcommand2 &= ", '" & fixTic(Trim(WingID)) & "'"

            SQLcommand &= ", homeBase"
            SQLcommand2 &= ", '" & fixTic(ACbase.Text) & "'"

            SQLcommand &= ", fid"
            ' fid is the current time as a UTC file-time tick count in 100-nanosecond units,
            ' written as text.
            SQLcommand2 &= ", '" & Now.ToFileTimeUtc.ToString & "'"
            SQLexecute("INSERT INTO ICS218 (" & SQLcommand & ") VALUES (" & SQLcommand2 & ")")
        Else
            ' Update path: sets corporate to 0 and ownerName to Null. Seats and radio call become
            ' Null when not numeric, so clearing a box clears the stored value.
            SQLupdateC = ""
            SQLupdateC = "model='" & fixTic(ACtype.Text) & "'"

            SQLupdateC &= ", corporate=" & 0
            SQLupdateC &= ", ownerName=Null"

            If IsNumeric(ACseats.Text) Then
                SQLupdateC &= ", seats='" & fixTic(ACseats.Text) & "'"
            Else
                SQLupdateC &= ", seats=Null"
            End If

            If IsNumeric(CAPflight.Text) Then
                SQLupdateC &= ", radioCall='" & fixTic(CAPflight.Text) & "'"
            Else
                SQLupdateC &= ", radioCall=Null"
            End If

            SQLupdateC &= ", checkin='" & MYSQLdate(CDate(ACsignIn.Text)) & "'"

            If IsDate(ACsignOut.Text) Then
                SQLupdateC &= ", checkout='" & MYSQLdate(CDate(ACsignOut.Text)) & "'"
            Else
                SQLupdateC &= ", checkout=Null"
            End If

            SQLupdateC &= ", stagingArea='" & fixTic(vehLocation.Text) & "'"

            SQLupdateC &= ", homeBase='" & fixTic(ACbase.Text) & "'"

            thisData = aircraftInfo.Tables(0).Rows(0)
            ' Updates the row using the same WHERE conditions as the existence check.
            SQLexecute("UPDATE ICS218 SET " & SQLupdateC & " WHERE incident='" & fixTic(myMissionName) & "' AND incidentDate='" & MYSQLdate(cStart) & "' AND aircraft<>0 AND number='" & fixTic(TailNumber.Text) & "'")
        End If

        'Need to update the aircraft database 
        Dim acfile As String = ""
        ' Second color write to the aircraft table. Because it runs after the first one, an empty
        ' color box ends as NULL rather than 'Unknown'.
        If ACcolor.Text <> "" Then
            acfile &= "color='" & fixTic(ACcolor.Text) & "'"
        Else
            acfile &= "color=NULL"
        End If
        SQLexecute("UPDATE aircraft SET " & acfile & " WHERE tail='" & fixTic(TailNumber.Text) & "'")


        'Forces the selected aircraft into the standard assets listing for this wing. If you edit it, it will show the wrong tail number there...
        aircraftInfo = SQLquery("SELECT id FROM iToolBoxAssets WHERE organization='" & fixTic(myOrganization) & "' AND state='" & fixTic(myWing) & "' AND assetID='" & fixTic(TailNumber.Text) & "'")
        If dataEOF(aircraftInfo) Then
            If MsgBox("This asset is not currently in your default asset listing for this orgainzation and wing. Do you want to add it to the list?", vbYesNo) = vbYes Then
                SQLcommand = "organization"
                SQLcommand2 = "'" & fixTic(myOrganization) & "'"

                SQLcommand &= ", state"
                SQLcommand2 &= ", '" & fixTic(Trim(WingID)) & " '"

                SQLcommand &= ", assetType"
                SQLcommand2 &= ", 'aircraft'"

                SQLcommand &= ", assetID"
                SQLcommand2 &= ", '" & fixTic(Trim(TailNumber.Text)) & " '"

                If CAPflight.Text <> "" Then
                    SQLcommand &= ", assetCallSign"
                    SQLcommand2 &= ", '" & fixTic(Trim(CAPflight.Text)) & " '"
                End If

                SQLcommand &= ", assetModel"
                SQLcommand2 &= ", '" & fixTic(Trim(ACtype.Text)) & " '"

                If ACbase.Text <> "" Then
                    ' A four-character base starting with K loses the K, so "KXYZ" becomes "XYZ".
                    ' This changes ACbase.Text itself, so the Assets steps below see the shortened
                    ' value.
                    If Len(ACbase.Text) = 4 And Mid(ACbase.Text, 1, 1) = "K" Then
                        ACbase.Text = Mid(ACbase.Text, 2, 3)
                    End If
                    SQLcommand &= ", homebase"
                    SQLcommand2 &= ", '" & fixTic(Trim(ACbase.Text)) & " '"

                    ' Latitude and longitude are copied from the PUBARPTS row whose ident matches
                    ' the base. They are appended as numeric text only when such a row exists.
                    aircraftInfo = SQLquery("Select * FROM PUBARPTS WHERE ident='" & fixTic(Trim(ACbase.Text)) & "'")
                    Dim Lat As Double = 0.0
                    Dim Lon As Double = 0.0
                    If Not dataEOF(aircraftInfo) Then
                        thisData = aircraftInfo.Tables(0).Rows(0)
                        Lat = thisData("latitude")
                        SQLcommand &= ", assetBaseLat"
                        SQLcommand2 &= ", " & Lat
                        Lon = thisData("Longitude")
                        SQLcommand &= ", assetBaseLong"
                        SQLcommand2 &= ", " & Lon
                    End If
                End If
                SQLexecute("INSERT INTO iToolBoxAssets (" & SQLcommand & ") VALUES (" & SQLcommand2 & ")")
            End If
        End If

        ' Editing a selected aircraft's information updates the information in the Asset table if it already exists...if not, it adds it.
        aircraftInfo = SQLquery("SELECT id FROM Assets WHERE organization='" & fixTic(myOrganization) & "' AND wing='" & fixTic(WingID) & "' AND assetID='" & fixTic(Trim(TailNumber.Text)) & "'")
        If dataEOF(aircraftInfo) Then ' does not exist in the table
            SQLcommand = "organization"
            SQLcommand2 = "'" & fixTic(myOrganization) & "'"

            SQLcommand &= ", wing"
            SQLcommand2 &= ", '" & fixTic(WingID) & " '"

            SQLcommand &= ", assetType"
            SQLcommand2 &= ", 'aircraft'"

            SQLcommand &= ", assetID"
            SQLcommand2 &= ", '" & fixTic(Trim(TailNumber.Text)) & " '"

            If CAPflight.Text <> "" Then
                SQLcommand &= ", assetCallSign"
                SQLcommand2 &= ", '" & fixTic(Trim(CAPflight.Text)) & " '"
            End If
            SQLcommand &= ", Model"
            SQLcommand2 &= ", '" & fixTic(Trim(ACtype.Text)) & " '"

            If ACbase.Text <> "" Then
                If Len(ACbase.Text) = 4 And Mid(ACbase.Text, 1, 1) = "K" Then
                    ACbase.Text = Mid(ACbase.Text, 2, 3)
                End If
                SQLcommand &= ", assethomebase"
                SQLcommand2 &= ", '" & fixTic(ACbase.Text) & " '"

                aircraftInfo = SQLquery("Select * FROM PUBARPTS WHERE ident='" & fixTic(ACbase.Text) & "'")
                Dim Lat As Double = 0.0
                Dim Lon As Double = 0.0
                If Not dataEOF(aircraftInfo) Then
                    thisData = aircraftInfo.Tables(0).Rows(0)
                    Lat = thisData("latitude")
                    SQLcommand &= ", latitude"
                    SQLcommand2 &= ", " & Lat
                    Lon = thisData("Longitude")
                    SQLcommand &= ", longitude"
                    SQLcommand2 &= ", " & Lon
                End If
            End If

            SQLexecute("INSERT INTO Assets (" & SQLcommand & ") VALUES (" & SQLcommand2 & ")")
        Else    'the asset exists in the table so require the user to select to edit it rather than just blanking the AssetID...
            ' The first column of the row is the id that the UPDATE below targets.
            Dim assetRowID As Object = aircraftInfo.Tables(0).Rows(0).Item(0)

            acfile = ""
            ' An empty flight box stores NULL as the call sign. An empty base leaves the stored
            ' base and coordinates as they were.
            If CAPflight.Text <> "" Then
                acfile &= "assetCallSign='" & fixTic(CAPflight.Text) & "'"
            Else
                acfile &= "assetCallSign=NULL"
            End If

            If ACbase.Text <> "" Then
                If Len(ACbase.Text) = 4 And Mid(ACbase.Text, 1, 1) = "K" Then
                    ACbase.Text = Mid(ACbase.Text, 2, 3)
                End If
                acfile &= ", " & "assethomebase='" & fixTic(ACbase.Text) & " '"

                aircraftInfo = SQLquery("Select * FROM PUBARPTS WHERE ident='" & fixTic(ACbase.Text) & "'")
                Dim Lat As Double = 0.0
                Dim Lon As Double = 0.0
                If Not dataEOF(aircraftInfo) Then
                    thisData = aircraftInfo.Tables(0).Rows(0)
                    Lat = thisData("latitude")
                    acfile &= ", latitude=" & Lat
                    Lon = thisData("Longitude")
                    acfile &= ", longitude=" & Lon
                End If
            End If

            SQLexecute("UPDATE Assets SET " & acfile & " WHERE id=" & assetRowID)


        End If
        ' Clears the form, tail included, and rebuilds the tail list so an asset just added to
        ' iToolBoxAssets shows up. The checked-in list is refreshed last.
        ClearAC(True)
        TailNumber.Items.Clear()
        aircraftInfo = SQLquery("SELECT assetID FROM iToolBoxAssets WHERE organization='" & fixTic(myOrganization) & "' AND state='" & fixTic(WingID) & "' AND (assetType='aircraft') GROUP BY assetID ORDER BY assetID")
        If Not dataEOF(aircraftInfo) Then
            For Each thisData In aircraftInfo.Tables(0).Rows
                TailNumber.Items.Add(thisData("assetID"))
            Next
        End If

        PeriodSelector_SelectedIndexChanged(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Public entry point that only delegates to checkACButtons.
    ''' </summary>
    Public Sub testACbuttons()
        checkACButtons()
    End Sub
    ''' <summary>
    ''' Enter is enabled only when tail, type, base, color and location are filled in and seats is
    ''' numeric; a blank color alone disables it. Out is enabled when existing218a holds a number
    ''' and a tail is present.
    ''' </summary>
    Public Sub checkACButtons()
        Dim EnterButtonEnabled As Boolean = True
        Dim OutButtonEnabled As Boolean = False
        If TailNumber.Text = "" Or ACtype.Text = "" Or ACbase.Text = "" Or ACcolor.Text = "" Or Not IsNumeric(ACseats.Text) _
            Or vehLocation.Text = "" Then EnterButtonEnabled = False

        If IsNumeric(existing218a.Text) And TailNumber.Text <> "" Then
            OutButtonEnabled = True
        End If

        ACenter.Enabled = EnterButtonEnabled
        ACout.Enabled = OutButtonEnabled
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        ' Aircraft mode: hides Panel1 and shows Panel2 at Panel1's position, so the two panels
        ' take turns in the same spot.
        If sender.checked = True Then
            RadioButton4.Checked = False
            Panel1.Visible = False
            Panel2.Visible = True
            Panel2.Top = Panel1.Top
            Panel2.Left = Panel1.Left
        Else
            ' Unchecking the aircraft button checks the vehicle button, so one mode stays active.
            RadioButton4.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Vehicle mode shows Panel1 and hides Panel2. Showing Panel1 raises its VisibleChanged
    ''' refresh.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        If sender.checked = True Then
            Panel1.Visible = True
            Panel2.Visible = False
        End If
    End Sub
    Private Sub Corpvehicleselector_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles vehSeats.KeyPress, vehCall.KeyPress, _
    vehScanner.KeyPress, vehRepeater.KeyPress, vehMedical.KeyPress, vehEncryption.KeyPress, vehDF.KeyPress, vehCheckOutTime.KeyPress, vehCheckInTime.KeyPress, vehType.KeyPress, vehNumber.KeyPress, vehNumber.KeyPress, vehModel.KeyPress, _
    vehMake.KeyPress, vehLocation.KeyPress, vehLicense.KeyPress, vehCAPradio.KeyPress, vehALE.KeyPress, vehState.KeyPress
        ' Enter disables and re-enables the focused box, which pushes focus off it so the
        ' LostFocus lookups run. Other keys pass through unchanged.
        If Char.IsControl(e.KeyChar) Then 'catches the control characters plus the Enter keys...
            If e.KeyChar = Chr(13) Then 'enter key...
                sender.Enabled = False : sender.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empties vehNumber's list, puts the license and state boxes and their labels at fixed
    ''' positions and tab order, and hides Panel4.
    ''' </summary>
    Private Sub Corpvehicleselector_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        vehNumber.Items.Clear()
        vehLicense.Left = 104 : vehLicense.Top = 85 : vehLicense.TabIndex = 3
        Label30.Left = 104 : Label30.Top = 69
        vehState.Left = 20 : vehState.Top = 85 : vehState.TabIndex = 2
        Label31.Left = 20 : Label31.Top = 68
        Panel4.Visible = False
    End Sub

    Private Sub vehNumber_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles vehNumber.GotFocus
        ' Snapshot for vehNumber_LostFocus change detection.
        lastEntry = vehNumber.Text
    End Sub

    ''' <summary>
    ''' Autocompletes vehNumber from its list. The search text is the part before the caret plus the
    ''' typed key: an exact match is tried first, then a prefix match. For example, with item
    ''' "ALPHA", typing L with the caret after "A" searches "AL", selects ALPHA and highlights
    ''' "PHA". e.Handled stops the key being inserted twice.
    ''' </summary>
    Private Sub vehNumber_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles vehNumber.KeyPress
        If Char.IsControl(e.KeyChar) Then 'catches the control characters plus the Enter keys...
            If e.KeyChar = Chr(13) Then 'enter key...
                vehNumber.Enabled = False : vehNumber.Enabled = True
            End If
        Else
            With vehNumber
                Dim searchString As String = .Text.Substring(0, .SelectionStart) & e.KeyChar
                Dim index As Integer = .FindStringExact(searchString)

                If index = -1 Then
                    index = .FindString(searchString)
                End If

                If index <> -1 Then
                    .SelectedIndex = index
                    .SelectionStart = searchString.Length
                    .SelectionLength = .Text.Length - .SelectionStart

                    e.Handled = True
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Shows the call sign box while vehCAPradio is checked. Focus jumps to it only if the checkbox
    ''' itself has focus, so checks set by a lookup do not move focus.
    ''' </summary>
    Private Sub vehCAPradio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vehCAPradio.CheckedChanged
        If sender.checked = True Then
            vehCall.Visible = True
            If vehCAPradio.Focused = True Then vehCall.Focus()
        Else
            vehCall.Visible = False
        End If
    End Sub

    Private Sub vehLicense_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles vehLicense.GotFocus
        lastEntry = sender.text
    End Sub

    Private Sub vehLicense_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles vehLicense.LostFocus
        ' Runs only when the license changed, the aircraft panel is hidden and the license is not
        ' empty.
        If lastEntry <> sender.text And Panel2.Visible = False And vehLicense.Text <> "" Then
            Dim vehInfo As DataSet = SQLquery("SELECT * FROM vehicles WHERE license='" & fixTic(vehLicense.Text) & "'")
            Dim thisData As DataRow
            If Not dataEOF(vehInfo) Then
                thisData = vehInfo.Tables(0).Rows(0)
                vehMake.Text = thisData("make").ToString
                vehType.Text = thisData("type").ToString
                vehModel.Text = thisData("model").ToString
                vehSeats.Text = thisData("seats").ToString
                vehState.Text = thisData("wing").ToString
                vehType.Text = thisData("Type").ToString

                vehMedical.Checked = False
                ' Bit columns count as checked when nonzero.
                If thisData("vehMedical") <> 0 Then vehMedical.Checked = True
                vehEncryption.Checked = False
                If thisData("vehencryption") <> 0 Then vehEncryption.Checked = True
                vehRepeater.Checked = False
                If thisData("vehRepeater") <> 0 Then vehRepeater.Checked = True
                vehScanner.Checked = False
                If thisData("vehScanner") <> 0 Then vehScanner.Checked = True
                vehDF.Checked = False
                If thisData("vehDF") <> 0 Then vehDF.Checked = True
                vehALE.Checked = False
                If thisData("vehALE") <> 0 Then vehALE.Checked = True
                vehCAPradio.Checked = False
                If thisData("vehCAPradio") <> 0 Then vehCAPradio.Checked = True
                vehCall.Text = thisData("callSign").ToString
            End If
            ' Default check-in of now, replaced if the vehicle already has a row for the incident
            ' date.
            vehCheckInTime.Text = Format(Now(), "HH:mm MM/dd/yy")
            ' Looks for an ICS218 row by asset, mission and Incident_Date. If one exists, its
            ' values override the master-table ones above and existing218b keeps a WHERE clause
            ' text for it.
            vehInfo = SQLquery("SELECT * FROM ICS218 WHERE asset='" & fixTic(vehLicense.Text) & "' AND incident='" & fixTic(myMissionName) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "'")
            If Not dataEOF(vehInfo) Then
                thisData = vehInfo.Tables(0).Rows(0)
                existing218b.Text = "asset='" & fixTic(vehLicense.Text) & "' AND incident='" & fixTic(incident_Number) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "'"
                vehMake.Text = thisData("vehmake").ToString
                vehModel.Text = thisData("model").ToString
                vehSeats.Text = thisData("seats").ToString
                vehType.Text = thisData("vehtype").ToString
                vehCall.Text = thisData("radiocall").ToString
                ' Stored check-in is converted back to local time for display.
                vehCheckInTime.Text = Format(CDate(thisData("checkIn")).ToLocalTime, "HH:mm MM/dd/yy")
                If IsDate(thisData("checkout")) Then vehCheckOutTime.Text = Format(CDate(thisData("checkout")).ToLocalTime, "HH:mm MM/dd/yy")
            End If
            ' Filling the checkboxes and seats above raises Veh_DatatChanged, so the flag is reset
            ' afterwards to leave only real user edits counted.
            vehDataChanged = False

            Panel1.Visible = True
        End If
    End Sub

    Private Sub vehNumber_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles vehNumber.LostFocus
        ' Uses the text before the first space as the vehicle id, so "1234 VAN" is looked up as
        ' "1234"; text without a space is used whole. The same id (leach) keys the ICS218 lookup
        ' below.
        If lastEntry <> sender.text Then
            Dim sqlcommand As String
            Dim leach As String = ""
            Dim vehIndex As Integer = InStr(vehNumber.Text, " ")
            If vehIndex > 0 Then
                sqlcommand = "SELECT * FROM vehicles WHERE cap_id='" & fixTic(Mid(vehNumber.Text, 1, vehIndex - 1)) & "'"
                leach = Mid(vehNumber.Text, 1, vehIndex - 1)
            Else
                sqlcommand = "SELECT * FROM vehicles WHERE cap_id='" & fixTic(vehNumber.Text) & "'"
                leach = vehNumber.Text
            End If

            Dim vehInfo As DataSet = SQLquery(sqlcommand)
            Dim thisData As DataRow

            If Not dataEOF(vehInfo) Then
                thisData = vehInfo.Tables(0).Rows(0)
                vehLicense.Text = thisData("license").ToString
                vehMake.Text = thisData("make").ToString
                vehType.Text = thisData("type").ToString
                vehModel.Text = thisData("model").ToString
                vehSeats.Text = thisData("seats").ToString
                vehState.Text = thisData("wing").ToString
                vehType.Text = thisData("Type").ToString

                vehMedical.Checked = False
                ' Here the bit columns are read through fixBit rather than compared with zero.
                If fixBit(thisData("vehMedical")) Then vehMedical.Checked = True
                vehEncryption.Checked = False
                If fixBit(thisData("vehencryption")) Then vehEncryption.Checked = True
                vehRepeater.Checked = False
                If fixBit(thisData("vehRepeater")) Then vehRepeater.Checked = True
                vehScanner.Checked = False
                If fixBit(thisData("vehScanner")) Then vehScanner.Checked = True
                vehDF.Checked = False
                If fixBit(thisData("vehDF")) Then vehDF.Checked = True
                vehALE.Checked = False
                If fixBit(thisData("vehALE")) Then vehALE.Checked = True
                vehCAPradio.Checked = False
                If fixBit(thisData("vehCAPradio")) Then vehCAPradio.Checked = True
                vehCall.Text = thisData("CALLSIGN").ToString
            End If
            vehCheckInTime.Text = Format(Now(), "HH:mm MM/dd/yy")
            sqlcommand = "SELECT * FROM ICS218 WHERE asset='" & fixTic(leach) & "' AND incident='" & fixTic(myMissionName) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "'"
            vehInfo = SQLquery(sqlcommand)
            If Not dataEOF(vehInfo) Then
                thisData = vehInfo.Tables(0).Rows(0)
                existing218b.Text = "asset='" & fixTic(leach) & "' AND incident='" & fixTic(incident_Number) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "'"
                vehMake.Text = thisData("vehmake").ToString
                vehModel.Text = thisData("model").ToString
                vehSeats.Text = thisData("seats").ToString
                vehType.Text = thisData("vehtype").ToString
                vehCall.Text = thisData("radiocall").ToString
                vehCheckInTime.Text = Format(thisData("checkIn"), "HH:mm MM/dd/yy")
                If IsDate(thisData("checkout")) Then vehCheckOutTime.Text = Format(thisData("checkout"), "HH:mm MM/dd/yy")
            End If
            ' Reset after the lookup for the same reason as in vehLicense_LostFocus.
            vehDataChanged = False
        End If
    End Sub

    ''' <summary>
    ''' Clears the vehicle fields and resets state to the trimmed WingID. vehDataChanged is cleared
    ''' last, because the clears themselves raise Veh_DatatChanged.
    ''' </summary>
    Private Sub vehCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vehCancel.Click
        vehLicense.Text = ""
        vehMake.Text = ""
        vehSeats.Text = ""
        vehState.Text = Trim(WingID)
        vehType.SelectedIndex = -1
        vehModel.Text = ""
        vehNumber.Text = ""
        availableSelector.SelectedIndex = -1

        vehMedical.Checked = False
        vehEncryption.Checked = False
        vehRepeater.Checked = False
        vehScanner.Checked = False
        vehDF.Checked = False
        vehALE.Checked = False
        vehCAPradio.Checked = False
        vehCall.Text = ""
        vehCheckInTime.Text = ""
        vehCheckOutTime.Text = ""
        existing218b.Text = ""
        vehDataChanged = False
    End Sub

    Private Sub vehEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vehEnter.Click
        Dim vStart As Date
        vStart = CDate(Mid(PeriodSelector.Text, 1, 16))
        vStart = DateAdd(DateInterval.Hour, ICPoffset, vStart)

        ' A blank check-in defaults to now.
        If vehCheckInTime.Text = "" Then vehCheckInTime.Text = Format(Now(), "HH:mm MM/dd/yy")

        'see if there are already aircraft in this file or not... save originalaircraft checked in status for later if edited...
        Dim SQLfile = "SELECT fid FROM ICS218 WHERE incident='" & fixTic(myMissionName) & "' AND incidentDate='" & MYSQLdate(vStart) & "' AND aircraft=0 AND number='" & fixTic(vehLicense.Text) & "'"
        Dim leach As String = vehLicense.Text

        ' An empty license is written as "UNKNOWN" in the number column, while leach keeps the
        ' original text for the asset column and the later keys.
        If vehLicense.Text = "" Then vehLicense.Text = leach
        If vehLicense.Text = "" Then vehLicense.Text = "UNKNOWN"

        Dim SQLcommand As String = ""
        Dim SQLcommand2 As String = ""

        Dim SQLupdateC As String = ""
        If dataEOF(SQLquery(SQLfile)) Then
            Dim optValue As Integer
            ' Loop runs exactly once.
            For optValue = 1 To 1
                SQLcommand = "aircraft"
                SQLcommand2 = 0

                SQLcommand &= ", number"
                SQLcommand2 &= ", '" & fixTic(vehLicense.Text) & "'"

                SQLcommand &= ", asset"
                SQLcommand2 &= ", '" & fixTic(leach) & "'"

                SQLcommand &= ", incident"
                SQLcommand2 &= ", '" & fixTic(myMissionName) & "'"

                SQLcommand &= ", incidentDate"
                SQLcommand2 &= ", '" & MYSQLdate(vStart) & "'"

                SQLcommand &= ", available"
                ' available is 1 only when the first availableSelector item is selected; any other
                ' choice, or none, gives 0.
                If availableSelector.SelectedIndex = 0 Then
                    SQLcommand2 &= ", 1"
                Else
                    SQLcommand2 &= ", 0"
                End If
                SQLcommand &= ", corporate"
                SQLcommand2 &= ", 0"

                SQLcommand &= ", model"
                SQLcommand2 &= ", '" & fixTic(vehModel.Text) & "'"

                If vehMedical.Checked = True Then
                    SQLcommand &= ", vehMedical"
                    SQLcommand2 &= ", " & 1
                End If

                ' Radio call is stored only when numeric.
                If IsNumeric(vehCall.Text) Then
                    SQLcommand &= ", radiocall"
                    SQLcommand2 &= ", '" & fixTic(vehCall.Text) & "'"
                End If

                If vehMake.Text <> "" Then
                    SQLcommand &= ", vehMake"
                    SQLcommand2 &= ", '" & fixTic(vehMake.Text) & "'"
                End If

                If vehType.Text <> "" Then
                    SQLcommand &= ", vehType"
                    SQLcommand2 &= ", '" & fixTic(vehType.Text) & "'"
                End If

                If IsNumeric(vehSeats.Text) Then
                    SQLcommand &= ", seats"
                    SQLcommand2 &= ", '" & fixTic(vehSeats.Text) & "'"
                End If

                SQLcommand &= ", checkin"

                SQLcommand2 &= ", '" & MYSQLdate(CDate(vehCheckInTime.Text).ToUniversalTime) & "'"

                If IsDate(vehCheckOutTime.Text) Then
                    SQLcommand &= ", checkout"
                    SQLcommand2 &= ", '" & MYSQLdate(CDate(vehCheckOutTime.Text).ToUniversalTime) & "'"
                End If

                If vehState.Text <> "" Then
                    SQLcommand &= ", state"
                    SQLcommand2 &= ", '" & fixTic(vehState.Text) & "'"
                End If

                SQLcommand &= ", stagingArea"
                SQLcommand2 &= ", '" & fixTic(vehLocation.Text) & "'"

                SQLcommand &= ", wing"
                SQLcommand2 &= ", '" & fixTic(Trim(WingID)) & "'"

                SQLcommand &= ", WMIRSwing"
                SQLcommand2 &= ", '" & fixTic(Trim(WingID)) & "'"

                SQLcommand &= ", fid"
                SQLcommand2 &= ", '" & Now.ToFileTimeUtc.ToString & "'"

                SQLexecute("INSERT INTO ICS218 (" & SQLcommand & ") VALUES (" & SQLcommand2 & ")")

                ' If the license is not yet in Assets under any organization or wing, it is added
                ' as a Vehicle with status 'Staging'.
                If dataEOF(SQLquery("SELECT assetID FROM Assets WHERE assetID='" & fixTic(vehLicense.Text) & "'")) Then
                    SQLcommand = "assetID"
                    SQLcommand2 = "'" & fixTic(vehLicense.Text) & "'"

                    SQLcommand &= ", assetType"
                    SQLcommand2 &= ", 'Vehicle'"

                    SQLcommand &= ", model"
                    SQLcommand2 &= ", '" & fixTic(vehModel.Text) & "'"

                    SQLcommand &= ", assetCallSign"
                    SQLcommand2 &= ", '" & fixTic(vehCall.Text) & "'"

                    SQLcommand &= ", Assetstatus"
                    SQLcommand2 &= ", 'Staging'"

                    SQLcommand &= ", wing"
                    SQLcommand2 &= ", '" & fixTic(WingID) & "'"

                    SQLcommand &= ", organization"
                    SQLcommand2 &= ", '" & fixTic(myOrganization) & "'"

                    SQLexecute("INSERT INTO Assets (" & SQLcommand & ") VALUES (" & SQLcommand2 & ")")

                End If
            Next
        Else    'so this is an update instead of an insert action
            ' Update path: empty text boxes set their columns to Null, and the row is matched on
            ' leach as number.
            SQLupdateC = "Available="
            If availableSelector.SelectedIndex = 0 Then
                SQLupdateC &= "1"
            Else
                SQLupdateC &= "0"
            End If

            If vehMake.Text <> "" Then
                SQLupdateC &= ", vehMake='" & fixTic(vehMake.Text) & "'"
            Else
                SQLupdateC &= ", vehMake=Null"
            End If

            If vehType.Text <> "" Then
                SQLupdateC &= ", vehType='" & fixTic(vehType.Text) & "'"
            Else
                SQLupdateC &= ", vehType=Null"
            End If

            If vehModel.Text <> "" Then
                SQLupdateC &= ", model='" & fixTic(vehModel.Text) & "'"
            Else
                SQLupdateC &= ", model=Null"
            End If

            SQLupdateC &= ", ownerName=Null"

            If IsNumeric(vehSeats.Text) Then
                SQLupdateC &= ", seats='" & fixTic(vehSeats.Text) & "'"
            Else
                SQLupdateC &= ", seats=Null"
            End If

            If vehCall.Text <> "" Then
                SQLupdateC &= ", radioCall='" & fixTic(vehCall.Text) & "'"
            Else
                SQLupdateC &= ", radioCall=Null"
            End If

            SQLupdateC &= ", stagingArea='" & fixTic(vehLocation.Text) & "'"

            SQLupdateC &= ", state='" & fixTic(vehState.Text) & "'"

            SQLexecute("UPDATE ICS218 SET " & SQLupdateC & " WHERE incident='" & fixTic(myMissionName) & "' AND incidentDate='" & MYSQLdate(vStart) & "' AND aircraft=0 AND number='" & fixTic(leach) & "'")
        End If

        ' The vehicles master table is written only when a tracked vehicle field changed.
        If vehDataChanged = True Then
            SQLupdateC = ""
            SQLcommand = ""
            SQLcommand2 = ""
            SQLcommand = "license"
            SQLcommand2 = "'" & fixTic(leach) & "'"

            SQLcommand &= ", type"
            SQLcommand2 &= ", '" & fixTic(vehType.Text) & "'"

            SQLcommand &= ", corporate"
            SQLcommand2 &= ", " & 0


            ' SQLupdateC starts with ", " because every piece is added with a leading comma; the
            ' first two characters are stripped below before use.
            SQLupdateC &= ", vehMedical=" & checkedValue(vehMedical.Checked.ToString) & ""
            SQLcommand &= ", vehMedical"
            SQLcommand2 &= ", " & checkedValue(vehMedical.Checked.ToString) & ""

            SQLupdateC &= ", vehEncryption=" & checkedValue(vehEncryption.Checked.ToString) & ""
            SQLcommand &= ", vehEncryption"
            SQLcommand2 &= ", " & checkedValue(vehEncryption.Checked.ToString) & ""

            SQLupdateC &= ", vehRepeater=" & checkedValue(vehRepeater.Checked.ToString) & ""
            SQLcommand &= ", vehRepeater"
            SQLcommand2 &= ", " & checkedValue(vehRepeater.Checked.ToString) & ""

            SQLupdateC &= ", vehScanner=" & checkedValue(vehScanner.Checked.ToString) & ""
            SQLcommand &= ", vehScanner"
            SQLcommand2 &= ", " & checkedValue(vehScanner.Checked.ToString) & ""

            SQLupdateC &= ", vehDF=" & checkedValue(vehDF.Checked.ToString) & ""
            SQLcommand &= ", vehDF"
            SQLcommand2 &= ", " & checkedValue(vehDF.Checked.ToString) & ""

            SQLupdateC &= ", vehALE=" & checkedValue(vehALE.Checked.ToString) & ""
            SQLcommand &= ", vehALE"
            SQLcommand2 &= ", " & checkedValue(vehALE.Checked.ToString) & ""

            SQLupdateC &= ", vehCAPradio=" & checkedValue(vehCAPradio.Checked.ToString) & ""
            SQLcommand &= ", vehCAPradio"
            SQLcommand2 &= ", " & checkedValue(vehCAPradio.Checked.ToString) & ""

            If vehCall.Visible = True And vehCall.Text <> "" Then
                SQLupdateC &= ", callsign='" & fixTic(vehCall.Text) & "'"
                SQLcommand &= ", callsign"
                SQLcommand2 &= ", '" & fixTic(vehCall.Text) & "'"
            End If

            ' A non-numeric seats value sets Null on update but leaves the column out of an
            ' insert.
            If IsNumeric(vehSeats.Text) Then
                SQLupdateC &= ", seats='" & fixTic(vehSeats.Text) & "'"
                SQLcommand &= ", seats"
                SQLcommand2 &= ", '" & fixTic(vehSeats.Text) & "'"
            Else
                SQLupdateC &= ", seats=Null"
            End If

            SQLupdateC &= ", wing='" & fixTic(vehState.Text) & "'"
            SQLcommand &= ", wing"
            SQLcommand2 &= ", '" & fixTic(vehState.Text) & "'"

            If Mid(SQLupdateC, 1, 2) = ", " Then
                SQLupdateC = Mid(SQLupdateC, 3, Len(SQLupdateC) - 2)
            End If

            If Mid(SQLcommand, 1, 2) = ", " Then
                SQLcommand = Mid(SQLcommand, 3, Len(SQLcommand) - 2)
            End If
            If Mid(SQLcommand2, 1, 2) = ", " Then
                SQLcommand2 = Mid(SQLcommand2, 3, Len(SQLcommand2) - 2)
            End If

            ' fid goes only into the insert lists, after the stripping, so the UPDATE text never
            ' carries it.
            SQLcommand &= ", fid"
            SQLcommand2 &= ", '" & Now.ToFileTimeUtc.ToString & "'"
            ' Upserts on license: the row is updated if the license exists, otherwise inserted.
            If Not dataEOF(SQLquery("SELECT license FROM vehicles WHERE license='" & fixTic(leach) & "'")) Then
                SQLexecute("UPDATE vehicles SET " & SQLupdateC & " WHERE license='" & fixTic(leach) & "'")
            Else
                SQLexecute("INSERT INTO vehicles (" & SQLcommand & ") VALUES (" & SQLcommand2 & ")")
            End If
            ' When internetAvailable is set, the write is repeated with "=True" and "=False"
            ' replaced by "=1" and "=0", and the update is also restricted to the trimmed WingID.
            If internetAvailable Then
                If Not dataEOF(SQLquery("SELECT license FROM vehicles WHERE license='" & fixTic(leach) & "'")) Then
                    SQLexecute(("UPDATE vehicles SET " & SQLupdateC & " WHERE license='" & fixTic(leach) & "' AND wing='" & fixTic(Trim(WingID)) & "'").Replace("=True", "=1").Replace("=False", "=0"))
                Else
                    SQLexecute(("INSERT INTO vehicles (" & SQLcommand & ") VALUES (" & SQLcommand2 & ")").Replace("=True", "=1").Replace("=False", "=0"))
                End If
            End If
        End If
        ' Clears the vehicle fields and refreshes the checked-in list for the period.
        vehCancel_Click(Nothing, Nothing)
        PeriodSelector_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Deletes the ICS218 rows for each asset checked in the DeleteAsset dialog. The number is the
    ''' trimmed text before " - ", so "N123AB - C172" becomes "N123AB"; items without " - " are
    ''' skipped. Rows are matched on number, trimmed WingID, mission and Incident_Date.
    ''' </summary>
    Private Sub SelectedVehicleaircraftToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectedVehicleaircraftToolStripMenuItem.Click
        Dim ICS218SelectedDelete As New DeleteAsset

        'a reasonably easy way to select. Since there are so few aircraft and vehicles checked out per mission, I'll fill a listbox with the selector
        ' then pass the values to it and you can mark which ones you want to remove...

        If ICS218SelectedDelete.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim Iteration As Integer
            Dim newValue As String
            Dim testIndex As Integer
            For Iteration = 0 To ICS218SelectedDelete.checkList.CheckedItems.Count - 1
                newValue = ICS218SelectedDelete.checkList.CheckedItems(Iteration)
                testIndex = InStr(newValue, " - ")
                If testIndex > 0 Then ' We have a selected Asset to remove
                    newValue = Trim(Mid(newValue, 1, testIndex - 1))
                    executeOnOpenMissions("DELETE FROM ICS218 WHERE number='" & fixTic(newValue) & "' AND wing='" & fixTic(Trim(WingID)) & "' AND incident='" & fixTic(myMissionName) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "'")
                End If
            Next Iteration
        End If
    End Sub

    ''' <summary>
    ''' Opens the selector with title and label set for the current mode; nothing is read back from
    ''' the dialog here.
    ''' </summary>
    Private Sub VehicleInfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VehicleInfoToolStripMenuItem.Click
        Dim VehicleSelector As New vehicleselect
        VehicleSelector.Text = If(RadioButton4.Checked, "Vehicle License Selector", "Aircraft Selector")
        VehicleSelector.Label1.Text = If(RadioButton4.Checked, "Select a Vehicle License", "Select an Aircraft Tail")
        VehicleSelector.ShowDialog()
    End Sub
    ''' <summary>
    ''' Enter needs make, model, type, license, state and location filled in and numeric seats. Out
    ''' needs existing218a to hold a number and a license to be present.
    ''' </summary>
    Public Sub checkVehButtons()
        Dim EnterButtonEnabled As Boolean = True
        Dim OutButtonEnabled As Boolean = False
        If vehMake.Text = "" Or vehModel.Text = "" Or vehType.Text = "" Or vehLicense.Text = "" Or vehState.Text = "" Or Not IsNumeric(vehSeats.Text) _
            Or vehLocation.Text = "" Then EnterButtonEnabled = False

        If IsNumeric(existing218a.Text) And vehLicense.Text <> "" Then
            OutButtonEnabled = True
        End If
        vehEnter.Enabled = EnterButtonEnabled
        vehSignOut.Enabled = OutButtonEnabled
    End Sub
    Private Sub Veh_DatatChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vehMedical.CheckedChanged, _
        vehDF.CheckedChanged, vehRepeater.CheckedChanged, vehScanner.CheckedChanged, vehALE.CheckedChanged, vehEncryption.CheckedChanged, vehCAPradio.CheckedChanged, vehSeats.TextChanged, vehCall.TextChanged
        ' Any change to these checkboxes, seats or call sign marks the vehicle master data for
        ' saving.
        vehDataChanged = True
    End Sub

    Private Sub vehSignOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vehSignOut.Click
        ' Stamps now as checkout and writes it straight to the row for this license, mission and
        ' Incident_Date, then clears the vehicle fields.
        vehCheckOutTime.Text = Format(Now(), "HH:mm MM/dd/yyyy")
        SQLexecute("UPDATE ICS218 SET checkout='" & MYSQLdate(vehCheckOutTime.Text) & "' WHERE incidentDate='" & MYSQLdate(Incident_Date) & "' AND number='" & fixTic(vehLicense.Text) & "' AND incident='" & fixTic(myMissionName) & "'")
        vehCancel_Click(Nothing, Nothing)
    End Sub

    Private Sub vehMake_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles vehMake.KeyPress
        ' Same Enter handling as Corpvehicleselector_KeyPress, which also handles
        ' vehMake.KeyPress.
        If Char.IsControl(e.KeyChar) Then 'catches the control characters plus the Enter keys...
            If e.KeyChar = Chr(13) Then 'enter key...
                sender.Enabled = False : sender.Enabled = True
            End If
        End If
    End Sub

    Private Sub vehiclesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vehiclesToolStripMenuItem.Click
        Dim vStart As Date
        vStart = CDate(Mid(PeriodSelector.Text, 1, 16))
        vStart = DateAdd(DateInterval.Hour, ICPoffset, vStart)

        Dim cFilename As String
        ' False asks for the vehicle report. Unlike the aircraft print, a failure to open the file
        ' is not caught here.
        cFilename = PrintICS218(vehLocation.Text, myMissionName, False, vStart)
        Process.Start(cFilename)
    End Sub

    Private Sub vehCheckInTime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vehCheckInTime.TextChanged
    End Sub
    Private Sub vehCheckInTime_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vehCheckInTime.Resize
        ' A check-in box that does not hold a date is filled with now whenever it is resized.
        If Not IsDate(sender.text) Then
            sender.text = CStr(Format(Now(), "MM/dd/yyyy HH:mm"))
        End If
    End Sub

    Private Sub vehLocation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vehLocation.SelectedIndexChanged
        ' Choosing "New ..." asks for a name. A non-empty name is uppercased, saved as an 'SA'
        ' facility for this mission and wing, and added to and selected in the combo, so later
        ' FillFacilities calls list it. An empty answer leaves "New ..." as the text.
        If vehLocation.Text = "New ..." Then
            Dim newName As String = InputBox("Enter the name of the new facility")
            If newName <> "" Then
                SQLexecute("INSERT INTO Facilities (incident, wing,facilityName, facilityType) VALUES ('" & fixTic(myMissionName) & "', '" & fixTic(WingID) & "','" & fixTic(UCase(newName)) & "', 'SA')")
                vehLocation.Items.Add(UCase(newName))
                vehLocation.Text = UCase(newName)
            End If
        End If

    End Sub

    Private Sub vehLocation_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles vehLocation.LostFocus
        Dim bLatitude As String = ""
        Dim bLongitude As String = ""
        Dim thisBase As DataSet = SQLquery("SELECT facilityCloudName, facilityCloudUserName FROM Facilities WHERE incident='" & fixTic(myMissionName) & "' AND facilityName='" & fixTic(vehLocation.Text) & "'")
        ' Runs only when the staging area exists for this mission and has an empty
        ' facilityCloudName. AndAlso keeps the row access from running on an empty result.
        If Not dataEOF(thisBase) AndAlso thisBase.Tables(0).Rows(0)("FacilityCloudName").ToString = "" Then
            ' The second InputBox argument is the dialog title, not a default value.
            bLatitude = InputBox("Please enter the latitude of this staging area in the form of DD.dddddd (i.e., 42.12345).", "0")
            bLongitude = InputBox("Please enter the longitude of this staging area in the form of DDD.dddddd (i.e., 113.12345).", "0")
            ' Both coordinates must be numeric; otherwise the user is warned, the vehicle fields
            ' are cleared and nothing is stored.
            If Not IsNumeric(bLatitude) Or Not IsNumeric(bLongitude) Then
                MsgBox("This Asset cannot be entered without the coordinates of the staging area. You will have to try again when you hve the coordinates.")
                vehCancel_Click(Nothing, Nothing)
                Exit Sub
            Else
                ' Latitude is stored in facilityCloudName and longitude in facilityCloudUserName,
                ' so a later visit finds the name filled and does not prompt again.
                SQLexecute("UPDATE Facilities SET facilityCloudName='" & fixTic(bLatitude) & "', facilityCloudUserName='" & fixTic(bLongitude) & "' WHERE incident='" & fixTic(myMissionName) & "' AND facilityName='" & fixTic(vehLocation.Text) & "'")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the checked-in list for the chosen period. Load, both Enter handlers and
    ''' Panel1_VisibleChanged also call it directly with Nothing arguments.
    ''' </summary>
    Private Sub PeriodSelector_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PeriodSelector.SelectedIndexChanged
        Dim cStart As Date
        Dim ICS218file As DataSet
        Dim thisData As DataRow
        Dim leach2 As Integer
        Dim cREnd As Date

        If PeriodSelector.Text <> "" Then
            cStart = CDate(Mid(PeriodSelector.Text, 1, 16))
            cStart = DateAdd(DateInterval.Hour, ICPoffset, cStart)
            ICS218file = Nothing : thisData = Nothing
            If PeriodSelector.Text <> "" Then
                ' Both lists are emptied first, so the list for the inactive mode is left blank.
                CheckedIn.Text = ""
                VehCheckedIn.Text = ""
                ' The end of the period is parsed from the text after " to ".
                leach2 = InStr(PeriodSelector.Text, " to ")
                cREnd = CDate(Mid(PeriodSelector.Text, leach2 + 4, Len(PeriodSelector.Text) - 4))

                ' Aircraft mode lists numbers with aircraft=1 in CheckedIn; vehicle mode lists
                ' aircraft=0 numbers in VehCheckedIn. GROUP BY lists each number once per line.
                If RadioButton3.Checked = True Then
                    ICS218file = SQLquery("SELECT number FROM ICS218 where aircraft=1 AND incidentDate='" & MYSQLdate(cStart) & "' AND incident='" & fixTic(myMissionName) & "'  GROUP BY number ORDER BY number")
                    Application.DoEvents()
                    If Not dataEOF(ICS218file) Then
                        For Each thisData In ICS218file.Tables(0).Rows
                            Application.DoEvents()
                            CheckedIn.Text &= thisData("number") & vbCrLf
                        Next
                    End If
                Else
                    ICS218file = SQLquery("SELECT number FROM ICS218 where aircraft=0 AND incidentDate='" & MYSQLdate(cStart) & "' AND incident='" & fixTic(myMissionName) & "' GROUP BY number ORDER BY number")
                    Application.DoEvents()
                    If Not dataEOF(ICS218file) Then
                        For Each thisData In ICS218file.Tables(0).Rows
                            Application.DoEvents()
                            VehCheckedIn.Text &= thisData("number") & vbCrLf
                        Next
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub ACout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ACout.Click
        ' Only fills the sign-out box; the checkout is stored when ACenter_Click saves the row.
        ACsignOut.Text = Format(Now(), "MM/dd/yyyy HH:mm")
    End Sub

    Private Sub ACcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ACcancel.Click
        ClearAC(True)
    End Sub

    ''' <summary>
    ''' Runs on every show or hide of Panel1, including from ClearAC and the mode buttons: it resets
    ''' availableSelector to "Yes" and refreshes the checked-in list.
    ''' </summary>
    Private Sub Panel1_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel1.VisibleChanged
        availableSelector.Text = "Yes"
        PeriodSelector_SelectedIndexChanged(Nothing, Nothing)
        Exit Sub

    End Sub

    Private Sub ACsignOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ACsignOut.Click
        ' Clicking the sign-out box stamps now and writes the checkout immediately to the row for
        ' this tail, mission and Incident_Date, then clears the form through ACcancel_Click.
        ACsignOut.Text = Format(Now(), "HH:mm MM/dd/yyyy")

        SQLexecute("UPDATE ICS218 SET checkout='" & MYSQLdate(ACsignOut.Text) & "' WHERE incidentDate='" & MYSQLdate(Incident_Date) & "' AND number='" & fixTic(TailNumber.Text) & "' AND incident='" & fixTic(myMissionName) & "'")
        ACcancel_Click(Nothing, Nothing)
    End Sub

End Class
