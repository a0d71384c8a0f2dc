' Keeps track of ICS302 leads, each stored both as a PDF in the common folder and as a row in the
' leads table. The lead list comes from scanning that folder for ICS302 files, optionally filtered
' by a database check on whether each lead is open or closed. The number of ICS302 files found
' sets leadCounter, and the next new lead takes that count plus one. Saving a new lead fills a
' template PDF, inserts a row and rescans the folder; saving an existing lead only records its
' closing time. Choosing an existing lead loads its row and opens its PDF.
Imports System.IO

Public Class ICS302
    ''' <summary>
    ''' Counts every ICS302 file found by the last folder scan, including files that the open/closed
    ''' filter hides, so a new lead's number (leadCounter + 1) doesn't depend on the filter.
    ''' </summary>
    Dim leadCounter As Integer = 0

    ''' <summary>
    ''' Called late-bound when the form closes; it must be set before then, or the Closing handler
    ''' throws on Nothing.
    ''' </summary>
    Public callButton As Object

    ''' <summary>
    ''' Doubles backslashes and single quotes so the value fits inside a single-quoted SQL literal,
    ''' e.g. O'Brien\x becomes O''Brien\\x.
    ''' </summary>
    Private Function SqlText(value As Object) As String
        Return Replace(Replace(CStr(value), "\", "\\"), "'", "''")
    End Function

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles leadRecieved.Click
        ' Text that isn't a date is replaced by the current time first, so the CDate calls below
        ' don't throw.
        If Not IsDate(leadRecieved.Text) Then
            leadRecieved.Text = Now
        End If
        Dim getDt As New GetDate
        getDt.SelDate.SetDate(Format(CDate(leadRecieved.Text), "MM/dd/yyyy"))
        getDt.SelTime.Text = Format(CDate(leadRecieved.Text), "HH:mm")
        If getDt.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The picked date and the typed time are joined and parsed; invalid time text makes
            ' CDate throw.
            Dim input As String = Format(getDt.SelDate.SelectionStart, "MM/dd/yyyy") + " " + getDt.SelTime.Text
            ' Stored in a long form (weekday, month abbreviation, day, year, 24-hour time) that
            ' IsDate and CDate still accept when saving.
            leadRecieved.Text = Format(CDate(input), "dddd, MMM dd, yyyy HH:mm")
        End If
        getDt.Dispose()
    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles leadClosed.Click
        ' Same flow as the received-time label, applied to the closing time.
        If Not IsDate(leadClosed.Text) Then
            leadClosed.Text = Now
        End If
        Dim getDt As New GetDate
        getDt.SelDate.SetDate(Format(CDate(leadClosed.Text), "MM/dd/yyyy"))
        getDt.SelTime.Text = Format(CDate(leadClosed.Text), "HH:mm")
        If getDt.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim input As String = Format(getDt.SelDate.SelectionStart, "MM/dd/yyyy") + " " + getDt.SelTime.Text
            leadClosed.Text = Format(CDate(input), "dddd, MMM dd, yyyy HH:mm")
        End If
        getDt.Dispose()
    End Sub

    Private Sub Label6_MouseUp(sender As Object, e As MouseEventArgs) Handles leadClosed.MouseUp
        ' Right-clicking clears the closing time. Empty text counts as not closed: a new lead is
        ' then saved with closed=0, and an existing lead gets no update.
        If e.Button = MouseButtons.Right Then
            leadClosed.Text = ""
        End If
    End Sub

    Private Sub ICS302_Load(sender As Object, e As EventArgs) Handles Me.Load
        leads.Items.Clear()
        leadCounter = 0
        Dim di As DirectoryInfo = New DirectoryInfo(BuildTargetPDFfolder("common"))
        Dim fi As FileInfo
        For Each fi In di.GetFiles()
            If InStr(fi.FullName, "ICS302") > 0 Then
                leadCounter += 1
                Dim add As Boolean = False
                Dim sql As String = ""
                ' Open filter keeps a file only if a row for this wing, first incident and file
                ' name has no leadclosed value; the closed filter requires one. With neither
                ' checked, every file is listed without a query.
                If showOpen.Checked Then
                    sql = "SELECT id FROM leads WHERE wing='" & SqlText(WingID) & "' AND incident='" & SqlText(incident_Numbers(0)) & "' AND leadclosed IS NULL AND leadName='" & SqlText(fi.Name) & "'"
                ElseIf showClosed.Checked Then
                    sql = "SELECT id FROM leads WHERE wing='" & SqlText(WingID) & "' AND incident='" & SqlText(incident_Numbers(0)) & "' AND leadclosed IS NOT NULL AND leadName='" & SqlText(fi.Name) & "'"
                Else
                    add = True
                End If
                If sql <> "" Then
                    If Not dataEOF(SQLquery(sql)) Then add = True
                End If
                If add Then
                    leads.Items.Add(fi.Name)
                End If
            End If
            ' Lets the UI process events during a long folder scan.
            Application.DoEvents()
        Next
        ' The "New ..." entry always comes last, and selecting it starts a new lead.
        leads.Items.Add("New ...")
    End Sub

    Private Sub leads_SelectedIndexChanged(sender As Object, e As EventArgs) Handles leads.SelectedIndexChanged
        If leads.Text = "New ..." Then
            leadRecieved.Text = Now
            leadClosed.Text = ""
            LeadType.Enabled = True
            leadRecieved.Enabled = True
            LeadType.Select()
            Exit Sub
        End If
        'split out lead number
        Dim first As Integer = InStr(leads.Text, "_")
        Dim second As Integer = InStr(first + 1, leads.Text, "_")
        Dim leadNo As String = Mid(leads.Text, first + 1, second - first - 1)
        ' Val makes the comparison numeric; a name with no number between underscores gives 0.
        Dim dsBuff As DataSet = SQLquery("Select * FROM leads WHERE wing='" & SqlText(WingID) & "' AND incident='" & SqlText(incident_Numbers(0)) & "' AND leadNumber=" & Val(leadNo))
        If Not dataEOF(dsBuff) Then
            Dim row As DataRow = dsBuff.Tables(0).Rows(0)
            LeadType.Text = row.Item("type")
            leadRecieved.Text = row.Item("leadtime")
            leadClosed.Text = row.Item("leadClosed").ToString
            LeadNum.Text = row("leadNumber")
        End If
        LeadType.Enabled = False
        leadRecieved.Enabled = False
        ' The PDF path is rebuilt from the loaded number and type. If no row was found, the fields
        ' still hold their previous values.
        Process.Start(BuildTargetPDFfolder("Common") & "\ICS302_" & LeadNum.Text & "_" & LeadType.Text & ".pdf")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Not IsDate(leadRecieved.Text) Or LeadType.SelectedIndex = -1 Then
            MsgBox("You must enter a Lead Type and Date Received")
            Exit Sub
        End If
        If leads.Text = "New ..." Then
            ' Template inputs: V001 to V003 carry the incident, the new number and the received
            ' time, and the lead type name is passed with the value On. The output name follows
            ' the ICS302_<number>_<type>.pdf pattern that the list scan and the number parsing
            ' depend on.
            Dim ht As New Hashtable
            ht.Add("V001", incident_Number)
            ht.Add("V002", leadCounter + 1)
            ht.Add("V003", Format(CDate(leadRecieved.Text), "MM/dd/yyyy HH:mm"))
            ht.Add(LeadType.Text, "On")
            Dim bb As New FillinForm
            Dim s As String = BuildTargetPDFfolder("common") & "\ICS302_" & leadCounter + 1 & "_" & LeadType.Text & ".pdf"
            bb.Main1(ht, Application.StartupPath & "\ICS302L.pdf", s)
            ' Number and type are saved here because clearForm resets leadCounter by rescanning
            ' and clears LeadType.
            Dim curLeadCounter As Integer = leadCounter
            '************************************************* Send to MySQL **************************************
            Dim curLeadType As String = LeadType.Text
            Dim fields As String = "Incident"
            Dim vals As String = "'" & SqlText(incident_Numbers(0)) & "'"
            fields += ", wing"
            vals += ", '" & SqlText(WingID) & "'"
            fields += ", type"
            vals += ", '" & SqlText(LeadType.Text) & "'"
            fields += ", leadNumber"
            vals += ", " & leadCounter + 1
            fields += ", leadName"
            vals += ", 'ICS302_" & leadCounter + 1 & "_" & SqlText(LeadType.Text) & ".pdf'"
            fields += ", leadTime, incidentDate, closed, fid"
            ' closed is 1 only when the closing label holds a date. fid joins the first incident
            ' number and the lead number, so incident A with lead 4 gives "A-4".
            vals += ", '" & MYSQLdate(CDate(leadRecieved.Text)) & "', '" & MYSQLdate(Incident_Date) & "', " & If(IsDate(leadClosed.Text), 1, 0) & ", '" & SqlText(incident_Numbers(0)) & "-" & leadCounter + 1 & "'"
            If IsDate(leadClosed.Text) Then
                fields += ", leadclosed"
                vals += ", '" & MYSQLdate(CDate(leadClosed.Text)) & "'"
            End If
            SQLexecute("INSERT INTO leads (" & fields & ") VALUES (" & vals & ")")
            '********************************************************************************************************
            ' clearForm recounts the files, the one just written included, so the next new lead
            ' takes the next number.
            clearForm()
            LeadType.Text = curLeadType
            ' Puts the new file's name back in the list text so the lead just saved stays shown.
            leads.Text = "ICS302_" & curLeadCounter + 1 & "_" & LeadType.Text & ".pdf"
        Else
            ' For an existing lead, only a valid closing time is written; otherwise nothing is
            ' saved.
            If IsDate(leadClosed.Text) Then
                SQLexecute("Update leads SET closed=1, leadclosed='" & MYSQLdate(CDate(leadClosed.Text)) & "' WHERE wing='" & SqlText(WingID) & "' AND incident='" & SqlText(incident_Numbers(0)) & "' AND leadNumber=" & Val(LeadNum.Text))
                '********************************************************************************************************
                clearForm()
            End If
            'Keep same screen to add events
        End If
    End Sub
    ''' <summary>
    ''' Rescans the folder with no open/closed filter, recounts leadCounter and blanks the entry
    ''' fields.
    ''' </summary>
    Sub clearForm()
        leads.Items.Clear()
        leadCounter = 0
        Dim di As DirectoryInfo = New DirectoryInfo(BuildTargetPDFfolder("Common"))
        Dim fi As FileInfo
        For Each fi In di.GetFiles()
            If InStr(fi.FullName, "ICS302") > 0 Then
                leadCounter += 1
                leads.Items.Add(fi.Name)
            End If
            Application.DoEvents()
        Next
        leads.Items.Add("New ...")
        LeadType.SelectedIndex = -1
        LeadNum.Text = ""
        leadRecieved.Text = ""
        leadClosed.Text = ""
    End Sub

    Private Sub ICS302_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Gives back the button that opened this form, re-enabled and shown in lime.
        callButton.enabled = True
        callButton.backcolor = Color.Lime
    End Sub

    Private Sub showAll_CheckedChanged(sender As Object, e As EventArgs) Handles showClosed.CheckedChanged, showOpen.CheckedChanged, showAll.CheckedChanged
        ' Both the radio button that unchecks and the one that checks raise this event; only the
        ' checked one acts. Load then rebuilds the list with its filter, replacing clearForm's
        ' unfiltered list.
        If sender.checked Then
            clearForm()
            ICS302_Load(Nothing, Nothing)
        End If
    End Sub

    Private Sub OpenleadsFolderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenleadsFolderToolStripMenuItem.Click
        ' Only lets the user browse the leads folder; the chosen file is not used.
        Dim fd As New OpenFileDialog
        With fd
            .ValidateNames = False
            .CheckFileExists = False
            .CheckPathExists = True
            .InitialDirectory = BuildTargetPDFfolder("common")
            .Filter = "leads|ICS302*.pdf"
            .FileName = "leads.pdf"
        End With
        fd.ShowDialog()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub
End Class
