''' <summary>
''' Lists the saved ICS 202 forms of the mission (Label1 shows its incident), one item each, in the
''' form "From: MM/dd/yy HH:mm" so that the caller reads the start time at characters 7 to 20.
''' </summary>
Public Class ICS202Selector
    Private Sub ICS202Selector_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ds As DataSet = SQLquery("SELECT startTime FROM ICS202 WHERE incident='" & fixTic(myMissionName) & "' GROUP BY startTime ORDER BY startTime DESC")
        If dataEOF(ds) = False Then
            For Each row As DataRow In ds.Tables(0).Rows
                ListBox1.Items.Add("From: " & Format(CDate(row("startTime")), "MM/dd/yy HH:mm"))
            Next
        End If
    End Sub
End Class
