''' <summary>
''' Records where an incident asset is. On load it fills the AssetID list with callsigns already in
''' SortieList for the current incident. When a callsign is entered, it finds the asset's assetID
''' and lists that asset's sorties; an unknown callsign opens AssetDetailEntry and inserts a new
''' Assets row. A sortie number not yet in sortieList for the incident is inserted as a new sortie,
''' which needs the asset lookup, so AssetID must hold a known callsign first. The handlers share
''' the globals Incident_Date, incident_Numbers, myOrganization and WingID.
''' </summary>
Public Class AssetLocationTool
    Private Sub Aircraft_CheckedChanged(sender As Object, e As EventArgs)

        AssetID.Items.Clear()
    End Sub

    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles Enroute.CheckedChanged

        ' sender is typed Object, so Checked is read late-bound; the event fires on both check and
        ' uncheck, and only the newly checked button acts.
        If sender.checked Then
            Panel1.Visible = True
            Panel1.BringToFront()
        End If
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles ATA.CheckedChanged

        If sender.checked Then
            Panel1.Visible = False
            Panel1.BringToFront()
        End If
    End Sub

    Private Sub AssetLocationTool_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim SQL As String = ""

        Panel1.BringToFront()
        Me.Left = 100
        Me.Top = 50
        ' Shows the incident date month-first, for example 03/05/yyyy for the fifth of March.
        eventDate.Text = Format(Incident_Date, "MM/dd/yyyy")
        Dim ds As DataSet = Nothing
        Dim dRow As DataRow = Nothing
        AssetID.Items.Clear()
        ' GROUP BY gives one row per callsign, so a callsign flown on several sorties appears once
        ' in the list.
        SQL = "SELECT callsign FROM SortieList WHERE " & fixIncidentNumbers("incident") & " " & "GROUP BY callsign"
        ds = SQLquery(SQL)
        ' An empty result leaves the list empty rather than touching Tables(0).
        If Not dataEOF(ds) Then
            For Each dRow In ds.Tables(0).Rows
                AssetID.Items.Add(dRow.Item("callsign"))
            Next
        End If
        ' Keeps the form above others; AssetID_LostFocus turns this off before showing
        ' AssetDetailEntry and does not turn it back on.
        Me.TopMost = True
    End Sub

    Private Sub EventTime_LostFocus(sender As Object, e As EventArgs) Handles EventTime.LostFocus
        ' convertTime's result goes through CDate and is shown as 24-hour HH:mm, so an entry read
        ' as quarter past two in the afternoon displays 14:15.
        EventTime.Text = Format(CDate(convertTime(EventTime.Text, "1/1/1950")), "HH:mm")
    End Sub


    Private Sub AssetID_LostFocus(sender As Object, e As EventArgs) Handles AssetID.LostFocus
        Dim ds As DataSet = Nothing
        Dim dRow As DataRow = Nothing
        Dim SQL As String = ""

        '
        ' Check for improper callsign
        '
        If AssetID.Text = "" Then Exit Sub
        '
        ' Force a uppercase call sign
        '
        AssetID.Text = UCase(AssetID.Text)
        '
        ' Now check out the database file that Historical matches to.
        '
        WMIRSsortie.Items.Clear()
        ' The lookup is scoped to this organization. The returned assetID is matched below against
        ' sortieList.TailNo.
        SQL = "SELECT assetID FROM Assets WHERE organization=" & "'" & fixTic(myOrganization) & "' AND assetCallSign=" & "'" & fixTic(AssetID.Text) & "'"
        ds = SQLquery(SQL)
        '
        ' OK so we found the record that has this asset ID
        '
        If Not dataEOF(ds) Then
            '
            ' So lets use the asset tail number to get the current
            ' sortie number out of this event. Set the combobox for
            ' the sortie number
            '
            SQL = "SELECT sortieNumber FROM sortieList WHERE TailNo='" & fixTic(ds.Tables(0).Rows(0).Item(0).ToString()) & "' AND " & fixIncidentNumbers("Incident") & " ORDER BY sortieNumber DESC"
            ' Sorties are listed in descending sortieNumber order.
            ds = SQLquery(SQL)
            If Not dataEOF(ds) Then
                For Each dRow In ds.Tables(0).Rows
                    WMIRSsortie.Items.Add(dRow.Item("sortieNumber"))
                Next
            Else
                ' A known asset with no sorties in this incident opens SortieManager modally and
                ' leaves WMIRSsortie empty.
                Dim dialogue As New SortieManager : dialogue.ShowDialog()
                Exit Sub
            End If
        Else
            '
            ' OK so we have an asset ID that we do not 
            ' recognize. Lets bring up the AssetDetail form
            ' and get the information on the asset.
            '
