Partial Public Class IAP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refuses a check while IncludeDoc4 is empty. Setting sender.checked to False raises this
    ''' handler again with Checked False, which skips the test and only refreshes Button1.
    ''' </summary>
    Private Sub IncludeFile4_CheckedChanged(sender As Object, e As EventArgs) Handles IncludeFile4.CheckedChanged
        If CBool(sender.checked) AndAlso IncludeDoc4.Text = "" Then
            sender.checked = False
        End If
        Button1.Enabled = ItemIsChecked()
    End Sub

    ''' <summary>
    ''' Checking first deletes every earlier ICS302L file from the target folder, then renders one
    ''' ICS 302L per open lead of the first incident number.
    ''' </summary>
    Private Sub Leads_CheckedChanged(sender As Object, e As EventArgs) Handles Leads.CheckedChanged
        If sender.checked = True Then
            Dim subFolder As IO.DirectoryInfo = New IO.DirectoryInfo(BuildTargetPDFfolder("") & "\")
            For Each fileInSub As IO.FileInfo In subFolder.GetFiles
                ' The match runs on the full path, so the folder part counts too.
                If InStr(fileInSub.FullName, "ICS302L") > 0 Then
                    IO.File.Delete(fileInSub.FullName)
                End If
            Next

            Dim LeadList As Integer = 1
            Dim FullPath() As String = New String(LeadList) {}
            Dim myLeadRow As DataRow
            Dim qh1 As DataSet = SQLquery("SELECT fid FROM leads WHERE incident='" & fixTic(incident_Numbers(0)) & "' AND closed<>1 ORDER BY id")
            If dataEOF(qh1) = False Then
                For Each myLeadRow In qh1.Tables(0).Rows
                    ' FullPath keeps one spare slot. On the first row it grows to bound 1 and
                    ' index 0 is filled; on the second row it grows to bound 2 and index 1 is
                    ' filled.
                    ReDim Preserve FullPath(LeadList)
                    FullPath(CInt(LeadList - 1)) = PrintICS302L(CStr(myLeadRow.Item("fid")), myMissionName, False)
                    LeadList = LeadList + 1
                Next
            Else
                MsgBox("There are no open leads at this time.", MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Incident Mnagement System")
                Leads.Checked = False
            End If
        End If
        Button1.Enabled = ItemIsChecked()
    End Sub
End Class
