Partial Public Class CAPF122
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private Sub E4_LostFocus(sender As Object, e As EventArgs) Handles E4.LostFocus
        Dim Z As String

        ' Each LostFocus handler below writes only when the text differs from c122Value, the value
        ' saved by the matching GotFocus. It also writes only when ID holds a number. Load sets ID
        ' from a saved CAPF122 row, so a snapshot or a new formal report leaves ID blank and
        ' nothing is written. For text fields, an empty box stores NULL.
        If c122Value <> E4.Text And IsNumeric(ID.Text) Then
            If E4.Text <> "" Then
                Z = "UPDATE CAPF122 SET e4='" & fixTic(E4.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                Z = "UPDATE CAPF122 SET e4=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(Z)

        End If
    End Sub

    ''' <summary>
    ''' Records the value before editing. c122Value is one field shared by every box, so the
    ''' comparison holds only because a control's GotFocus runs before its own LostFocus, with no
    ''' other control's GotFocus between them.
    ''' </summary>
    Private Sub E5_GotFocus(sender As Object, e As EventArgs) Handles E5.GotFocus
        c122Value = E5.Text
    End Sub

    Private Sub E5_LostFocus(sender As Object, e As EventArgs) Handles E5.LostFocus
        Dim Z As String

        If c122Value <> E5.Text And IsNumeric(ID.Text) Then
            If E5.Text <> "" Then
                Z = "UPDATE CAPF122 SET e5='" & fixTic(E5.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                Z = "UPDATE CAPF122 SET e5=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(Z)

        End If
    End Sub

    Private Sub E6A_GotFocus(sender As Object, e As EventArgs) Handles E6A.GotFocus
        c122Value = E6A.Text
    End Sub

    Private Sub E6A_LostFocus(sender As Object, e As EventArgs) Handles E6A.LostFocus
        Dim Z As String

        If c122Value <> E6A.Text And IsNumeric(ID.Text) Then
            ' The number goes into the SQL without quotes, exactly as typed. Any text that is not
            ' numeric, including an empty box, stores NULL.
            If IsNumeric(E6A.Text) Then
                Z = "UPDATE CAPF122 SET E6A=" & E6A.Text & " WHERE fid='" & ID.Text & "'"
            Else
                Z = "UPDATE CAPF122 SET E6A=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(Z)

        End If
    End Sub

    Private Sub E6B_GotFocus(sender As Object, e As EventArgs) Handles E6B.GotFocus
        c122Value = E6B.Text
    End Sub

    Private Sub E6B_LostFocus(sender As Object, e As EventArgs) Handles E6B.LostFocus
        Dim Z As String

        If c122Value <> E6B.Text And IsNumeric(ID.Text) Then
            If IsNumeric(E6B.Text) Then
                ' Str(CDbl(...)) always writes "." as the decimal separator, whatever the culture,
                ' and puts a leading space before non-negative values. For example, "2.5" becomes
                ' " 2.5", which the SQL accepts as a number.
                Z = "UPDATE CAPF122 SET e6b=" & Str(CDbl(E6B.Text)) & " WHERE fid='" & ID.Text & "'"

            Else
                Z = "UPDATE CAPF122 SET e6b=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(Z)

        End If
    End Sub

    Private Sub E6C_GotFocus(sender As Object, e As EventArgs) Handles E6C.GotFocus
        c122Value = E6C.Text
    End Sub

    Private Sub E6C_LostFocus(sender As Object, e As EventArgs) Handles E6C.LostFocus
        Dim Z As String

        If c122Value <> E6C.Text And IsNumeric(ID.Text) Then
            If IsNumeric(E6C.Text) Then
                Z = "UPDATE CAPF122 SET e6c=" & Str(CDbl(E6C.Text)) & " WHERE fid='" & ID.Text & "'"

            Else
                Z = "UPDATE CAPF122 SET e6c=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(Z)

        End If
    End Sub

    Private Sub F1_GotFocus(sender As Object, e As EventArgs) Handles F1.GotFocus
        c122Value = F1.Text
    End Sub

    Private Sub F1_LostFocus(sender As Object, e As EventArgs) Handles F1.LostFocus
        Dim Z As String

        If c122Value <> F1.Text And IsNumeric(ID.Text) Then
            If IsNumeric(F1.Text) Then
                Z = "UPDATE CAPF122 SET f1=" & Str(CDbl(F1.Text)) & " WHERE fid='" & ID.Text & "'"
            Else
                Z = "UPDATE CAPF122 SET f1=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(Z)

        End If
    End Sub

    Private Sub F2_GotFocus(sender As Object, e As EventArgs) Handles F2.GotFocus
        c122Value = F2.Text
    End Sub

    Private Sub F2_LostFocus(sender As Object, e As EventArgs) Handles F2.LostFocus
        Dim Z As String

        If c122Value <> F2.Text And IsNumeric(ID.Text) Then
            If IsNumeric(F2.Text) Then
                Z = "UPDATE CAPF122 SET f2=" & Str(CDbl(F2.Text)) & " WHERE fid='" & ID.Text & "'"

            Else
                Z = "UPDATE CAPF122 SET f2=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(Z)

        End If
    End Sub

    Private Sub F3_GotFocus(sender As Object, e As EventArgs) Handles F3.GotFocus
        c122Value = F3.Text
    End Sub

    Private Sub F3_LostFocus(sender As Object, e As EventArgs) Handles F3.LostFocus
        Dim Z As String

        If c122Value <> F3.Text And IsNumeric(ID.Text) Then
            If F3.Text <> "" Then
                Z = "UPDATE CAPF122 SET f3='" & fixTic(F3.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                Z = "UPDATE CAPF122 SET f3=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(Z)

        End If
    End Sub

    ''' <summary>
    ''' For the radio buttons, the checked state is saved as the text "true" or "false", so
    ''' LostFocus can compare it the same way the text boxes do.
    ''' </summary>
    Private Sub F41_GotFocus(sender As Object, e As EventArgs) Handles F41.GotFocus
        If F41.Checked Then
            c122Value = "true"
        Else
            c122Value = "false"
        End If
    End Sub

    Private Sub F41_LostFocus(sender As Object, e As EventArgs) Handles F41.LostFocus
        Dim Z As String, Q As String

        If F41.Checked Then
            Q = "true"
        Else
            Q = "false"
        End If

        ' Checking F41 stores 'CLOSING', which Load maps back to F41. Unchecking it stores NULL.
        If c122Value <> Q And IsNumeric(ID.Text) Then
            If F41.Checked Then
                Z = "UPDATE CAPF122 SET f4='CLOSING' WHERE fid='" & ID.Text & "'"
            Else
                Z = "UPDATE CAPF122 SET f4=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(Z)

        End If
    End Sub


    Private Sub F42_GotFocus(sender As Object, e As EventArgs) Handles F42.GotFocus
        If F42.Checked Then
            c122Value = "true"
        Else
            c122Value = "false"
        End If
    End Sub

    Private Sub F42_LostFocus(sender As Object, e As EventArgs) Handles F42.LostFocus
        Dim Z As String, Q As String

        If F42.Checked Then
            Q = "true"
        Else
            Q = "false"
        End If

        If c122Value <> Q And IsNumeric(ID.Text) Then
            If F42.Checked Then
                ' 'SUSPENDING' is stored here. Load checks F42 for any non-null f4 other than
                ' 'CLOSING', so this value restores F42.
                Z = "UPDATE CAPF122 SET f4='SUSPENDING' WHERE fid='" & ID.Text & "'"
            Else
                Z = "UPDATE CAPF122 SET f4=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(Z)

        End If
    End Sub

    Private Sub F4A_GotFocus(sender As Object, e As EventArgs) Handles F4A.GotFocus
        c122Value = F4A.Text
    End Sub

    Private Sub F4A_LostFocus(sender As Object, e As EventArgs) Handles F4A.LostFocus
        Dim Z As String

        If c122Value <> F4A.Text And IsNumeric(ID.Text) Then
            If F4A.Text <> "" Then
                ' The value must be exactly 7 characters, in the form DDHHMMZ. The day (characters
                ' 1 to 2), hour (3 to 4) and minute (5 to 6) are combined with the incident's
                ' month and year and tested with IsDate. For example, "151430Z" in month 3 becomes
                ' "3/15/<year> 14:30". The seventh character is not checked.
                If Len(F4A.Text) <> 7 OrElse Not IsDate(Month(Incident_Date) & "/" & Mid(F4A.Text, 1, 2) & "/" & Year(Incident_Date) & " " & Mid(F4A.Text, 3, 2) & ":" & Mid(F4A.Text, 5, 2)) Then
                    MsgBox("You must enter the date in the form DDHHMMZ.", , "Incident Mnagement System")
                    ' On invalid input, the old value is put back and focus returns to the box.
                    ' Nothing is written.
                    F4A.Text = c122Value
                    F4A.Focus()
                    Exit Sub
                End If

                Z = "UPDATE CAPF122 SET f4a='" & fixTic(F4A.Text) & "' WHERE fid='" & ID.Text & "'"
                SQLexecute(Z)
                ' The same date string is rebuilt and written as the mission close time in the
                ' form "HH:mm MM/dd/yy", e.g. "14:30 03/15/yy". The f4a update has already run, so
                ' if the conversion fails, the error is dropped and f4a stays saved.
                Try
                    Dim C As String = Month(Incident_Date) & "/" & Mid(F4A.Text, 1, 2) & "/" & Year(Incident_Date) & " " & Mid(F4A.Text, 3, 2) & ":" & Mid(F4A.Text, 5, 2)

                    SQLexecute("UPDATE mission_info SET closeDate='" & Format(CDate(C), "HH:mm MM/dd/yy") & "' WHERE mission='" & fixTic(incident) & "'")
                Catch ex As Exception

                End Try


            Else
                ' Clearing the box nulls both the report field and the mission close date.
                Z = "UPDATE CAPF122 SET f4a=NULL WHERE fid='" & ID.Text & "'"
                Dim Q As String = "UPDATE mission_info SET closeDate=NULL WHERE mission='" & fixTic(incident) & "'"
                SQLexecute(Z)
                SQLexecute(Q)

            End If

        End If
    End Sub

    Private Sub G1_GotFocus(sender As Object, e As EventArgs) Handles G1.GotFocus
        c122Value = G1.Text
    End Sub

    Private Sub G1_LostFocus(sender As Object, e As EventArgs) Handles G1.LostFocus
        Dim Z As String

        If c122Value <> G1.Text And IsNumeric(ID.Text) Then
            If G1.Text <> "" Then
                Z = "UPDATE CAPF122 SET g1='" & fixTic(G1.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                Z = "UPDATE CAPF122 SET g1=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(Z)

        End If
    End Sub

    Private Sub MenuItem2_Click(sender As Object, e As EventArgs) Handles RefreshToolStripMenuItem.Click
        ' If reportedBy has focus, its LostFocus is called directly, because focus will not leave
        ' it. Otherwise, moving focus to reportedBy fires the active box's LostFocus. Either way,
        ' a pending edit is saved before refresh122 runs.
        If LCase(Me.ActiveControl.Name) = "reportedby" Then
            reportedBy_LostFocus(Nothing, Nothing)
        Else
            reportedBy.Focus()
        End If
        refresh122()
    End Sub

    Private Sub MenuItem4_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click
        ' Deleting runs only when a saved row exists. The form closes after the delete.
        If IsNumeric(ID.Text) Then
            SQLexecute("delete FROM CAPF122 WHERE fid='" & ID.Text & "'")

            Me.Close()
        End If
    End Sub

    Private Sub CAPF122_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' Clears the flag that Load sets, marking the form as no longer open.
        CAPF122_Active = False

    End Sub
    Sub PrintPDF(FileName As String, orientation As Integer, margins As Single)

    End Sub

    Private Sub MenuItem3_Click(sender As Object, e As EventArgs) Handles PrintToolStripMenuItem.Click
        Dim FIle As String = ""

        ' Same focus handling as Refresh: the pending edit is saved before the report is printed.
        If LCase(Me.ActiveControl.Name) = "reportedby" Then
            reportedBy_LostFocus(Nothing, Nothing)
        Else
            reportedBy.Focus()
        End If

        ' PrintCAPF122 returns a file path, which Process.Start opens with its associated program.
        ' If the start fails, for example on an empty path, nothing happens.
        FIle = PrintCAPF122(stripIncident(incidentNumber.Text), "")

        Try
            Process.Start(FIle)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub RadioButton1_Click(sender As Object, e As EventArgs) Handles RadioButton1.Click
        ' Clears the stored closing/suspending choice, then unchecks this button so it never stays
        ' selected. The guard here only tests that ID is not empty, not that it is numeric.
        If ID.Text <> "" Then SQLexecute("UPDATE CAPF122 SET f4=NULL WHERE fid='" & ID.Text & "'")

        RadioButton1.Checked = False
    End Sub

    ''' <summary>
    ''' Shows the counts for the chosen wing from the XML built in Load. Changing the wing only
    ''' displays values and writes nothing.
    ''' </summary>
    Private Sub WingSelector_SelectedIndexChanged(sender As Object, e As EventArgs) Handles WingSelector.SelectedIndexChanged
        B1.Text = XMLgetValue(XMLstring, WingSelector.Text, "Launch")
        B2.Text = XMLgetValue(XMLstring, WingSelector.Text, "ELT")
        B3.Text = XMLgetValue(XMLstring, WingSelector.Text, "AC")
        B4.Text = XMLgetValue(XMLstring, WingSelector.Text, "Sortie")
        B5.Text = XMLgetValue(XMLstring, WingSelector.Text, "Area")
        B6.Text = XMLgetValue(XMLstring, WingSelector.Text, "EnRoute")
        B7.Text = XMLgetValue(XMLstring, WingSelector.Text, "Total")
        B8.Text = XMLgetValue(XMLstring, WingSelector.Text, "Pers")
    End Sub

    Private Sub D3_TextChanged(sender As Object, e As EventArgs) Handles D3.TextChanged

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Runs G1's save path. It still writes only if G1 differs from c122Value and a saved row
        ' exists.
        G1_LostFocus(Nothing, Nothing)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
