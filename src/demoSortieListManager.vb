''' <summary>
''' Loads sortie records for the current incidents into a tracking dropdown, a sortie dropdown and a
''' grid, and lets the user pick a grid row to edit it in the controls above it. A row click copies
''' that row's values into the editing controls. Each control's TextChanged handler then writes its
''' text back into the selected row, except while the lockform flag is set by clearForm. The shared
''' SortieListInUse flag is set on load and cleared on close, and the timer reloads everything
''' whenever it finds that flag False. Button5 rebuilds only the grid, with estimated times shown as
''' stored text.
''' </summary>
Public Class demoSortieListManager
    ''' <summary>
    ''' Index of the grid row being edited; -1 means no row, and it is reset after every full load.
    ''' </summary>
    Dim selRow As Integer = -1
    ''' <summary>
    ''' While True, the TextChanged handlers skip writing control text into the grid, so resetting
    ''' the controls does not blank the selected row.
    ''' </summary>
    Dim lockform As Boolean = False
    Private Sub demoSortieListManager_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load sets the flag and Closed clears it; the timer reloads only while it is False.
        SortieListInUse = True
        Dim Temp As DataSet
        Dim Rtemp As DataRow
        ' The three hashtables act as duplicate filters: Hashtable.Add throws on a key already
        ' present, the empty Catch swallows it, and the Items.Add after it is skipped.
        Dim trackingCheck As New Hashtable
        Dim SortieCheck As New Hashtable
        Dim tailCheck As New Hashtable
        ' Update Tracking List
        Tracking.Items.Clear()
        Temp = SQLquery("Select trackingNo, incident FROM SortieList WHERE " & fixIncidentNumbers("incident") & " ORDER BY sortieNumber")
        If dataEOF(Temp) = False Then
            For Each Rtemp In Temp.Tables(0).Rows
                Try
                    ' The key joins tracking number and incident, so "T1" under incidents "A" and
                    ' "B" gives the keys "T1A" and "T1B" and is listed twice.
                    trackingCheck.Add(Rtemp("trackingNo") & Rtemp("incident"), 1)
                    Tracking.Items.Add(Rtemp("trackingNo"))
                Catch ex As Exception

                End Try
            Next
        End If
        Temp = SQLquery("SELECT shortName FROM TaskRequests WHERE " & fixIncidentNumbers("incident") & " ORDER BY shortName")
        If dataEOF(Temp) = False Then
            For Each Rtemp In Temp.Tables(0).Rows
                Try
                    ' Short names share the table with the tracking keys, so a repeated short name
                    ' is added only once.
                    trackingCheck.Add(Rtemp("shortName"), 1)
                    Tracking.Items.Add(Rtemp("shortName"))
                Catch ex As Exception

                End Try
            Next
        End If

        ' Update Sortie List
        Sortie.Items.Clear()
        Temp = SQLquery("SELECT sortieNumber FROM SortieList WHERE " & fixIncidentNumbers("incident") & " GROUP BY sortieNumber ORDER BY sortieNumber")
        If dataEOF(Temp) = False Then
            For Each Rtemp In Temp.Tables(0).Rows
                Try
                    ' Guards the sortie combo against repeated sortie numbers.
                    SortieCheck.Add(Rtemp("sortieNumber"), 1)
                    Sortie.Items.Add(Rtemp("sortieNumber"))
                Catch ex As Exception

                End Try
            Next
        End If

        ' Update Sortie Table
        Grid.Rows.Clear()
        Temp = SQLquery("SELECT * FROM SortieList WHERE" & fixIncidentNumbers("incident") & " ORDER BY trackingNo, sortieNumber")
        If dataEOF(Temp) = False Then
            For Each Rtemp In Temp.Tables(0).Rows
                Try
                    ' The key is the upper-cased sortie number plus incident; a repeated pair
                    ' throws here, before any grid row is added, so only its first record is
                    ' shown.
                    tailCheck.Add(UCase(Rtemp("sortieNumber") & UCase(Rtemp("incident"))), 1)

                    ' Records with an empty sortie number get no grid row.
                    If Rtemp("sortieNumber").ToString <> "" Then
                        Grid.Rows.Add()
                        Grid(0, Grid.Rows.Count - 1).Value = UCase(Rtemp("Incident"))
                        Grid(1, Grid.Rows.Count - 1).Value = UCase(Rtemp("sortieNumber"))
                        Grid(2, Grid.Rows.Count - 1).Value = UCase(Rtemp("tailNo"))
                        Grid(3, Grid.Rows.Count - 1).Value = UCase(Rtemp("trackingNo"))
                        ' Estimated times are parsed with CDate and shown as hour:minute followed
                        ' by month/day/year. A value that is not a date throws here, and the row
                        ' already added keeps its later cells empty.
                        Grid(4, Grid.Rows.Count - 1).Value = Format(CDate(Rtemp("estDeparture").ToString()), "HH:mm MM/dd/yyyy")
                        Grid(5, Grid.Rows.Count - 1).Value = Format(CDate(Rtemp("estArrival").ToString()), "HH:mm MM/dd/yyyy")
                        ' Actual times are optional and are filled only when the stored value
                        ' parses as a date.
                        If IsDate(Rtemp("ATD")) Then Grid(6, Grid.Rows.Count - 1).Value = Format(CDate(Rtemp("ATD").ToString()), "HH:mm MM/dd/yyyy")
                        If IsDate(Rtemp("ATA")) Then Grid(7, Grid.Rows.Count - 1).Value = Format(CDate(Rtemp("ATA").ToString()), "HH:mm MM/dd/yyyy")
                        Grid(8, Grid.Rows.Count - 1).Value = Rtemp("status")
                        ' Column 9 keeps the record id and is not copied into any editing control.
                        Grid(9, Grid.Rows.Count - 1).Value = Rtemp("id")
                    End If
                Catch ex As Exception

                End Try
            Next
        End If

        ' An empty row is appended after the data. All rows are then unselected and selRow reset,
        ' so no row counts as being edited.
        Grid.Rows.Add()
        For i As Integer = 0 To Grid.Rows.Count - 1
            Grid.Rows(i).Selected = False
        Next
        selRow = -1
    End Sub
    ''' <summary>
    ''' Resets every editing control with lockform set, then disables Panel2 until a row is clicked.
    ''' </summary>
    Sub clearForm()
        lockform = True
        mission.Text = ""
        Sortie.SelectedIndex = -1
        Sortie.Text = ""
        Tail.SelectedIndex = -1
        Tail.Text = ""
        Tracking.SelectedIndex = -1
        ETD.Text = ""
        ETA.Text = ""
        status.SelectedIndex = -1
        Sortie.Enabled = True
        Tail.Enabled = True
        Tracking.Enabled = True
        ETD.ReadOnly = False
        ETA.ReadOnly = False
        Panel2.Enabled = False
        If Panel2.Enabled = True Then selRow = -1
        lockform = False
    End Sub
    Private Sub Grid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellClick
        Dim r As Integer = e.RowIndex
        ' Clicks on the column header give a negative row index and are ignored.
        If r < 0 Then Exit Sub
        selRow = r
        ' The form is cleared first. The values loaded afterwards fire the TextChanged handlers,
        ' which write those same values back into row r.
        clearForm()
        Panel2.Enabled = True
        mission.Text = Grid(0, r).Value
        Sortie.Text = Grid(1, r).Value
        Tail.Text = Grid(2, r).Value
        ' If setting the tracking text throws, the box is left blank.
        Try
            Tracking.Text = Grid(3, r).Value
        Catch ex As Exception
            Tracking.Text = ""
        End Try

        ETD.Text = Grid(4, r).Value
        ETA.Text = Grid(5, r).Value
        If IsDate(ETD.Text) And IsDate(ETA.Text) Then
            ' Whole minutes from ETD to ETA, which are shown below as hours with two decimals; 90
            ' minutes gives "1.50".
            Dim dur As Integer = DateDiff(DateInterval.Minute, CDate(ETD.Text), CDate(ETA.Text))
            While ((dur Mod 0.25) <> 0)
                dur += 0.01
            End While
            ETE.Text = Format((dur / 60), "0.00")
        End If
        status.Text = Grid(8, r).Value
        Sortie.Enabled = True
        Tail.Enabled = True
        Tracking.Enabled = True
        ETD.ReadOnly = False
        ETA.ReadOnly = False
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        ' Closes the form by disposing it.
        MyBase.Dispose()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Load sets the flag back to True, so each time other code clears it, the next tick
        ' triggers exactly one reload.
        If SortieListInUse = False Then
            demoSortieListManager_Load(Nothing, Nothing)
        End If
    End Sub

    Private Sub Sortie_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Sortie.KeyPress
        ' Letters typed into the sortie box are upper-cased as they are entered.
        If Char.IsLetter(e.KeyChar) Then
            e.KeyChar = Char.ToUpper(e.KeyChar)
        End If
    End Sub

    Private Sub Sortie_TextChanged(sender As Object, e As EventArgs) Handles Sortie.TextChanged
        ' Copies the sortie text into column 1 of the row picked by the last cell click.
        If lockform Then Exit Sub
        Grid(1, selRow).Value = Sortie.Text
    End Sub

    Private Sub Tracking_TextChanged(sender As Object, e As EventArgs) Handles Tracking.TextChanged
        If lockform Then Exit Sub
        ' Column 3 holds the tracking number.
        Grid(3, selRow).Value = sender.Text
    End Sub

    Private Sub ETD_TextChanged(sender As Object, e As EventArgs) Handles ETD.TextChanged
        If lockform Then Exit Sub
        ' Columns 4 and 5 hold ETD and ETA as free text once edited here.
        Grid(4, selRow).Value = sender.Text
    End Sub

    Private Sub ETA_TextChanged(sender As Object, e As EventArgs) Handles ETA.TextChanged
        If lockform Then Exit Sub
        Grid(5, selRow).Value = sender.Text
    End Sub

    Private Sub status_TextChanged(sender As Object, e As EventArgs) Handles status.TextChanged
        If lockform Then Exit Sub
        ' Column 8 holds the status.
        Grid(8, selRow).Value = sender.Text
    End Sub

    Private Sub demoSortieListManager_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' Clearing the flag lets the timer reload the form on its next tick.
        SortieListInUse = False
    End Sub

    Private Sub Tail_TextChanged(sender As Object, e As EventArgs) Handles Tail.TextChanged
        If lockform Then Exit Sub
        ' Column 2 holds the tail number.
        Grid(2, selRow).Value = sender.Text
    End Sub

    ''' <summary>
    ''' Clears the editors and rebuilds only the grid, ordered by sortie number. Unlike the load, it
    ''' skips the duplicate and empty-sortie filters and shows estimated times as stored text rather
    ''' than reformatted.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Call clearForm()
        ' Update Sortie Table
        Grid.Rows.Clear()
        Dim Temp As DataSet
        Temp = SQLquery("SELECT * FROM SortieList WHERE" & fixIncidentNumbers("incident") & " ORDER BY `sortieNumber`")
        If dataEOF(Temp) = False Then
            For Each Rtemp In Temp.Tables(0).Rows
                Grid.Rows.Add()
                Grid(0, Grid.Rows.Count - 1).Value = Rtemp("incident")
                Grid(1, Grid.Rows.Count - 1).Value = Rtemp("sortieNumber")
                Grid(2, Grid.Rows.Count - 1).Value = Rtemp("tailNo")
                Grid(3, Grid.Rows.Count - 1).Value = Rtemp("trackingNo")
                Grid(4, Grid.Rows.Count - 1).Value = Rtemp("estDeparture").ToString()
                Grid(5, Grid.Rows.Count - 1).Value = Rtemp("estArrival").ToString()
                If IsDate(Rtemp("ATD")) Then Grid(6, Grid.Rows.Count - 1).Value = Format(CDate(Rtemp("ATD").ToString()), "HH:mm MM/dd/yyyy")
                If IsDate(Rtemp("ATA")) Then Grid(7, Grid.Rows.Count - 1).Value = Format(CDate(Rtemp("ATA").ToString()), "HH:mm MM/dd/yyyy")
                Grid(8, Grid.Rows.Count - 1).Value = Rtemp("status")
                Grid(9, Grid.Rows.Count - 1).Value = Rtemp("id")
            Next
        End If
        ' As in the load, a trailing empty row is added and every row is unselected.
        Grid.Rows.Add()
        For i As Integer = 0 To Grid.Rows.Count - 1
            Grid.Rows(i).Selected = False
        Next
    End Sub

    Private Sub ETE_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ETE.SelectedIndexChanged
        ' Picking a duration in hours sets ETA to ETD plus that many whole minutes, truncated;
        ' "1.75" gives Int(105) = 105 minutes.
        If IsDate(ETD.Text) Then
            Dim M As Integer = Int(CDbl(ETE.Text) * 60)
            ETA.Text = DateAdd(DateInterval.Minute, M, CDate(ETD.Text))
        End If
    End Sub

    Private Sub TabPage1_Click(sender As Object, e As EventArgs) Handles TabPage1.Click

    End Sub
End Class
