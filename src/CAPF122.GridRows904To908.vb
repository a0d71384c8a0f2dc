' Saves grid rows 904 to 908 of the CAPF122 record, plus the row 909 grid, as the user leaves each
' box. Each row has three boxes: a six-character grid, a section letter A to D, and a POD number
' from 0 to 99. Each GotFocus handler copies its box's text into the shared field c122Value. A
' LostFocus handler writes to the database only when the text differs from that copy and ID holds
' a numeric key. The three parts are joined into one column value, such as SEA123B,45, or the
' column is set to NULL when any part is blank; invalid input shows a message and writes nothing.
Imports MySql.Data.MySqlClient

Partial Public Class CAPF122
    Inherits System.Windows.Forms.Form

    '----------------------B904----------------------
    Private Sub B904A_LostFocus(sender As Object, e As EventArgs) Handles B904A.LostFocus
        ' c122Value holds the text captured when a box last got focus, so an untouched section box
        ' or a non-numeric ID skips both the checks and the database write.
        If c122Value <> B904A.Text And IsNumeric(ID.Text) Then
            ' Upper-casing before the test lets a typed b pass as B, and the stored value then
            ' carries the capital letter.
            B904A.Text = UCase(B904A.Text)
            ' The checks below run only while the row is incomplete or the section is not A to D:
            ' the grid is not 6 characters, the section is blank or invalid, or the POD is not numeric.
            If Len(B904.Text) <> 6 Or B904A.Text = "" Or Not IsNumeric(B904B.Text) Or (B904A.Text <> "A" And B904A.Text <> "B" And B904A.Text <> "C" And B904A.Text <> "D") Then
                ' A blank section empties the grid and POD boxes as well, so the statement chosen
                ' below is the NULL one.
                If B904A.Text = "" Then
                    B904.Text = ""
                    B904B.Text = ""
                ElseIf B904A.Text <> "A" And B904A.Text <> "B" And B904A.Text <> "C" And B904A.Text <> "D" Then
                    ' Any other letter, such as E, leaves before the write, so b904 keeps whatever
                    ' it held before.
                    MsgBox("The Grid Section entry must be in the form of A, B, C, or D.", MsgBoxStyle.Exclamation, "Entry Error")
                    Exit Sub
                End If
            End If
            Dim newText As String
            ' All three boxes must be filled for a text value; any blank part, such as a grid and
            ' section with no POD yet, stores NULL.
            If B904.Text <> "" And B904A.Text <> "" And B904B.Text <> "" Then
                ' The parts are joined as grid, section, comma, POD, so SEA123, B and 45 give
                ' SEA123B,45. EscapeString is applied to that joined value, and the key is
                ' ID.Text, which the outer test requires to be numeric.
                newText = "UPDATE CAPF122 SET b904='" & MySqlHelper.EscapeString(B904.Text & B904A.Text & "," & B904B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                newText = "UPDATE CAPF122 SET b904=NULL WHERE fid='" & ID.Text & "'"
            End If
            ' Module1.SQLexecute receives the finished UPDATE text, and no result is read back
            ' here.
            Module1.SQLexecute(newText)
        End If
    End Sub
    ''' <summary>
    ''' Saves the POD text on entry so B904B_LostFocus can tell whether it changed.
    ''' </summary>
    Private Sub B904B_GotFocus(sender As Object, e As EventArgs) Handles B904B.GotFocus
        c122Value = B904B.Text
    End Sub
    Private Sub B904B_LostFocus(sender As Object, e As EventArgs) Handles B904B.LostFocus
        If c122Value <> B904B.Text And IsNumeric(ID.Text) Then
            ' Or and OrElse share one precedence and group left to right, so when Not IsNumeric is
            ' true the OrElse tests are skipped and CDbl never sees text like abc. A numeric POD
            ' is then range-checked: 100 and -1 fail, while 12.5 passes.
            If Len(B904.Text) <> 6 Or B904A.Text = "" Or Not IsNumeric(B904B.Text) OrElse CDbl(B904B.Text) < 0 OrElse CDbl(B904B.Text) > 99 Then
                ' Emptying the POD clears grid and section too, so the row is written as NULL.
                If B904B.Text = "" Then
                    B904.Text = ""
                    B904A.Text = ""
                ElseIf Not IsNumeric(B904B.Text) OrElse CDbl(B904B.Text) < 0 OrElse CDbl(B904B.Text) > 99 Then
                    MsgBox("The Grid POD entry must be a number between 0 and 99", MsgBoxStyle.Exclamation, "Entry Error")
                    Exit Sub
                End If
            End If
            Dim newText As String
            If B904.Text <> "" And B904A.Text <> "" And B904B.Text <> "" Then
                newText = "UPDATE CAPF122 SET b904='" & MySqlHelper.EscapeString(B904.Text & B904A.Text & "," & B904B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                ' Reached with any part blank, which is also how clearing one box removes the
                ' whole stored row.
                newText = "UPDATE CAPF122 SET b904=NULL WHERE fid='" & ID.Text & "'"
            End If
            Module1.SQLexecute(newText)
        End If
    End Sub

    '----------------------B905----------------------
    Private Sub B905_GotFocus(sender As Object, e As EventArgs) Handles B905.GotFocus
        ' c122Value is one field shared by these handlers, so it reflects the box entered most
        ' recently, here the grid.
        c122Value = B905.Text
    End Sub
    Private Sub B905_LostFocus(sender As Object, e As EventArgs) Handles B905.LostFocus
        ' Runs only when the grid text differs from the value saved on entry and ID is numeric.
        If c122Value <> B905.Text And IsNumeric(ID.Text) Then
            ' Upper-casing makes sea123 and SEA123 store the same grid.
            B905.Text = UCase(B905.Text)
            ' The grid is tested by length alone: SEA123 passes, while SEA12 or SEA1234 does not.
            If Len(B905.Text) <> 6 Or B905A.Text = "" Or Not IsNumeric(B905B.Text) Then
                ' An emptied grid clears section and POD, so the row is stored as NULL.
                If B905.Text = "" Then
                    B905A.Text = ""
                    B905B.Text = ""
                ElseIf Len(B905.Text) <> 6 Then
                    MsgBox("The Grid entry must in the form CCCnnn where CCC is the chart name and nnn is a three digit Grid number (i.e., SEA123).", MsgBoxStyle.Exclamation, "Entry Error")
                    ' Leaving here skips the UPDATE, so b905 keeps its earlier stored value.
                    Exit Sub
                End If
            End If
            Dim newText As String
            If B905.Text <> "" And B905A.Text <> "" And B905B.Text <> "" Then
                ' Grid NOR045, section A and POD 12 give the column value NOR045A,12.
                newText = "UPDATE CAPF122 SET b905='" & MySqlHelper.EscapeString(B905.Text & B905A.Text & "," & B905B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                newText = "UPDATE CAPF122 SET b905=NULL WHERE fid='" & ID.Text & "'"
            End If
            Module1.SQLexecute(newText)
        End If
    End Sub
    Private Sub B905A_GotFocus(sender As Object, e As EventArgs) Handles B905A.GotFocus
        c122Value = B905A.Text
    End Sub
    Private Sub B905A_LostFocus(sender As Object, e As EventArgs) Handles B905A.LostFocus
        If c122Value <> B905A.Text And IsNumeric(ID.Text) Then
            ' Upper-casing comes before the letter test, so an a entered in lower case is
            ' accepted.
            B905A.Text = UCase(B905A.Text)
            If Len(B905.Text) <> 6 Or B905A.Text = "" Or Not IsNumeric(B905B.Text) Or (B905A.Text <> "A" And B905A.Text <> "B" And B905A.Text <> "C" And B905A.Text <> "D") Then
                ' Clearing the section wipes grid and POD and leads to the NULL statement.
                If B905A.Text = "" Then
                    B905.Text = ""
                    B905B.Text = ""
                ElseIf B905A.Text <> "A" And B905A.Text <> "B" And B905A.Text <> "C" And B905A.Text <> "D" Then
                    ' No write happens for a bad letter, and the message is the only result.
                    MsgBox("The Grid Section entry must be in the form of A, B, C, or D.", MsgBoxStyle.Exclamation, "Entry Error")
                    Exit Sub
                End If
            End If
            Dim newText As String
            ' A filled section with an empty grid or POD still reaches this test and writes NULL.
            If B905.Text <> "" And B905A.Text <> "" And B905B.Text <> "" Then
                newText = "UPDATE CAPF122 SET b905='" & MySqlHelper.EscapeString(B905.Text & B905A.Text & "," & B905B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                newText = "UPDATE CAPF122 SET b905=NULL WHERE fid='" & ID.Text & "'"
            End If
            Module1.SQLexecute(newText)
        End If
    End Sub
    Private Sub B905B_GotFocus(sender As Object, e As EventArgs) Handles B905B.GotFocus
        c122Value = B905B.Text
    End Sub
    Private Sub B905B_LostFocus(sender As Object, e As EventArgs) Handles B905B.LostFocus
        If c122Value <> B905B.Text And IsNumeric(ID.Text) Then
            ' Because of the left-to-right grouping, CDbl is evaluated only once the POD is known
            ' to be numeric.
            If Len(B905.Text) <> 6 Or B905A.Text = "" Or Not IsNumeric(B905B.Text) OrElse CDbl(B905B.Text) < 0 OrElse CDbl(B905B.Text) > 99 Then
                If B905B.Text = "" Then
                    B905.Text = ""
                    B905A.Text = ""
                ElseIf Not IsNumeric(B905B.Text) OrElse CDbl(B905B.Text) < 0 OrElse CDbl(B905B.Text) > 99 Then
                    ' Values such as 150 or -3 stop here before any UPDATE is built.
                    MsgBox("The Grid POD entry must be a number between 0 and 99", MsgBoxStyle.Exclamation, "Entry Error")
                    Exit Sub
                End If
            End If
            Dim newText As String
            If B905.Text <> "" And B905A.Text <> "" And B905B.Text <> "" Then
                ' POD 0 is accepted, so SEA123C,0 is a storable value.
                newText = "UPDATE CAPF122 SET b905='" & MySqlHelper.EscapeString(B905.Text & B905A.Text & "," & B905B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                newText = "UPDATE CAPF122 SET b905=NULL WHERE fid='" & ID.Text & "'"
            End If
            Module1.SQLexecute(newText)
        End If
    End Sub

    '----------------------B906----------------------
    Private Sub B906_GotFocus(sender As Object, e As EventArgs) Handles B906.GotFocus
        ' Records the grid text so B906_LostFocus can skip unchanged values.
        c122Value = B906.Text
    End Sub
    Private Sub B906_LostFocus(sender As Object, e As EventArgs) Handles B906.LostFocus
        If c122Value <> B906.Text And IsNumeric(ID.Text) Then
            B906.Text = UCase(B906.Text)
            ' A wrong-length grid, a blank section or a non-numeric POD each enters this block,
            ' but only the two cases tested inside act on it.
            If Len(B906.Text) <> 6 Or B906A.Text = "" Or Not IsNumeric(B906B.Text) Then
                If B906.Text = "" Then
                    B906A.Text = ""
                    B906B.Text = ""
                ElseIf Len(B906.Text) <> 6 Then
                    ' The message stops the handler; a grid like SEA12 stays in the box and
                    ' nothing is written.
                    MsgBox("The Grid entry must in the form CCCnnn where CCC is the chart name and nnn is a three digit Grid number (i.e., SEA123).", MsgBoxStyle.Exclamation, "Entry Error")
                    Exit Sub
                End If
            End If
            Dim newText As String
            ' Emptiness alone decides between the text value and NULL here.
            If B906.Text <> "" And B906A.Text <> "" And B906B.Text <> "" Then
                newText = "UPDATE CAPF122 SET b906='" & MySqlHelper.EscapeString(B906.Text & B906A.Text & "," & B906B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                newText = "UPDATE CAPF122 SET b906=NULL WHERE fid='" & ID.Text & "'"
            End If
            Module1.SQLexecute(newText)
        End If
    End Sub
    Private Sub B906A_GotFocus(sender As Object, e As EventArgs) Handles B906A.GotFocus
        c122Value = B906A.Text
    End Sub
    Private Sub B906A_LostFocus(sender As Object, e As EventArgs) Handles B906A.LostFocus
        If c122Value <> B906A.Text And IsNumeric(ID.Text) Then
            B906A.Text = UCase(B906A.Text)
            ' A section that is not A to D enters this block even when grid and POD are complete.
            If Len(B906.Text) <> 6 Or B906A.Text = "" Or Not IsNumeric(B906B.Text) Or (B906A.Text <> "A" And B906A.Text <> "B" And B906A.Text <> "C" And B906A.Text <> "D") Then
                If B906A.Text = "" Then
                    ' With the section blank, the other two boxes are cleared as well, giving a
                    ' NULL write.
                    B906.Text = ""
                    B906B.Text = ""
                ElseIf B906A.Text <> "A" And B906A.Text <> "B" And B906A.Text <> "C" And B906A.Text <> "D" Then
                    MsgBox("The Grid Section entry must be in the form of A, B, C, or D.", MsgBoxStyle.Exclamation, "Entry Error")
                    ' Exit Sub skips the statement, so b906 in the database is untouched by the
                    ' bad letter.
                    Exit Sub
                End If
            End If
            Dim newText As String
            If B906.Text <> "" And B906A.Text <> "" And B906B.Text <> "" Then
                ' Section C with grid SEA200 and POD 5 is saved as SEA200C,5.
                newText = "UPDATE CAPF122 SET b906='" & MySqlHelper.EscapeString(B906.Text & B906A.Text & "," & B906B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                newText = "UPDATE CAPF122 SET b906=NULL WHERE fid='" & ID.Text & "'"
            End If
            Module1.SQLexecute(newText)
        End If
    End Sub
    Private Sub B906B_GotFocus(sender As Object, e As EventArgs) Handles B906B.GotFocus
        c122Value = B906B.Text
    End Sub
    Private Sub B906B_LostFocus(sender As Object, e As EventArgs) Handles B906B.LostFocus
        If c122Value <> B906B.Text And IsNumeric(ID.Text) Then
            ' A blank section also enters this block and falls through, so the write below stores
            ' NULL.
            If Len(B906.Text) <> 6 Or B906A.Text = "" Or Not IsNumeric(B906B.Text) OrElse CDbl(B906B.Text) < 0 OrElse CDbl(B906B.Text) > 99 Then
                If B906B.Text = "" Then
                    B906.Text = ""
                    B906A.Text = ""
                ElseIf Not IsNumeric(B906B.Text) OrElse CDbl(B906B.Text) < 0 OrElse CDbl(B906B.Text) > 99 Then
                    ' Shown for a POD that is not a number or lies outside 0 to 99, and nothing is
                    ' written.
                    MsgBox("The Grid POD entry must be a number between 0 and 99", MsgBoxStyle.Exclamation, "Entry Error")
                    Exit Sub
                End If
            End If
            Dim newText As String
            If B906.Text <> "" And B906A.Text <> "" And B906B.Text <> "" Then
                ' POD 99 is the top accepted value, giving for instance SEA123D,99.
                newText = "UPDATE CAPF122 SET b906='" & MySqlHelper.EscapeString(B906.Text & B906A.Text & "," & B906B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                newText = "UPDATE CAPF122 SET b906=NULL WHERE fid='" & ID.Text & "'"
            End If
            Module1.SQLexecute(newText)
        End If
    End Sub

    '----------------------B907----------------------
    Private Sub B907_GotFocus(sender As Object, e As EventArgs) Handles B907.GotFocus
        ' Entry snapshot for the grid box, compared when the box loses focus.
        c122Value = B907.Text
    End Sub
    Private Sub B907_LostFocus(sender As Object, e As EventArgs) Handles B907.LostFocus
        If c122Value <> B907.Text And IsNumeric(ID.Text) Then
            B907.Text = UCase(B907.Text)
            ' A correct grid with section or POD still blank enters here but matches neither inner
            ' case, so control reaches the NULL write.
            If Len(B907.Text) <> 6 Or B907A.Text = "" Or Not IsNumeric(B907B.Text) Then
                If B907.Text = "" Then
                    B907A.Text = ""
                    B907B.Text = ""
                ElseIf Len(B907.Text) <> 6 Then
                    ' The grid was upper-cased before this point, so the box shows capitals while
                    ' the message is displayed.
                    MsgBox("The Grid entry must in the form CCCnnn where CCC is the chart name and nnn is a three digit Grid number (i.e., SEA123).", MsgBoxStyle.Exclamation, "Entry Error")
                    Exit Sub
                End If
            End If
            Dim newText As String
            If B907.Text <> "" And B907A.Text <> "" And B907B.Text <> "" Then
                ' Grid ABC999, section B and POD 1 become ABC999B,1.
                newText = "UPDATE CAPF122 SET b907='" & MySqlHelper.EscapeString(B907.Text & B907A.Text & "," & B907B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                newText = "UPDATE CAPF122 SET b907=NULL WHERE fid='" & ID.Text & "'"
            End If
            Module1.SQLexecute(newText)
        End If
    End Sub
    Private Sub B907A_GotFocus(sender As Object, e As EventArgs) Handles B907A.GotFocus
        c122Value = B907A.Text
    End Sub
    Private Sub B907A_LostFocus(sender As Object, e As EventArgs) Handles B907A.LostFocus
        If c122Value <> B907A.Text And IsNumeric(ID.Text) Then
            B907A.Text = UCase(B907A.Text)
            ' The upper-cased text is what is tested, so only a single letter from A to D passes;
            ' AB fails.
            If Len(B907.Text) <> 6 Or B907A.Text = "" Or Not IsNumeric(B907B.Text) Or (B907A.Text <> "A" And B907A.Text <> "B" And B907A.Text <> "C" And B907A.Text <> "D") Then
                If B907A.Text = "" Then
                    B907.Text = ""
                    B907B.Text = ""
                ElseIf B907A.Text <> "A" And B907A.Text <> "B" And B907A.Text <> "C" And B907A.Text <> "D" Then
                    ' The handler ends here and the invalid letter remains in the box.
                    MsgBox("The Grid Section entry must be in the form of A, B, C, or D.", MsgBoxStyle.Exclamation, "Entry Error")
                    Exit Sub
                End If
            End If
            Dim newText As String
            If B907.Text <> "" And B907A.Text <> "" And B907B.Text <> "" Then
                ' The section sits between grid and comma, with no separator before it.
                newText = "UPDATE CAPF122 SET b907='" & MySqlHelper.EscapeString(B907.Text & B907A.Text & "," & B907B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                newText = "UPDATE CAPF122 SET b907=NULL WHERE fid='" & ID.Text & "'"
            End If
            Module1.SQLexecute(newText)
        End If
    End Sub
    Private Sub B907B_GotFocus(sender As Object, e As EventArgs) Handles B907B.GotFocus
        c122Value = B907B.Text
    End Sub
    Private Sub B907B_LostFocus(sender As Object, e As EventArgs) Handles B907B.LostFocus
        If c122Value <> B907B.Text And IsNumeric(ID.Text) Then
            ' The first three tests use Or, so each is evaluated, and only the POD comparisons use
            ' OrElse to keep CDbl away from non-numeric text.
            If Len(B907.Text) <> 6 Or B907A.Text = "" Or Not IsNumeric(B907B.Text) OrElse CDbl(B907B.Text) < 0 OrElse CDbl(B907B.Text) > 99 Then
                ' An emptied POD clears the row's other two boxes, matching what the grid and
                ' section handlers do.
                If B907B.Text = "" Then
                    B907.Text = ""
                    B907A.Text = ""
                ElseIf Not IsNumeric(B907B.Text) OrElse CDbl(B907B.Text) < 0 OrElse CDbl(B907B.Text) > 99 Then
                    MsgBox("The Grid POD entry must be a number between 0 and 99", MsgBoxStyle.Exclamation, "Entry Error")
                    Exit Sub
                End If
            End If
            Dim newText As String
            If B907.Text <> "" And B907A.Text <> "" And B907B.Text <> "" Then
                ' Built only when every part is non-empty.
                newText = "UPDATE CAPF122 SET b907='" & MySqlHelper.EscapeString(B907.Text & B907A.Text & "," & B907B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                newText = "UPDATE CAPF122 SET b907=NULL WHERE fid='" & ID.Text & "'"
            End If
            Module1.SQLexecute(newText)
        End If
    End Sub

    '----------------------B908----------------------
    Private Sub B908_GotFocus(sender As Object, e As EventArgs) Handles B908.GotFocus
        ' c122Value now refers to the grid of row 908.
        c122Value = B908.Text
    End Sub
    Private Sub B908_LostFocus(sender As Object, e As EventArgs) Handles B908.LostFocus
        If c122Value <> B908.Text And IsNumeric(ID.Text) Then
            B908.Text = UCase(B908.Text)
            ' This is the same entry test as in the other grid handlers, and only an empty grid or
            ' a wrong length acts inside it.
            If Len(B908.Text) <> 6 Or B908A.Text = "" Or Not IsNumeric(B908B.Text) Then
                ' Clearing the grid resets the other two boxes so no partial row remains on
                ' screen.
                If B908.Text = "" Then
                    B908A.Text = ""
                    B908B.Text = ""
                ElseIf Len(B908.Text) <> 6 Then
                    MsgBox("The Grid entry must in the form CCCnnn where CCC is the chart name and nnn is a three digit Grid number (i.e., SEA123).", MsgBoxStyle.Exclamation, "Entry Error")
                    Exit Sub
                End If
            End If
            Dim newText As String
            If B908.Text <> "" And B908A.Text <> "" And B908B.Text <> "" Then
                ' The column name b908 matches the row, and each row's handlers write only their
                ' own column.
                newText = "UPDATE CAPF122 SET b908='" & MySqlHelper.EscapeString(B908.Text & B908A.Text & "," & B908B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                newText = "UPDATE CAPF122 SET b908=NULL WHERE fid='" & ID.Text & "'"
            End If
            Module1.SQLexecute(newText)
        End If
    End Sub
    Private Sub B908A_GotFocus(sender As Object, e As EventArgs) Handles B908A.GotFocus
        c122Value = B908A.Text
    End Sub
    Private Sub B908A_LostFocus(sender As Object, e As EventArgs) Handles B908A.LostFocus
        If c122Value <> B908A.Text And IsNumeric(ID.Text) Then
            B908A.Text = UCase(B908A.Text)
            ' A section typed as a has already become A, so the letter test passes and the
            ' completeness checks decide.
            If Len(B908.Text) <> 6 Or B908A.Text = "" Or Not IsNumeric(B908B.Text) Or (B908A.Text <> "A" And B908A.Text <> "B" And B908A.Text <> "C" And B908A.Text <> "D") Then
                If B908A.Text = "" Then
                    B908.Text = ""
                    B908B.Text = ""
                ElseIf B908A.Text <> "A" And B908A.Text <> "B" And B908A.Text <> "C" And B908A.Text <> "D" Then
                    MsgBox("The Grid Section entry must be in the form of A, B, C, or D.", MsgBoxStyle.Exclamation, "Entry Error")
                    Exit Sub
                End If
            End If
            Dim newText As String
            If B908.Text <> "" And B908A.Text <> "" And B908B.Text <> "" Then
                ' Grid SEA321, section D and POD 20 are saved as SEA321D,20.
                newText = "UPDATE CAPF122 SET b908='" & MySqlHelper.EscapeString(B908.Text & B908A.Text & "," & B908B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                newText = "UPDATE CAPF122 SET b908=NULL WHERE fid='" & ID.Text & "'"
            End If
            Module1.SQLexecute(newText)
        End If
    End Sub
    Private Sub B908B_GotFocus(sender As Object, e As EventArgs) Handles B908B.GotFocus
        c122Value = B908B.Text
    End Sub
    Private Sub B908B_LostFocus(sender As Object, e As EventArgs) Handles B908B.LostFocus
        If c122Value <> B908B.Text And IsNumeric(ID.Text) Then
            ' A POD of 99.5 is numeric but above 99, so it is refused, while 98.5 passes.
            If Len(B908.Text) <> 6 Or B908A.Text = "" Or Not IsNumeric(B908B.Text) OrElse CDbl(B908B.Text) < 0 OrElse CDbl(B908B.Text) > 99 Then
                If B908B.Text = "" Then
                    B908.Text = ""
                    B908A.Text = ""
                ElseIf Not IsNumeric(B908B.Text) OrElse CDbl(B908B.Text) < 0 OrElse CDbl(B908B.Text) > 99 Then
                    MsgBox("The Grid POD entry must be a number between 0 and 99", MsgBoxStyle.Exclamation, "Entry Error")
                    Exit Sub
                End If
            End If
            Dim newText As String
            If B908.Text <> "" And B908A.Text <> "" And B908B.Text <> "" Then
                newText = "UPDATE CAPF122 SET b908='" & MySqlHelper.EscapeString(B908.Text & B908A.Text & "," & B908B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                newText = "UPDATE CAPF122 SET b908=NULL WHERE fid='" & ID.Text & "'"
            End If
            ' Runs for both the text statement and the NULL statement.
            Module1.SQLexecute(newText)
        End If
    End Sub
    '----------------------B909----------------------
    Private Sub B909_GotFocus(sender As Object, e As EventArgs) Handles B909.GotFocus
        ' Shared snapshot for the row 909 grid box.
        c122Value = B909.Text
    End Sub
    Private Sub B909_LostFocus(sender As Object, e As EventArgs) Handles B909.LostFocus
        If c122Value <> B909.Text And IsNumeric(ID.Text) Then
            B909.Text = UCase(B909.Text)
            ' The grid rules match the rows above: the length must be six, and section and POD
            ' decide between text and NULL.
            If Len(B909.Text) <> 6 Or B909A.Text = "" Or Not IsNumeric(B909B.Text) Then
                If B909.Text = "" Then
                    B909A.Text = ""
                    B909B.Text = ""
                ElseIf Len(B909.Text) <> 6 Then
                    ' A grid of the wrong length ends the handler with no write.
                    MsgBox("The Grid entry must in the form CCCnnn where CCC is the chart name and nnn is a three digit Grid number (i.e., SEA123).", MsgBoxStyle.Exclamation, "Entry Error")
                    Exit Sub
                End If
            End If
            Dim newText As String
            If B909.Text <> "" And B909A.Text <> "" And B909B.Text <> "" Then
                ' For grid SEA909, section A and POD 3 the column receives SEA909A,3.
                newText = "UPDATE CAPF122 SET b909='" & MySqlHelper.EscapeString(B909.Text & B909A.Text & "," & B909B.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                newText = "UPDATE CAPF122 SET b909=NULL WHERE fid='" & ID.Text & "'"
            End If
            ' The statement goes to Module1.SQLexecute in the same way as every other row's.
            Module1.SQLexecute(newText)
        End If
    End Sub
    ''' <summary>
    ''' Stores the section text in c122Value, replacing the grid snapshot taken by B909_GotFocus.
    ''' </summary>
    Private Sub B909A_GotFocus(sender As Object, e As EventArgs) Handles B909A.GotFocus
        c122Value = B909A.Text
    End Sub

End Class
