' Lets the user choose which documents go into the plan for the selected facility and operational
' period. The ICS 208 and ICS 209 boxes look up archived records by facility, incident and period,
' print any match, and ask the user when none is found; cancelling that prompt unchecks the box.
' Each checkbox handler ends by setting Button1 from ItemIsChecked. Choosing a facility rebuilds
' supportBases.
Partial Public Class IAP
    Inherits System.Windows.Forms.Form

    Structure OpsPeriodDef
        Public OpsPeriod As Integer
        Public StartTime As DateTime
        Public EndTime As DateTime
    End Structure
    ''' <summary>
    ''' Shared by the Bases and IncludeWeather boxes; neither one does a lookup, so only the button
    ''' state changes.
    ''' </summary>
    Private Sub Bases_CheckedChanged(sender As Object, e As EventArgs) Handles Bases.CheckedChanged, IncludeWeather.CheckedChanged
        Button1.Enabled = ItemIsChecked()
    End Sub

    Public Structure sortieResults
        Dim Sortie As String
        Dim Results As String
        Dim Summary As String
    End Structure

    Private Sub includeICS208_CheckedChanged(sender As Object, e As EventArgs) Handles includeICS208.CheckedChanged
        If sender.checked = True Then
            ' The period is the first 14 characters of PeriodSelector's text, which CDate must be
            ' able to parse as a date. fixTic is applied to each text value placed in quotes.
            Dim ICSdata = SQLquery("SELECT id FROM ICS208 WHERE facility='" & fixTic(ICPName.Text) & "' AND incidentNumber='" & fixTic(myMissionName) & "' AND incidentDate='" & MYSQLdate(CDate(Mid(PeriodSelector.Text, 1, 14))) & "'")
            If dataEOF(ICSdata) Then
                ' Only Cancel unchecks the box; OK keeps it checked even though no record was
                ' found.
                If MsgBox("The is no ICS 208 document in the archive for the operational period. ", MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "ICS 208") <> MsgBoxResult.Ok Then includeICS208.Checked = False
            Else
                printICS208(ICPName.Text, False, Mid(PeriodSelector.Text, 1, 14))
            End If
        End If
        ' Runs whether the box was just checked or unchecked.
        Button1.Enabled = ItemIsChecked()
    End Sub

    Private Sub IncludeICS209_Click(sender As Object, e As EventArgs) Handles IncludeICS209.Click
        If sender.checked = True Then
            ' The ICS 209 lookup matches the period's end column against the period's end.
            Dim ICSdata = SQLquery("SELECT id FROM ICS209 WHERE facility='" & fixTic(ICPName.Text) & "' AND incident='" &
                                   fixTic(myMissionName) & "' AND opperiodEnd='" & MYSQLdate(opPeriodEnd) & "'")
            If dataEOF(ICSdata) Then
                If MsgBox("The is no ICS 209 document in the archive for the operational period. ", MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "ICS 208") <> MsgBoxResult.Ok Then IncludeICS209.Checked = False
            Else
                ' Every matching row is printed, so several records for one period each print
                ' once.
                For Each Row In ICSdata.Tables(0).Rows
                    printICS209(CInt(Row("id")), False)
                Next
            End If

        End If
        ' This folder scan runs only while the box is checked; any file name
        ' containing "ICS209_" counts as found.
        If IncludeICS209.Checked Then
            ' Checks the PDF folder built from Incident_Date, not the database. The first file
            ' name containing the marker ends the scan.
            Dim f As New IO.DirectoryInfo(BuildTargetPDFfolder(Incident_Date))
            Dim InFiles = f.GetFiles
            Dim bFound As Boolean = False
            For Each fFile In InFiles
                Dim index As Integer
                index = InStr(fFile.Name, "ICS209_")
                If index > 0 Then
                    bFound = True
                    Exit For
                End If
            Next
            If Not bFound Then
                ' Cancel unchecks the box before Button1 is re-evaluated below.
                If MsgBox("The is no printed ICS 209 document in the archive for the operational period. ",
                                      MsgBoxStyle.OkCancel +
                                      MsgBoxStyle.Information,
                                      "ICS 208") <> MsgBoxResult.Ok Then IncludeICS209.Checked = False
            End If
        End If
        Button1.Enabled = ItemIsChecked()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ICPName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ICPName.SelectedIndexChanged
        Try
            supportBases.Clear()
        Catch ex As Exception

        End Try
        ' The selected facility always comes first, followed by any matching bases.
        supportBases.Add(ICPName.Text)
        ' A facility matches when its nextlevel starts with the selected name and later contains
        ' ICP or IB. For example, the name North matches "North ICP".
        Dim bases = SQLquery("SELECT facilityName FROM Facilities WHERE (nextlevel like '" & fixTic(ICPName.Text) & "%ICP%' OR nextlevel like '" & fixTic(ICPName.Text) & "%IB%')  ")
        If Not dataEOF(bases) Then
            For Each brRow In bases.Tables(0).Rows
                supportBases.Add(brRow("facilityName"))
            Next
        End If
    End Sub

End Class
