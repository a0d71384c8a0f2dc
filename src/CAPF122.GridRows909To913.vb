' Saves the grid rows of the CAPF122 form, each row being three text boxes: a six-character grid
' such as SEA123, a section letter from A to D, and a POD number from 0 to 99. Each GotFocus
' handler copies its box's text into the shared field c122Value. The matching LostFocus handler
' compares against that copy, so only an edited box triggers validation and a write. A valid full
' row is joined into one column value for the row named by ID; an empty or partial row writes NULL
' to that column. Blanking any box of a row blanks the other two.
Imports MySql.Data.MySqlClient

Partial Class CAPF122
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates the section box of row 909 and writes the whole row back, because the three boxes
    ''' share one column (b909).
    ''' </summary>
    Private Sub B909A_LostFocus(sender As Object, e As EventArgs) Handles B909A.LostFocus
        ' c122Value holds the text captured when the box got focus, so leaving the box unchanged
        ' does no database work. Nothing is written unless ID holds a numeric value.
        If c122Value <> B909A.Text And IsNumeric(ID.Text) Then
            ' Uppercasing before the checks means a typed "b" is accepted and stored as "B".
            B909A.Text = UCase(B909A.Text)
            ' The checks below run only when the row is incomplete or the section is not A to D. A
            ' row with a six-character grid, a valid section and a numeric number goes straight to the save.
            If Not Len(B909.Text) = 6 Or B909A.Text = "" Or Not IsNumeric(B909B.Text) Or (B909A.Text <> "A" And B909A.Text <> "B" And B909A.Text <> "C" And B909A.Text <> "D") Then
                ' An emptied section clears the whole row on screen; the save below then sees
                ' empty boxes and writes NULL.
                If B909A.Text = "" Then
                    B909.Text = ""
                    B909B.Text = ""
                ElseIf B909A.Text <> "A" And B909A.Text <> "B" And B909A.Text <> "C" And B909A.Text <> "D" Then
                    ' Style 48 shows the warning icon with an OK button. Exit Sub leaves the typed
                    ' text in the box and the stored column untouched.
                    MsgBox("The Grid Section entry must be in the form of A, B, C, or D.", 48, "Entry Error")
                    Exit Sub
                End If
            End If
            Dim SQL As String
            ' The row is stored as grid, then section, then a comma, then POD. For example SEA123,
            ' B and 42 become "SEA123B,42". EscapeString escapes quote characters so the joined
            ' text stays inside the SQL literal.
            If B909.Text <> "" And B909A.Text <> "" And B909B.Text <> "" Then
                SQL = "UPDATE CAPF122 SET b909='" & MySqlHelper.EscapeString(B909.Text & B909A.Text & "," & B909B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                ' Reached whenever any of the three boxes is empty, so a row that is still being
                ' filled in is saved as NULL.
                SQL = "UPDATE CAPF122 SET b909=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(SQL)
        End If
    End Sub

    ''' <summary>
    ''' Records the POD box's starting text so its LostFocus handler can tell whether it was edited.
    ''' </summary>
    Private Sub B909B_GotFocus(sender As Object, e As EventArgs) Handles B909B.GotFocus
        c122Value = B909B.Text
    End Sub

    ''' <summary>
    ''' Validates the POD box of row 909 and rewrites the b909 column from all three boxes.
    ''' </summary>
    Private Sub B909B_LostFocus(sender As Object, e As EventArgs) Handles B909B.LostFocus
        If c122Value <> B909B.Text And IsNumeric(ID.Text) Then
            ' Or and OrElse share one precedence level and group left to right. If Not IsNumeric
            ' is true, OrElse stops there, so CDbl only ever runs on text IsNumeric accepted.
            ' Decimals pass the 0 to 99 range, for example "2.5".
            If Not Len(B909.Text) = 6 Or B909A.Text = "" Or Not IsNumeric(B909B.Text) OrElse CDbl(B909B.Text) < 0 OrElse CDbl(B909B.Text) > 99 Then
                ' Emptying the POD box clears the grid and section too, and the save then writes
                ' NULL.
                If B909B.Text = "" Then
                    B909.Text = ""
                    B909A.Text = ""
                ElseIf Not IsNumeric(B909B.Text) OrElse CDbl(B909B.Text) < 0 OrElse CDbl(B909B.Text) > 99 Then
                    ' A non-numeric or out-of-range entry is rejected here without saving.
                    MsgBox("The Grid POD entry must be a number between 0 and 99", 48, "Entry Error")
                    Exit Sub
                End If
            End If
            Dim SQL As String
            ' With SEA123 and C in the other boxes, a POD of 7 is saved as "SEA123C,7".
            If B909.Text <> "" And B909A.Text <> "" And B909B.Text <> "" Then
                SQL = "UPDATE CAPF122 SET b909='" & MySqlHelper.EscapeString(B909.Text & B909A.Text & "," & B909B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                SQL = "UPDATE CAPF122 SET b909=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(SQL)
        End If
    End Sub

    ''' <summary>
    ''' Captures the grid box's starting text for the comparison in B910_LostFocus.
    ''' </summary>
    Private Sub B910_GotFocus(sender As Object, e As EventArgs) Handles B910.GotFocus
        c122Value = B910.Text
    End Sub

    ''' <summary>
    ''' Validates the grid box of row 910 and rewrites column b910 from the three boxes.
    ''' </summary>
    Private Sub B910_LostFocus(sender As Object, e As EventArgs) Handles B910.LostFocus
        If c122Value <> B910.Text And IsNumeric(ID.Text) Then
            ' The grid is uppercased before it is checked and saved, so "sea123" is stored as
            ' "SEA123".
            B910.Text = UCase(B910.Text)
            ' Acts as a gate: a six-character grid with a filled section and numeric POD skips all
            ' checks and goes straight to the save.
            If Not Len(B910.Text) = 6 Or B910A.Text = "" Or Not IsNumeric(B910B.Text) Then
                ' An emptied grid blanks the section and POD boxes so the whole row clears
                ' together.
                If B910.Text = "" Then
                    B910A.Text = ""
                    B910B.Text = ""
                ElseIf Len(B910.Text) <> 6 Then
                    MsgBox("The Grid entry must in the form CCCnnn where CCC is the chart name and nnn is a three digit Grid number (i.e., SEA123).", 48, "Entry Error")
                    Exit Sub
                End If
            End If
            Dim SQL As String
            ' Partial rows take the NULL branch. For example, grid "SEA123" with section "" writes
            ' b910=NULL until the other boxes are filled.
            If B910.Text <> "" And B910A.Text <> "" And B910B.Text <> "" Then
                SQL = "UPDATE CAPF122 SET b910='" & MySqlHelper.EscapeString(B910.Text & B910A.Text & "," & B910B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                SQL = "UPDATE CAPF122 SET b910=NULL WHERE fid='" & ID.Text & "'"
            End If
            ' The statement text is handed to SQLexecute as built; no parameters are used.
            SQLexecute(SQL)
        End If
    End Sub

    ''' <summary>
    ''' Captures the section box's starting text, overwriting the copy taken for whichever box had
    ''' focus before.
    ''' </summary>
    Private Sub B910A_GotFocus(sender As Object, e As EventArgs) Handles B910A.GotFocus
        c122Value = B910A.Text
    End Sub

    ''' <summary>
    ''' Same section rule as row 909, applied to row 910 and column b910.
    ''' </summary>
    Private Sub B910A_LostFocus(sender As Object, e As EventArgs) Handles B910A.LostFocus
        If c122Value <> B910A.Text And IsNumeric(ID.Text) Then
            B910A.Text = UCase(B910A.Text)
            ' A lowercase entry such as "d" has already become "D" here, so it passes the letter
            ' test.
            If Not Len(B910.Text) = 6 Or B910A.Text = "" Or Not IsNumeric(B910B.Text) Or (B910A.Text <> "A" And B910A.Text <> "B" And B910A.Text <> "C" And B910A.Text <> "D") Then
                If B910A.Text = "" Then
                    B910.Text = ""
                    B910B.Text = ""
                ElseIf B910A.Text <> "A" And B910A.Text <> "B" And B910A.Text <> "C" And B910A.Text <> "D" Then
                    MsgBox("The Grid Section entry must be in the form of A, B, C, or D.", 48, "Entry Error")
                    Exit Sub
                End If
            End If
            Dim SQL As String
            ' All three boxes must be non-empty for the joined value to be written; otherwise b910
            ' is set to NULL.
            If B910.Text <> "" And B910A.Text <> "" And B910B.Text <> "" Then
                SQL = "UPDATE CAPF122 SET b910='" & MySqlHelper.EscapeString(B910.Text & B910A.Text & "," & B910B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                SQL = "UPDATE CAPF122 SET b910=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(SQL)
        End If
    End Sub

    ''' <summary>
    ''' Captures the POD box's starting text for the change check in B910B_LostFocus.
    ''' </summary>
    Private Sub B910B_GotFocus(sender As Object, e As EventArgs) Handles B910B.GotFocus
        c122Value = B910B.Text
    End Sub

    ''' <summary>
    ''' POD rule for row 910: a number from 0 to 99 inclusive, or empty to clear the row.
    ''' </summary>
    Private Sub B910B_LostFocus(sender As Object, e As EventArgs) Handles B910B.LostFocus
        If c122Value <> B910B.Text And IsNumeric(ID.Text) Then
            ' The text "100" fails the upper bound and "-1" fails the lower bound, so both reach
            ' the message below.
            If Not Len(B910.Text) = 6 Or B910A.Text = "" Or Not IsNumeric(B910B.Text) OrElse CDbl(B910B.Text) < 0 OrElse CDbl(B910B.Text) > 99 Then
                If B910B.Text = "" Then
                    B910.Text = ""
                    B910A.Text = ""
                ElseIf Not IsNumeric(B910B.Text) OrElse CDbl(B910B.Text) < 0 OrElse CDbl(B910B.Text) > 99 Then
                    MsgBox("The Grid POD entry must be a number between 0 and 99", 48, "Entry Error")
                    Exit Sub
                End If
            End If
            Dim SQL As String
            ' For example, grid "SEA123", section "A" and POD "99" store "SEA123A,99".
            If B910.Text <> "" And B910A.Text <> "" And B910B.Text <> "" Then
                SQL = "UPDATE CAPF122 SET b910='" & MySqlHelper.EscapeString(B910.Text & B910A.Text & "," & B910B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                SQL = "UPDATE CAPF122 SET b910=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(SQL)
        End If
    End Sub

    ''' <summary>
    ''' Captures the grid box's starting text for the change check in B911_LostFocus.
    ''' </summary>
    Private Sub B911_GotFocus(sender As Object, e As EventArgs) Handles B911.GotFocus
        c122Value = B911.Text
    End Sub

    ''' <summary>
    ''' Grid rule for row 911, written to column b911.
    ''' </summary>
    Private Sub B911_LostFocus(sender As Object, e As EventArgs) Handles B911.LostFocus
        If c122Value <> B911.Text And IsNumeric(ID.Text) Then
            B911.Text = UCase(B911.Text)
            ' Any row that is incomplete or has a non-numeric POD enters the checks. Only a blank
            ' grid or a wrong length changes the flow.
            If Not Len(B911.Text) = 6 Or B911A.Text = "" Or Not IsNumeric(B911B.Text) Then
                If B911.Text = "" Then
                    B911A.Text = ""
                    B911B.Text = ""
                ElseIf Len(B911.Text) <> 6 Then
                    MsgBox("The Grid entry must in the form CCCnnn where CCC is the chart name and nnn is a three digit Grid number (i.e., SEA123).", 48, "Entry Error")
                    Exit Sub
                End If
            End If
            Dim SQL As String
            ' The save uses the uppercased grid set above, so the database copy matches what the
            ' box now shows.
            If B911.Text <> "" And B911A.Text <> "" And B911B.Text <> "" Then
                SQL = "UPDATE CAPF122 SET b911='" & MySqlHelper.EscapeString(B911.Text & B911A.Text & "," & B911B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                SQL = "UPDATE CAPF122 SET b911=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(SQL)
        End If
    End Sub

    ''' <summary>
    ''' Captures the section box's starting text for the change check in B911A_LostFocus.
    ''' </summary>
    Private Sub B911A_GotFocus(sender As Object, e As EventArgs) Handles B911A.GotFocus
        c122Value = B911A.Text
    End Sub

    ''' <summary>
    ''' Section rule for row 911, same steps as the other section handlers.
    ''' </summary>
    Private Sub B911A_LostFocus(sender As Object, e As EventArgs) Handles B911A.LostFocus
        If c122Value <> B911A.Text And IsNumeric(ID.Text) Then
            B911A.Text = UCase(B911A.Text)
            If Not Len(B911.Text) = 6 Or B911A.Text = "" Or Not IsNumeric(B911B.Text) Or (B911A.Text <> "A" And B911A.Text <> "B" And B911A.Text <> "C" And B911A.Text <> "D") Then
                ' Blanking the section clears grid and POD, and b911 is then set to NULL.
                If B911A.Text = "" Then
                    B911.Text = ""
                    B911B.Text = ""
                ElseIf B911A.Text <> "A" And B911A.Text <> "B" And B911A.Text <> "C" And B911A.Text <> "D" Then
                    MsgBox("The Grid Section entry must be in the form of A, B, C, or D.", 48, "Entry Error")
                    Exit Sub
                End If
            End If
            Dim SQL As String
            ' Joins grid, section, comma and POD, for example "SEA123D,0".
            If B911.Text <> "" And B911A.Text <> "" And B911B.Text <> "" Then
                SQL = "UPDATE CAPF122 SET b911='" & MySqlHelper.EscapeString(B911.Text & B911A.Text & "," & B911B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                SQL = "UPDATE CAPF122 SET b911=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(SQL)
        End If
    End Sub

    ''' <summary>
    ''' Captures the POD box's starting text for the change check in B911B_LostFocus.
    ''' </summary>
    Private Sub B911B_GotFocus(sender As Object, e As EventArgs) Handles B911B.GotFocus
        c122Value = B911B.Text
    End Sub

    ''' <summary>
    ''' POD rule for row 911, written to column b911.
    ''' </summary>
    Private Sub B911B_LostFocus(sender As Object, e As EventArgs) Handles B911B.LostFocus
        If c122Value <> B911B.Text And IsNumeric(ID.Text) Then
            ' OrElse keeps CDbl from running on non-numeric text, which would otherwise throw an
            ' InvalidCastException.
            If Not Len(B911.Text) = 6 Or B911A.Text = "" Or Not IsNumeric(B911B.Text) OrElse CDbl(B911B.Text) < 0 OrElse CDbl(B911B.Text) > 99 Then
                If B911B.Text = "" Then
                    B911.Text = ""
                    B911A.Text = ""
                ElseIf Not IsNumeric(B911B.Text) OrElse CDbl(B911B.Text) < 0 OrElse CDbl(B911B.Text) > 99 Then
                    MsgBox("The Grid POD entry must be a number between 0 and 99", 48, "Entry Error")
                    Exit Sub
                End If
            End If
            Dim SQL As String
            ' The POD is written as typed, so "05" is stored as "SEA123B,05" rather than as a
            ' reformatted number.
            If B911.Text <> "" And B911A.Text <> "" And B911B.Text <> "" Then
                SQL = "UPDATE CAPF122 SET b911='" & MySqlHelper.EscapeString(B911.Text & B911A.Text & "," & B911B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                SQL = "UPDATE CAPF122 SET b911=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(SQL)
        End If
    End Sub

    ''' <summary>
    ''' Captures the grid box's starting text for the change check in B912_LostFocus.
    ''' </summary>
    Private Sub B912_GotFocus(sender As Object, e As EventArgs) Handles B912.GotFocus
        c122Value = B912.Text
    End Sub

    ''' <summary>
    ''' Grid rule for row 912, written to column b912.
    ''' </summary>
    Private Sub B912_LostFocus(sender As Object, e As EventArgs) Handles B912.LostFocus
        If c122Value <> B912.Text And IsNumeric(ID.Text) Then
            B912.Text = UCase(B912.Text)
            If Not Len(B912.Text) = 6 Or B912A.Text = "" Or Not IsNumeric(B912B.Text) Then
                ' An empty grid blanks the other two boxes, so the row is written as NULL below.
                If B912.Text = "" Then
                    B912A.Text = ""
                    B912B.Text = ""
                ElseIf Len(B912.Text) <> 6 Then
                    MsgBox("The Grid entry must in the form CCCnnn where CCC is the chart name and nnn is a three digit Grid number (i.e., SEA123).", 48, "Entry Error")
                    Exit Sub
                End If
            End If
            Dim SQL As String
            ' Only a row with all three boxes filled keeps a value in b912.
            If B912.Text <> "" And B912A.Text <> "" And B912B.Text <> "" Then
                SQL = "UPDATE CAPF122 SET b912='" & MySqlHelper.EscapeString(B912.Text & B912A.Text & "," & B912B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                SQL = "UPDATE CAPF122 SET b912=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(SQL)
        End If
    End Sub

    ''' <summary>
    ''' Captures the section box's starting text for the change check in B912A_LostFocus.
    ''' </summary>
    Private Sub B912A_GotFocus(sender As Object, e As EventArgs) Handles B912A.GotFocus
        c122Value = B912A.Text
    End Sub

    ''' <summary>
    ''' Section rule for row 912, written to column b912.
    ''' </summary>
    Private Sub B912A_LostFocus(sender As Object, e As EventArgs) Handles B912A.LostFocus
        If c122Value <> B912A.Text And IsNumeric(ID.Text) Then
            B912A.Text = UCase(B912A.Text)
            If Not Len(B912.Text) = 6 Or B912A.Text = "" Or Not IsNumeric(B912B.Text) Or (B912A.Text <> "A" And B912A.Text <> "B" And B912A.Text <> "C" And B912A.Text <> "D") Then
                If B912A.Text = "" Then
                    B912.Text = ""
                    B912B.Text = ""
                ElseIf B912A.Text <> "A" And B912A.Text <> "B" And B912A.Text <> "C" And B912A.Text <> "D" Then
                    MsgBox("The Grid Section entry must be in the form of A, B, C, or D.", 48, "Entry Error")
                    Exit Sub
                End If
            End If
            Dim SQL As String
            ' For example, "SEA123" with "C" and "12" gives "SEA123C,12".
            If B912.Text <> "" And B912A.Text <> "" And B912B.Text <> "" Then
                SQL = "UPDATE CAPF122 SET b912='" & MySqlHelper.EscapeString(B912.Text & B912A.Text & "," & B912B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                SQL = "UPDATE CAPF122 SET b912=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(SQL)
        End If
    End Sub

    ''' <summary>
    ''' Captures the POD box's starting text for the change check in B912B_LostFocus.
    ''' </summary>
    Private Sub B912B_GotFocus(sender As Object, e As EventArgs) Handles B912B.GotFocus
        c122Value = B912B.Text
    End Sub

    ''' <summary>
    ''' POD rule for row 912, written to column b912.
    ''' </summary>
    Private Sub B912B_LostFocus(sender As Object, e As EventArgs) Handles B912B.LostFocus
        If c122Value <> B912B.Text And IsNumeric(ID.Text) Then
            If Not Len(B912.Text) = 6 Or B912A.Text = "" Or Not IsNumeric(B912B.Text) OrElse CDbl(B912B.Text) < 0 OrElse CDbl(B912B.Text) > 99 Then
                ' An empty POD clears the whole row and leads to the NULL update.
                If B912B.Text = "" Then
                    B912.Text = ""
                    B912A.Text = ""
                ElseIf Not IsNumeric(B912B.Text) OrElse CDbl(B912B.Text) < 0 OrElse CDbl(B912B.Text) > 99 Then
                    MsgBox("The Grid POD entry must be a number between 0 and 99", 48, "Entry Error")
                    Exit Sub
                End If
            End If
            Dim SQL As String
            If B912.Text <> "" And B912A.Text <> "" And B912B.Text <> "" Then
                ' All three boxes must be filled to reach this branch; any blank gives the NULL
                ' update.
                SQL = "UPDATE CAPF122 SET b912='" & MySqlHelper.EscapeString(B912.Text & B912A.Text & "," & B912B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                SQL = "UPDATE CAPF122 SET b912=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(SQL)
        End If
    End Sub

    ''' <summary>
    ''' Captures the grid box's starting text for the change check in B913_LostFocus.
    ''' </summary>
    Private Sub B913_GotFocus(sender As Object, e As EventArgs) Handles B913.GotFocus
        c122Value = B913.Text
    End Sub

    ''' <summary>
    ''' Grid rule for row 913, written to column b913.
    ''' </summary>
    Private Sub B913_LostFocus(sender As Object, e As EventArgs) Handles B913.LostFocus
        If c122Value <> B913.Text And IsNumeric(ID.Text) Then
            ' Uppercased first so that both the length check and the stored value use the
            ' normalized text.
            B913.Text = UCase(B913.Text)
            If Not Len(B913.Text) = 6 Or B913A.Text = "" Or Not IsNumeric(B913B.Text) Then
                If B913.Text = "" Then
                    B913A.Text = ""
                    B913B.Text = ""
                ElseIf Len(B913.Text) <> 6 Then
                    MsgBox("The Grid entry must in the form CCCnnn where CCC is the chart name and nnn is a three digit Grid number (i.e., SEA123).", 48, "Entry Error")
                    Exit Sub
                End If
            End If
            Dim SQL As String
            If B913.Text <> "" And B913A.Text <> "" And B913B.Text <> "" Then
                ' The row is joined and escaped before being placed in the quoted literal.
                SQL = "UPDATE CAPF122 SET b913='" & MySqlHelper.EscapeString(B913.Text & B913A.Text & "," & B913B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                SQL = "UPDATE CAPF122 SET b913=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(SQL)
        End If
    End Sub

    ''' <summary>
    ''' Captures the section box's starting text for the change check in B913A_LostFocus.
    ''' </summary>
    Private Sub B913A_GotFocus(sender As Object, e As EventArgs) Handles B913A.GotFocus
        c122Value = B913A.Text
    End Sub

    ''' <summary>
    ''' Section rule for row 913, written to column b913.
    ''' </summary>
    Private Sub B913A_LostFocus(sender As Object, e As EventArgs) Handles B913A.LostFocus
        If c122Value <> B913A.Text And IsNumeric(ID.Text) Then
            B913A.Text = UCase(B913A.Text)
            If Not Len(B913.Text) = 6 Or B913A.Text = "" Or Not IsNumeric(B913B.Text) Or (B913A.Text <> "A" And B913A.Text <> "B" And B913A.Text <> "C" And B913A.Text <> "D") Then
                If B913A.Text = "" Then
                    B913.Text = ""
                    B913B.Text = ""
                ElseIf B913A.Text <> "A" And B913A.Text <> "B" And B913A.Text <> "C" And B913A.Text <> "D" Then
                    MsgBox("The Grid Section entry must be in the form of A, B, C, or D.", 48, "Entry Error")
                    Exit Sub
                End If
            End If
            Dim SQL As String
            If B913.Text <> "" And B913A.Text <> "" And B913B.Text <> "" Then
                SQL = "UPDATE CAPF122 SET b913='" & MySqlHelper.EscapeString(B913.Text & B913A.Text & "," & B913B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                SQL = "UPDATE CAPF122 SET b913=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(SQL)
        End If
    End Sub

    ''' <summary>
    ''' Captures the POD box's starting text for the change check in B913B_LostFocus.
    ''' </summary>
    Private Sub B913B_GotFocus(sender As Object, e As EventArgs) Handles B913B.GotFocus
        c122Value = B913B.Text
    End Sub

    ''' <summary>
    ''' POD rule for row 913, written to column b913.
    ''' </summary>
    Private Sub B913B_LostFocus(sender As Object, e As EventArgs) Handles B913B.LostFocus
        If c122Value <> B913B.Text And IsNumeric(ID.Text) Then
            ' A non-numeric entry such as "x" makes the OrElse chain stop before CDbl and takes
            ' the error branch below.
            If Not Len(B913.Text) = 6 Or B913A.Text = "" Or Not IsNumeric(B913B.Text) OrElse CDbl(B913B.Text) < 0 OrElse CDbl(B913B.Text) > 99 Then
                If B913B.Text = "" Then
                    B913.Text = ""
                    B913A.Text = ""
                ElseIf Not IsNumeric(B913B.Text) OrElse CDbl(B913B.Text) < 0 OrElse CDbl(B913B.Text) > 99 Then
                    MsgBox("The Grid POD entry must be a number between 0 and 99", 48, "Entry Error")
                    Exit Sub
                End If
            End If
            Dim SQL As String
            If B913.Text <> "" And B913A.Text <> "" And B913B.Text <> "" Then
                ' The write replaces the whole b913 value, so editing one box rewrites all three
                ' parts.
                SQL = "UPDATE CAPF122 SET b913='" & MySqlHelper.EscapeString(B913.Text & B913A.Text & "," & B913B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                SQL = "UPDATE CAPF122 SET b913=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(SQL)
        End If
    End Sub

    ''' <summary>
    ''' Captures the grid box's starting text for the change check in B914_LostFocus.
    ''' </summary>
    Private Sub B914_GotFocus(sender As Object, e As EventArgs) Handles B914.GotFocus
        c122Value = B914.Text
    End Sub

    ''' <summary>
    ''' Grid rule for row 914, written to column b914, following the same steps as the rows above.
    ''' </summary>
    Private Sub B914_LostFocus(sender As Object, e As EventArgs) Handles B914.LostFocus
        If c122Value <> B914.Text And IsNumeric(ID.Text) Then
            B914.Text = UCase(B914.Text)
            If Not Len(B914.Text) = 6 Or B914A.Text = "" Or Not IsNumeric(B914B.Text) Then
                If B914.Text = "" Then
                    B914A.Text = ""
                    B914B.Text = ""
                ElseIf Len(B914.Text) <> 6 Then
                    ' The message uses style 48 and stops the handler, so no UPDATE is sent for a
                    ' grid of the wrong length.
                    MsgBox("The Grid entry must in the form CCCnnn where CCC is the chart name and nnn is a three digit Grid number (i.e., SEA123).", 48, "Entry Error")
                    Exit Sub
                End If
            End If
            Dim SQL As String
            If B914.Text <> "" And B914A.Text <> "" And B914B.Text <> "" Then
                ' With section and POD filled, "SEA123" is stored in the form "SEA123A,5".
                SQL = "UPDATE CAPF122 SET b914='" & MySqlHelper.EscapeString(B914.Text & B914A.Text & "," & B914B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                SQL = "UPDATE CAPF122 SET b914=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(SQL)
        End If
    End Sub

    ''' <summary>
    ''' Captures the section box's starting text so its later LostFocus can tell whether it was
    ''' edited.
    ''' </summary>
    Private Sub B914A_GotFocus(sender As Object, e As EventArgs) Handles B914A.GotFocus
        c122Value = B914A.Text
    End Sub

End Class
