''' <summary>
''' Loads the first incident's task requests into the grid, highest task number first, with one row
''' per task. Each row's request and due times are rebuilt from stored text and shown in local time.
''' A second query per task fetches the assigned sortie's status.
''' </summary>
Public Class Taskingsummary

    Private Shared Function SqlText(ByVal value As Object) As String
        ' Doubles backslashes and single quotes so the value can sit inside a single-quoted SQL
        ' literal.
        Return Replace(Replace(CStr(value), "\", "\\"), "'", "''")
    End Function

    Private Sub Taskingsummary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim tasklist As DataSet = SQLquery("SELECT * FROM TaskRequests WHERE incident='" & SqlText(incident_Numbers(0)) & "' ORDER BY taskNo DESC")
        If dataEOF(tasklist) = False Then

            Dim tmpRow As DataRow
            For Each tmpRow In tasklist.Tables(0).Rows

                Grid.Rows.Add()

                Grid.Item(0, Grid.Rows.Count - 1).Value = tmpRow("taskno")
                Grid.Item(1, Grid.Rows.Count - 1).Value = tmpRow("shortName")
                Grid.Item(2, Grid.Rows.Count - 1).Value = tmpRow("agency")

                Dim temp As String = tmpRow("reqstDTG").ToString()
                ' Characters 1-2 hold the day, 3-5 the month name, 6-9 the year, 10-11 the hour
                ' and 12-13 the minute. They are rearranged to "Mon dd, yyyy HH:mm" for CDate, and
                ' ToLocalTime then treats the unspecified-kind result as UTC.
                Dim dtg As Date = CDate(Mid(temp, 3, 3) & " " & Mid(temp, 1, 2) & ", " & Mid(temp, 6, 4) & " " & Mid(temp, 10, 2) & ":" & Mid(temp, 12, 2)).ToLocalTime
                Grid.Item(3, Grid.Rows.Count - 1).Value = Format(dtg, "MM/dd/yyy HH:mm")

                Grid.Item(4, Grid.Rows.Count - 1).Value = tmpRow("assignedtosortie").ToString()

                temp = tmpRow("dueDTG").ToString()
                dtg = CDate(Mid(temp, 3, 3) & " " & Mid(temp, 1, 2) & ", " & Mid(temp, 6, 4) & " " & Mid(temp, 10, 2) & ":" & Mid(temp, 12, 2)).ToLocalTime
                Grid.Item(5, Grid.Rows.Count - 1).Value = Format(dtg, "MM/dd/yyy HH:mm")

                Dim taskStatus As DataSet = SQLquery("SELECT status FROM SortieList WHERE incident='" & SqlText(incident_Numbers(0)) & "' AND wing='" & SqlText(WingID) & "' AND sortieNumber='" & SqlText(tmpRow("assignedtosortie").ToString()) & "'")
                ' Only the first matching sortie's status is shown; with no match the task reads
                ' "Not Assigned".
                If dataEOF(taskStatus) = False Then
                    Grid.Item(6, Grid.Rows.Count - 1).Value = taskStatus.Tables(0).Rows(0).Item(0) 'Status field
                Else
                    Grid.Item(6, Grid.Rows.Count - 1).Value = "Not Assigned" 'Status field
                End If


            Next

        End If

    End Sub
End Class
