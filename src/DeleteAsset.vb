''' <summary>
''' Lists the ICS218 numbers for the current wing, mission and incident date, each marked as
''' aircraft or vehicle, and both buttons close the form.
''' </summary>
Public Class DeleteAsset

    Private Sub DeleteAsset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SQL As String
        Dim rsTemp As DataSet
        Dim rs As DataRow
        checkList.Items.Clear()
        ' The wing is trimmed, and single quotes in the wing and mission are doubled to fit inside
        ' the quoted SQL literals.
        SQL = "SELECT number, aircraft FROM ICS218 WHERE wing='" & Replace(Trim(WingID), "'", "''") & "' AND incident='" & Replace(myMissionName, "'", "''") & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' ORDER BY aircraft, number"
        rsTemp = SQLquery(SQL)
        If Not dataEOF(rsTemp) Then
            For Each rs In rsTemp.Tables(0).Rows
                If Not checkNull(rs.Item("aircraft")) Then
                    ' An aircraft value of zero or null gives " - Veh". Any other value gives " -
                    ' AC".
                    If rs.Item("aircraft") = 0 Then
                        checkList.Items.Add(rs.Item("number") & " - Veh")
                    Else
                        checkList.Items.Add(rs.Item("number") & " - AC")
                    End If
                Else
                    checkList.Items.Add(rs.Item("number") & " - Veh")
                End If
            Next
        End If
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