Newrecord:
            ' Each pass of the retry loop builds a fresh dialog and prefills both callSign and
            ' assetID with the typed callsign.
            Dim dialogue As New AssetDetailEntry
            dialogue.callSign.Text = AssetID.Text
            Me.TopMost = False
            dialogue.TopMost = True
            dialogue.assetID.Text = AssetID.Text
            ' Any result other than OK skips the insert and jumps to clear AssetID.
            If dialogue.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                GoTo Not_new
            End If
            ' assetID, wing, assetType, model and homeBase are required; latitude and longitude
            ' are not, and non-numeric values are replaced by 0.
            Dim ok As Boolean = True
            If dialogue.assetID.Text = "" Then
                ok = False
            End If

            If dialogue.wing.Text = "" Then
                ok = False
            End If

            If dialogue.assetType.Text = "" Then
                ok = False
            End If

            If dialogue.model.Text = "" Then
                ok = False
            End If

            If dialogue.homeBase.Text = "" Then
                ok = False
            End If

            If Not IsNumeric(dialogue.latitude.Text) Then
                dialogue.latitude.Text = 0
            End If

            If Not IsNumeric(dialogue.longitude.Text) Then
                dialogue.longitude.Text = 0
            End If
            If ok Then
                GoTo add
            End If
            ' Disposes this dialog and loops back to show a new one, until every required box is
            ' filled or the user cancels.
            MsgBox("You did not make an entry into one or more of the boxes  Try again.")
            dialogue.Dispose()
            GoTo Newrecord
add:
            ' Removes any earlier row for this organization, callsign and global WingID, so that
            ' saving the same asset again replaces it.
            SQLexecute("DELETE FROM Assets WHERE organization=" & "'" & fixTic(myOrganization) & "' AND assetCallSign='" & fixTic(AssetID.Text) & "' AND wing='" & fixTic(WingID) & "'")

            ' Column names and values are built in step. alias reuses the assetID value, assetBase
            ' reuses homeBase, and latitude and longitude are stored as quoted strings.
            Dim sqlA As String = "AssetCallSign"
            Dim sqlB As String = "'" & fixTic(dialogue.callSign.Text) & "'"
            sqlA = sqlA & ", assetID"
            sqlB = sqlB & ", '" & fixTic(dialogue.assetID.Text) & "'"
            sqlA = sqlA & ", alias"
            sqlB = sqlB & ", '" & fixTic(dialogue.assetID.Text) & "'"
            sqlA = sqlA & ", wing"
            sqlB = sqlB & ", '" & fixTic(dialogue.wing.Text) & "'"
            sqlA = sqlA & ", assetType"
            sqlB = sqlB & ", '" & fixTic(dialogue.assetType.Text) & "'"
            sqlA = sqlA & ", model"
            sqlB = sqlB & ", '" & fixTic(dialogue.model.Text) & "'"
            sqlA = sqlA & ", assetHomeBase"
            sqlB = sqlB & ", '" & fixTic(dialogue.homeBase.Text) & "'"
            sqlA = sqlA & ", assetBase"
            sqlB = sqlB & ", '" & fixTic(dialogue.homeBase.Text) & "'"
            sqlA = sqlA & ", latitude"
            sqlB = sqlB & ", '" & fixTic(dialogue.latitude.Text) & "'"
            sqlA = sqlA & ", longitude"
            sqlB = sqlB & ", '" & fixTic(dialogue.longitude.Text) & "'"
            sqlA = sqlA & ", organization"
            sqlB = sqlB & ", '" & fixTic(myOrganization) & "'"
            sqlA = sqlA & ", Assetstatus"
            sqlB = sqlB & ", 'Active'"
            SQLexecute("INSERT INTO Assets (" & sqlA & ") VALUES (" & sqlB & ")")
            GoTo Done
Not_new:
            AssetID.Text = ""
