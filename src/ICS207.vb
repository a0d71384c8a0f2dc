''' <summary>
''' Lists the current mission's ICP and IB facilities in the baseName combo box when the form loads,
''' and prints the chosen base through PrintICS207 when Button2 is clicked.
''' </summary>
Public Class ICS207
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Call PrintICS207(baseName.Text, Incident_Date, myMissionName, DateTime.MinValue, False)
    End Sub
    Public Sub FillFacilities()
        Dim myBaseName As String = baseName.Text, dsFacilities As DataSet, dRow As DataRow, facilities As New Hashtable
        'Fill the list of bases
        baseName.Items.Clear()
        dsFacilities = SQLquery("SELECT facilityName FROM Facilities WHERE (facilityType='ICP' OR facilityType='IB') AND facilityName IS NOT NULL AND incident='" & fixTic(myMissionName) & "' GROUP BY facilityName ORDER BY facilityName")
        If Not (dataEOF(dsFacilities)) Then
            For Each dRow In dsFacilities.Tables(0).Rows
                ' Skips blank names and any name containing a line feed.
                If Trim(dRow.Item("FacilityName").ToString) <> "" And InStr(Trim(dRow.Item("FacilityName").ToString), Chr(10)) = 0 Then
                    Try
                        ' Hashtable.Add throws on a key already present, so a repeated name jumps
                        ' to the empty Catch and is never added to the combo box.
                        facilities.Add(dRow.Item("FacilityName"), 1)
                        'Now we can add the items from the base table (if we didn't get a dup
                        baseName.Items.Add(dRow.Item("FacilityName"))
                    Catch ex As Exception

                    End Try
                End If
            Next
        End If
        ' Turning Sorted on sorts the current items once; turning it off lets later additions keep
        ' their insertion order.
        baseName.Sorted = True
        Application.DoEvents()
        baseName.Sorted = False
        'Now reset the facilities name
        If myBaseName <> "" Then
            baseName.Text = myBaseName
        Else
            baseName.Text = thisBaseName
        End If
    End Sub
    Private Sub ICS207_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call FillFacilities()
    End Sub
End Class
