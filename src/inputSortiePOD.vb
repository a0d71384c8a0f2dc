''' <summary>
''' A data-entry form for recording POD values against chart grid cells for sorties of the current
''' incident. On load it fills the sortie list from sortieList and the chart list from charts.
''' Choosing a chart rebuilds the grid list from that chart's longitude and latitude span. The chart
''' and grid combo boxes share a type-ahead search whose prefix buffer, keystring, is reset whenever
''' either box gains focus. Button1 writes one row into the grid table for each selected section.
''' </summary>
Public Class inputSortiePOD
    Private keystring As String = ""

    Private Sub inputSortiePOD_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim data As DataSet = SQLquery("SELECT sortieNumber FROM sortieList WHERE wing='" & WingID & "' AND incident='" & incident_Numbers(0) & "' ORDER BY sortieNumber")
        Dim drow As DataRow
        sortieSelecttor.Items.Clear()
        ' The sortie list is filled only when dataEOF reports rows, so an incident with no sorties
        ' leaves it empty.
        If Not dataEOF(data) Then
            For Each drow In data.Tables(0).Rows
                sortieSelecttor.Items.Add(drow("sortieNumber"))
            Next
        End If

        data = SQLquery("SELECT ident FROM charts ORDER BY ident")
        For Each drow In data.Tables(0).Rows
            chartSelector.Items.Add(drow("ident"))
        Next

    End Sub

    ''' <summary>
    ''' Each box starts its search from an empty prefix, so letters typed into the other box do not
    ''' carry over.
    ''' </summary>
    Private Sub Selector_Enter(sender As Object, e As EventArgs) Handles chartSelector.Enter, gridSelector.Enter
        keystring = ""
    End Sub

    Private Sub Customer_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles chartSelector.KeyPress, gridSelector.KeyPress

        Dim i As Integer
        Dim found As Boolean

        Select Case e.KeyChar

            ' Backspace shortens the prefix by one character and then searches again with the
            ' shorter prefix.
            Case ControlChars.Back              ' The BACKSPACE key was pressed
                If Len(keystring) > 0 Then
                    keystring = Mid(keystring, 1, Len(keystring) - 1)
                End If

            ' Return and Tab end the search. The key is consumed and the code returns before
            ' matching, leaving the prefix unchanged.
            Case ControlChars.Cr, ControlChars.Tab

                sender.Enabled = False
                sender.Enabled = True

                e.Handled = True
                Exit Sub

            Case Else                           ' A character key was pressed
                ' The prefix is stored in upper case, but the comparison below lowercases both
                ' sides, so matching ignores case.
                keystring = keystring & UCase(e.KeyChar)
        End Select

        found = False
        ' The first item in list order that starts with the prefix is selected. For example, after
        ' typing a then b, the first item beginning with "ab" wins, and items shorter than two
        ' characters are skipped.
        For i = 0 To sender.Items.Count - 1
            If Len(sender.Items.Item(i)) >= Len(keystring) Then
                If Mid(LCase(sender.Items.Item(i)), 1, Len(keystring)) = LCase(keystring) Then
                    sender.SelectedIndex = i
                    found = True
                    Exit For
                End If
            End If
        Next

        ' Canceling the KeyPress event suppresses the sound of the error beep 
        ' when there is no matching item in the list. In this case, you should 
        ' consider visually indicating the error, by changing the text color 
        ' of the control, for example. Remember to also restore the standard 
        ' color in the KeyDown event handler when the user presses the BACKSPACE
        ' key or you can replace the text as shown here.
        If Not found Then
            ' When nothing matches, the box shows the typed prefix in upper case.
            sender.Text = keystring
        End If

        Try
            ' This puts the caret after the prefix. Any exception from setting it is ignored.
            sender.SelectionStart = Len(keystring)
        Catch ex As Exception

        End Try

        ' Marking the key handled stops the combo box from also inserting the character itself.
        e.Handled = True
    End Sub

    Private Sub chartSelector_SelectedIndexChanged(sender As Object, e As EventArgs) Handles chartSelector.SelectedIndexChanged
        Dim data As DataSet
        Dim drow As DataRow
        Dim maxCol As Integer, maxRow As Integer, max As Integer

        ' An empty chart returns before the grid list is cleared, so the previous grid entries
        ' remain.
        If chartSelector.Text = "" Then
            Exit Sub
        End If
        data = SQLquery("SELECT maxLong, minLong, maxLat, minLat FROM charts WHERE ident='" & fixTic(chartSelector.Text) & "'")
        gridSelector.Items.Clear()
        If dataEOF(data) Then
            Exit Sub
        End If
        drow = data.Tables(0).Rows(0)
        ' The grid has four cells per degree in each direction, and Int truncates. A span of 1.6
        ' longitude by 1 latitude gives 6 columns and 4 rows, so 24 entries from "001" to "024".
        maxCol = Int((CDbl(drow("maxLong")) - CDbl(drow("minLong"))) * 4)
        maxRow = Int((CDbl(drow("maxLat")) - CDbl(drow("minLat"))) * 4)
        max = maxCol * maxRow
        For i As Integer = 1 To max
            gridSelector.Items.Add(Format(i, "000"))
        Next
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim data As DataSet
        Dim incDate As String
        Dim fields As String, values As String
        Dim secNum As Integer
        Dim secSWitch(4) As String


        If Not IsNumeric(POD.Text) Or chartSelector.Text = "" Or gridSelector.Text = "" Or sectionSelector.Text = "" Or sortieSelecttor.Text = "" Then
            MsgBox("You must make an entry into each of the entry boxes!")
            Exit Sub
        End If

        data = SQLquery("SELECT sortieDate FROM sortieList WHERE incident='" & incident_Numbers(0) &
                        "' AND sortieNumber='" & sortieSelecttor.Text & "'")
        ' The first matching sortie row supplies the date, which is converted by MYSQLdate and
        ' stored as incidentDate.
        incDate = MYSQLdate(data.Tables(0).Rows(0)("sortieDate"))

        secNum = 0
        ' "_ALL" expands to A to D. Any other text collects each letter it contains, in A to D
        ' order. "CA" yields A then C with secNum 2, and text with none of the letters gives
        ' secNum 0, so nothing is inserted.
        If sectionSelector.Text = "_ALL" Then
            secNum = 4
            secSWitch(0) = "A"
            secSWitch(1) = "B"
            secSWitch(2) = "C"
            secSWitch(3) = "D"
        Else
            If InStr(sectionSelector.Text, "A") > 0 Then
                secSWitch(secNum) = "A"
                secNum = secNum + 1
            End If
            If InStr(sectionSelector.Text, "B") > 0 Then
                secSWitch(secNum) = "B"
                secNum = secNum + 1
            End If
            If InStr(sectionSelector.Text, "C") > 0 Then
                secSWitch(secNum) = "C"
                secNum = secNum + 1
            End If
            If InStr(sectionSelector.Text, "D") > 0 Then
                secSWitch(secNum) = "D"
                secNum = secNum + 1
            End If
        End If

        ' Each section gets its own row with the same chart, grid and POD values. fid is read from
        ' the clock separately for every row.
        For i As Integer = 0 To secNum - 1

            fields = "incident"
            values = "'" & fixTic(myMissionName) & "'"

            fields = fields & ", incidentDate"
            values = values & ", '" & incDate & "'"

            fields = fields & ", chart"
            values = values & ", '" & fixTic(chartSelector.Text) & "'"

            fields = fields & ", grid"
            values = values & ", '" & fixTic(gridSelector.Text) & "'"

            fields = fields & ", sectionID"
            values = values & ", '" & secSWitch(i) & "'"

            fields = fields & ", pod"
            values = values & ", '" & POD.Text & "'"

            fields = fields & ", fid"
            values = values & ", '" & Now.ToFileTimeUtc.ToString & "'"

            SQLexecute("INSERT INTO grid (" & fields & ") VALUES (" & values & ")")
        Next

        ' Grid, section and POD are cleared, while the sortie and chart stay selected for the next
        ' entry.
        gridSelector.SelectedIndex = -1
        sectionSelector.SelectedIndex = -1
        POD.Text = ""

    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub
End Class