Done:
            ' Both the saved and the cancelled paths end here. AssetID is cleared either way, so
            ' the user re-enters the callsign to load its sorties.
            dialogue.Dispose()
            AssetID.Text = ""
        End If

    End Sub



    Private Sub EventTime_GotFocus(sender As Object, e As EventArgs) Handles EventTime.GotFocus
        ' Prefills the current time only when the box is empty, so an existing entry is kept.
        If EventTime.Text = "" Then EventTime.Text = Format(Now, "HH:mm")
    End Sub


    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub


    Private Sub LatDegrees_LostFocus(sender As Object, e As EventArgs) Handles LatDegrees.LostFocus
        ' readDegree receives the degree box together with its matching minutes box; the longitude
        ' handler below does the same.
        readDegree(LatDegrees, LatMinutes)
    End Sub

    Private Sub LongDegrees_LostFocus(sender As Object, e As EventArgs) Handles LongDegrees.LostFocus
        readDegree(LongDegrees, LongMinutes)
    End Sub


    Private Sub WMIRSsortie_LostFocus(sender As Object, e As EventArgs) Handles WMIRSsortie.LostFocus
        Dim sqlA As String = ""
        Dim sqlB As String = ""
        '
        ' WMIRS used to screw up case
        '
        sender.text = UCase(sender.text)
        ' Uppercasing runs before the empty check; an empty sortie number adds nothing.
        If sender.text = "" Then Exit Sub
        '
        ' Look up the sortie number and incident number and see if it already exists.
        '
        Dim ds As DataSet = SQLquery("SELECT id, incident FROM sortieList WHERE " & fixIncidentNumbers("Incident") & " AND sortieNumber='" & fixTic(WMIRSsortie.Text) & "'")
        ' A match in any of the incident's numbers means the sortie exists, so nothing is
        ' inserted.
        If Not dataEOF(ds) Then Exit Sub
        '
        ' OK its empty so this must be a new sortie. SO we have to find or create it in the database
        '
        sqlA = "wing"
        sqlB = "'" & fixTic(WingID) & "'"
        sqlA = sqlA & ", incident"
        ' New sorties are filed under the first incident number. sortieDate is Incident_Date at
        ' midnight in yyyy-MM-dd form.
        sqlB = sqlB & ", '" & fixTic(incident_Numbers(0)) & "'"
        sqlA = sqlA & ", sortieNumber"
        sqlB = sqlB & ", '" & fixTic(WMIRSsortie.Text) & "'"
        sqlA = sqlA & ", sortieDate"
        sqlB = sqlB & ", '" & Format(Incident_Date, "yyyy-MM-dd 00:00:00.0") & "'"
        sqlA = sqlA & ", sortieType"
        sqlB = sqlB & ", 'Unknown'"
        '
        ' In creating an additional sortie we also need to get the tail number for the aircraft
        '
        ds = SQLquery("SELECT assetID FROM Assets WHERE assetCallSign='" & fixTic(AssetID.Text) & "'")
        ' When the callsign is not in Assets, the column lists are built but no row is inserted.
        If Not dataEOF(ds) Then
            sqlA = sqlA & ", tailNo"
            sqlB = sqlB & ", '" & fixTic(ds.Tables(0).Rows(0).Item(0).ToString()) & "'"
            sqlA = sqlA & ", pilot"
            sqlB = sqlB & ", 'Mission Pilot'"
            sqlA = sqlA & ", trackingNo"
            sqlB = sqlB & ", 'Unknown'"
            sqlA = sqlA & ", status"
            sqlB = sqlB & ", 'Active'"
            '
            ' The final DBcommand to add the sortie
            '
            SQLexecute("INSERT INTO sortieList (" & sqlA & ") VALUES (" & sqlB & ")")
        End If
    End Sub


    Private Sub AssetID_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AssetID.KeyPress
        ' Uppercases letters as they are typed, in addition to the UCase on leaving the box. Other
        ' characters pass through unchanged.
        If Char.IsLetter(e.KeyChar) Then
            e.KeyChar = Char.ToUpper(e.KeyChar)
        End If
    End Sub

    Private Sub WMIRSsortie_KeyPress(sender As Object, e As KeyPressEventArgs) Handles WMIRSsortie.KeyPress
        ' Same keystroke uppercasing for sortie numbers, in addition to the UCase in
        ' WMIRSsortie_LostFocus.
        If Char.IsLetter(e.KeyChar) Then
            e.KeyChar = Char.ToUpper(e.KeyChar)
        End If
    End Sub

End Class
