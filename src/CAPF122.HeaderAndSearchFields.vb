Imports System.Net.Mail
Partial Public Class CAPF122
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This handles reportedBy.TextChanged but does nothing, so typing sends no SQL. The save
    ''' happens only in reportedBy_LostFocus.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles reportedBy.TextChanged

    End Sub

    ''' <summary>
    ''' Empty click handler: clicking this tab page triggers no work.
    ''' </summary>
    Private Sub TabPage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage2.Click

    End Sub

    ''' <summary>
    ''' Empty click handler: clicking this tab page triggers no work.
    ''' </summary>
    Private Sub TabPage4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage4.Click

    End Sub

    ''' <summary>
    ''' Stores the text on entry so the LostFocus handler can skip unchanged values.
    ''' </summary>
    Private Sub reportedBy_GotFocus(ByVal sender As Object, e As System.EventArgs) Handles reportedBy.GotFocus
        c122Value = reportedBy.Text
    End Sub


    ''' <summary>
    ''' The guard exits when the text still equals the snapshot or ID is not numeric. This makes
    ''' tabbing through a box without editing it issue no UPDATE. Or evaluates both tests, which is
    ''' harmless here.
    ''' </summary>
    Private Sub reportedBy_LostFocus(sender As Object, e As EventArgs) Handles reportedBy.LostFocus
        If c122Value = reportedBy.Text Or Not IsNumeric(ID.Text) Then Exit Sub
        Dim Result As String
        ' A blank reporter stores NULL; anything else goes into the report column after fixTic.
        If reportedBy.Text <> "" Then

            Result = "UPDATE CAPF122 SET report='" + fixTic(reportedBy.Text) + "' WHERE fid='" + ID.Text + "'"
        Else
            Result = "UPDATE CAPF122 SET report=NULL WHERE fid='" + ID.Text + "'"
        End If
        SQLexecute(Result)
    End Sub

    Private Sub dateTimeZ_GotFocus(ByVal sender As Object, e As System.EventArgs) Handles dateTimeZ.GotFocus
        c122Value = dateTimeZ.Text
    End Sub


    ''' <summary>
    ''' dateTimeZ is stored as the typed text. There is no date parsing or format check, so any
    ''' non-blank string is saved as it is.
    ''' </summary>
    Private Sub dateTimeZ_LostFocus(sender As Object, e As EventArgs) Handles dateTimeZ.LostFocus
        If c122Value = dateTimeZ.Text Or Not IsNumeric(ID.Text) Then Exit Sub
        Dim Result As String
        If dateTimeZ.Text <> "" Then

            Result = "UPDATE CAPF122 SET dateTimeZ='" + fixTic(dateTimeZ.Text) + "' WHERE fid='" + ID.Text + "'"
        Else
            Result = "UPDATE CAPF122 SET dateTimeZ=NULL WHERE fid='" + ID.Text + "'"
        End If
        SQLexecute(Result)
    End Sub

    Private Sub organization_GotFocus(ByVal sender As Object, e As System.EventArgs) Handles organization.GotFocus
        c122Value = organization.Text
    End Sub


    ''' <summary>
    ''' Organization text follows the same text-or-NULL rule, into the organization column.
    ''' </summary>
    Private Sub organization_LostFocus(sender As Object, e As EventArgs) Handles organization.LostFocus
        If c122Value = organization.Text Or Not IsNumeric(ID.Text) Then Exit Sub
        Dim Result As String
        If organization.Text <> "" Then

            Result = "UPDATE CAPF122 SET organization='" + fixTic(organization.Text) + "' WHERE fid='" + ID.Text + "'"
        Else
            Result = "UPDATE CAPF122 SET organization=NULL WHERE fid='" + ID.Text + "'"
        End If
        SQLexecute(Result)
    End Sub

    Private Sub B1_GotFocus(ByVal sender As Object, e As System.EventArgs) Handles B1.GotFocus
        c122Value = B1.Text
    End Sub

    ''' <summary>
    ''' B1 to B8 have no columns of their own. Each handler puts its text into XMLstring, keyed by
    ''' WingSelector.Text and a tag ("Launch" here), then writes the whole XMLstring to multiwing.
    ''' Every save therefore also rewrites the values stored under the other tags and wings.
    ''' </summary>
    Private Sub B1_LostFocus(sender As Object, e As EventArgs) Handles B1.LostFocus
        If c122Value = B1.Text Or Not IsNumeric(ID.Text) Then Exit Sub
        ' The result replaces XMLstring, so later B-box edits build on it. A blank box is passed
        ' as "" rather than turned into NULL.
        XMLstring = XMLsetValue(XMLstring, WingSelector.Text, "Launch", B1.Text)

        ' fixTic runs first, then fixXML turns every "<" into "|" and every ">" into "^", so the
        ' stored multiwing text contains no angle brackets.
        SQLexecute("UPDATE CAPF122 SET multiwing='" & fixXML(fixTic(XMLstring)) & "' WHERE fid='" & ID.Text & "'")

    End Sub
    Private Sub B2_GotFocus(ByVal sender As Object, e As System.EventArgs) Handles B2.GotFocus
        c122Value = B2.Text
    End Sub

    ''' <summary>
    ''' Same multiwing update as B1, under the "ELT" tag.
    ''' </summary>
    Private Sub B2_LostFocus(sender As Object, e As EventArgs) Handles B2.LostFocus
        If c122Value = B2.Text Or Not IsNumeric(ID.Text) Then Exit Sub
        XMLstring = XMLsetValue(XMLstring, WingSelector.Text, "ELT", B2.Text)
        SQLexecute("UPDATE CAPF122 SET multiwing='" & fixXML(fixTic(XMLstring)) & "' WHERE fid='" & ID.Text & "'")

    End Sub
    Private Sub B3_GotFocus(ByVal sender As Object, e As System.EventArgs) Handles B3.GotFocus
        c122Value = B3.Text
    End Sub

    ''' <summary>
    ''' Same multiwing update under "AC"; B4 to B8 use "Sortie", "Area", "Enroute", "Total" and
    ''' "Pers".
    ''' </summary>
    Private Sub B3_LostFocus(sender As Object, e As EventArgs) Handles B3.LostFocus
        If c122Value = B3.Text Or Not IsNumeric(ID.Text) Then Exit Sub
        XMLstring = XMLsetValue(XMLstring, WingSelector.Text, "AC", B3.Text)

        SQLexecute("UPDATE CAPF122 SET multiwing='" & fixXML(fixTic(XMLstring)) & "' WHERE fid='" & ID.Text & "'")

    End Sub
    Private Sub B4_GotFocus(ByVal sender As Object, e As System.EventArgs) Handles B4.GotFocus
        c122Value = B4.Text
    End Sub

    Private Sub B4_LostFocus(sender As Object, e As EventArgs) Handles B4.LostFocus
        If c122Value = B4.Text Or Not IsNumeric(ID.Text) Then Exit Sub
        XMLstring = XMLsetValue(XMLstring, WingSelector.Text, "Sortie", B4.Text)

        SQLexecute("UPDATE CAPF122 SET multiwing='" & fixXML(fixTic(XMLstring)) & "' WHERE fid='" & ID.Text & "'")

    End Sub
    Private Sub B5_GotFocus(ByVal sender As Object, e As System.EventArgs) Handles B5.GotFocus
        c122Value = B5.Text
    End Sub

    Private Sub B5_LostFocus(sender As Object, e As EventArgs) Handles B5.LostFocus
        If c122Value = B5.Text Or Not IsNumeric(ID.Text) Then Exit Sub
        XMLstring = XMLsetValue(XMLstring, WingSelector.Text, "Area", B5.Text)

        SQLexecute("UPDATE CAPF122 SET multiwing='" & fixXML(fixTic(XMLstring)) & "' WHERE fid='" & ID.Text & "'")

    End Sub
    Private Sub B6_GotFocus(ByVal sender As Object, e As System.EventArgs) Handles B6.GotFocus
        c122Value = B6.Text
    End Sub

    Private Sub B6_LostFocus(sender As Object, e As EventArgs) Handles B6.LostFocus
        If c122Value = B6.Text Or Not IsNumeric(ID.Text) Then Exit Sub
        XMLstring = XMLsetValue(XMLstring, WingSelector.Text, "Enroute", B6.Text)

        SQLexecute("UPDATE CAPF122 SET multiwing='" & fixXML(fixTic(XMLstring)) & "' WHERE fid='" & ID.Text & "'")

    End Sub
    Private Sub B7_GotFocus(ByVal sender As Object, e As System.EventArgs) Handles B7.GotFocus
        c122Value = B7.Text
    End Sub

    Private Sub B7_LostFocus(sender As Object, e As EventArgs) Handles B7.LostFocus
        If c122Value = B7.Text Or Not IsNumeric(ID.Text) Then Exit Sub
        XMLstring = XMLsetValue(XMLstring, WingSelector.Text, "Total", B7.Text)

        SQLexecute("UPDATE CAPF122 SET multiwing='" & fixXML(fixTic(XMLstring)) & "' WHERE fid='" & ID.Text & "'")

    End Sub
    Private Sub B8_GotFocus(ByVal sender As Object, e As System.EventArgs) Handles B8.GotFocus
        c122Value = B8.Text
    End Sub

    Private Sub B8_LostFocus(sender As Object, e As EventArgs) Handles B8.LostFocus
        If c122Value = B8.Text Or Not IsNumeric(ID.Text) Then Exit Sub
        XMLstring = XMLsetValue(XMLstring, WingSelector.Text, "Pers", B8.Text)

        SQLexecute("UPDATE CAPF122 SET multiwing='" & fixXML(fixTic(XMLstring)) & "' WHERE fid='" & ID.Text & "'")

    End Sub

    ''' <summary>
    ''' fixXML replaces characters one for one: "&lt;" becomes "|" and "&gt;" becomes "^". For
    ''' example "&lt;Wing&gt;" becomes "|Wing^". An empty string returns empty. A Nothing argument
    ''' raises NullReferenceException, because Replace is called on it.
    ''' </summary>
    Public Function fixXML(xString As String) As String
        Return xString.Replace("<", "|").Replace(">", "^")
    End Function

    Private Sub B901_GotFocus(ByVal sender As Object, e As System.EventArgs) Handles B901.GotFocus
        c122Value = B901.Text
    End Sub

    ''' <summary>
    ''' Grid box of the b901 triple. It mirrors B915_LostFocus, except that fixTic is applied once
    ''' to the whole joined string rather than to each part.
    ''' </summary>
    Private Sub B901_LostFocus(sender As Object, e As EventArgs) Handles B901.LostFocus
        If c122Value = B901.Text Or Not IsNumeric(ID.Text) Then Exit Sub
        B901.Text = UCase(B901.Text)
        ' Not binds looser than "=", so "Not Len(B901.Text) = 6" means the length is not 6.
        If Not Len(B901.Text) = 6 Or B901A.Text = "" Or Not IsNumeric(B901B.Text) Then
            If B901.Text = "" Then
                ' Blanking the grid clears section and POD, so the write below stores NULL.
                B901A.Text = "" : B901B.Text = ""
            ElseIf Len(B901.Text) <> 6 Then
                MsgBox("The Grid entry must in the form CCCnnn where CCC is the chart name and nnn is a three digit Grid number (i.e., SEA123).", MsgBoxStyle.Exclamation, "Entry Error") : Exit Sub
            End If
        End If
        Dim Result As String
        If B901.Text <> "" And B901A.Text <> "" And B901B.Text <> "" Then
            ' For example "SEA123", "C" and "7" are stored as "SEA123C,7".
            Result = "UPDATE CAPF122 SET b901='" + fixTic(B901.Text + B901A.Text + "," + B901B.Text) + "' WHERE fid='" + ID.Text + "'"
        Else
            Result = "UPDATE CAPF122 SET b901=NULL WHERE fid='" + ID.Text + "'"
        End If
        SQLexecute(Result)
    End Sub

    Private Sub B901A_GotFocus(sender As Object, e As EventArgs) Handles B901A.GotFocus
        c122Value = B901A.Text
    End Sub

    Private Sub B901A_LostFocus(sender As Object, e As EventArgs) Handles B901A.LostFocus
        If c122Value = B901A.Text Or Not IsNumeric(ID.Text) Then Exit Sub
        B901A.Text = UCase(B901A.Text)
        ' The section must be A to D after uppercasing. A blank section clears grid and POD; any
        ' other letter shows the message and exits without writing.
        If Not Len(B901.Text) = 6 Or B901A.Text = "" Or Not IsNumeric(B901B.Text) Or (B901A.Text <> "A" And B901A.Text <> "B" And B901A.Text <> "C" And B901A.Text <> "D") Then
            If B901A.Text = "" Then
                B901.Text = "" : B901B.Text = ""
            ElseIf B901A.Text <> "A" And B901A.Text <> "B" And B901A.Text <> "C" And B901A.Text <> "D" Then
                MsgBox("The Grid Section entry must be in the form of A, B, C, or D.", MsgBoxStyle.Exclamation, "Entry Error") : Exit Sub
            End If
        End If
        Dim Result As String
        If B901.Text <> "" And B901A.Text <> "" And B901B.Text <> "" Then
            Result = "UPDATE CAPF122 SET b901='" + fixTic(B901.Text + B901A.Text + "," + B901B.Text) + "' WHERE fid='" + ID.Text + "'"
        Else
            Result = "UPDATE CAPF122 SET b901=NULL WHERE fid='" + ID.Text + "'"
        End If
        SQLexecute(Result)
    End Sub

    Private Sub B901B_GotFocus(ByVal sender As Object, e As System.EventArgs) Handles B901B.GotFocus
        c122Value = B901B.Text
    End Sub

    Private Sub B901B_LostFocus(sender As Object, e As EventArgs) Handles B901B.LostFocus
        If c122Value = B901B.Text Or Not IsNumeric(ID.Text) Then Exit Sub
        ' Or and OrElse share one precedence level and are evaluated left to right. Once any of
        ' the first three tests is True, for example a non-numeric POD, the CDbl range tests are
        ' skipped.
        If Not Len(B901.Text) = 6 Or B901A.Text = "" Or Not IsNumeric(B901B.Text) OrElse CDbl(B901B.Text) < 0 OrElse CDbl(B901B.Text) > 99 Then
            If B901B.Text = "" Then
                B901.Text = "" : B901A.Text = ""
            ElseIf Not IsNumeric(B901B.Text) OrElse CDbl(B901B.Text) < 0 OrElse CDbl(B901B.Text) > 99 Then
                ' Rejected PODs such as "150" leave b901 unchanged.
                MsgBox("The Grid POD entry must be a number between 0 and 99", MsgBoxStyle.Exclamation, "Entry Error") : Exit Sub
            End If
        End If
        Dim Result As String
        If B901.Text <> "" And B901A.Text <> "" And B901B.Text <> "" Then
            Result = "UPDATE CAPF122 SET b901='" + fixTic(B901.Text + B901A.Text + "," + B901B.Text) + "' WHERE fid='" + ID.Text + "'"
        Else
            Result = "UPDATE CAPF122 SET b901=NULL WHERE fid='" + ID.Text + "'"
        End If
        SQLexecute(Result)
    End Sub

    Private Sub B902_GotFocus(ByVal sender As Object, e As System.EventArgs) Handles B902.GotFocus
        c122Value = B902.Text
    End Sub

    ''' <summary>
    ''' The b902 grid, section and POD handlers repeat the b901 logic exactly, only with the b902
    ''' column and boxes.
    ''' </summary>
    Private Sub B902_LostFocus(sender As Object, e As EventArgs) Handles B902.LostFocus
        If c122Value = B902.Text Or Not IsNumeric(ID.Text) Then Exit Sub
        B902.Text = UCase(B902.Text)
        If Not Len(B902.Text) = 6 Or B902A.Text = "" Or Not IsNumeric(B902B.Text) Then
            If B902.Text = "" Then
                B902A.Text = "" : B902B.Text = ""
            ElseIf Len(B902.Text) <> 6 Then
                MsgBox("The Grid entry must in the form CCCnnn where CCC is the chart name and nnn is a three digit Grid number (i.e., SEA123).", MsgBoxStyle.Exclamation, "Entry Error") : Exit Sub
            End If
        End If
        Dim Result As String
        If B902.Text <> "" And B902A.Text <> "" And B902B.Text <> "" Then
            Result = "UPDATE CAPF122 SET b902='" + fixTic(B902.Text + B902A.Text + "," + B902B.Text) + "' WHERE fid='" + ID.Text + "'"
        Else
            Result = "UPDATE CAPF122 SET b902=NULL WHERE fid='" + ID.Text + "'"
        End If
        SQLexecute(Result)
    End Sub

    Private Sub B902A_GotFocus(sender As Object, e As EventArgs) Handles B902A.GotFocus
        c122Value = B902A.Text
    End Sub

    Private Sub B902A_LostFocus(sender As Object, e As EventArgs) Handles B902A.LostFocus
        If c122Value = B902A.Text Or Not IsNumeric(ID.Text) Then Exit Sub
        B902A.Text = UCase(B902A.Text)
        If Not Len(B902.Text) = 6 Or B902A.Text = "" Or Not IsNumeric(B902B.Text) Or (B902A.Text <> "A" And B902A.Text <> "B" And B902A.Text <> "C" And B902A.Text <> "D") Then
            If B902A.Text = "" Then
                B902.Text = "" : B902B.Text = ""
            ElseIf B902A.Text <> "A" And B902A.Text <> "B" And B902A.Text <> "C" And B902A.Text <> "D" Then
                MsgBox("The Grid Section entry must be in the form of A, B, C, or D.", MsgBoxStyle.Exclamation, "Entry Error") : Exit Sub
            End If
        End If
        Dim Result As String
        If B902.Text <> "" And B902A.Text <> "" And B902B.Text <> "" Then
            Result = "UPDATE CAPF122 SET b902='" + fixTic(B902.Text + B902A.Text + "," + B902B.Text) + "' WHERE fid='" + ID.Text + "'"
        Else
            Result = "UPDATE CAPF122 SET b902=NULL WHERE fid='" + ID.Text + "'"
        End If
        SQLexecute(Result)
    End Sub

    Private Sub B902B_GotFocus(ByVal sender As Object, e As System.EventArgs) Handles B902B.GotFocus
        c122Value = B902B.Text
    End Sub

    Private Sub B902B_LostFocus(sender As Object, e As EventArgs) Handles B902B.LostFocus
        If c122Value = B902B.Text Or Not IsNumeric(ID.Text) Then Exit Sub
        ' Same short-circuit order as the b901 POD check, so CDbl only ever sees text that
        ' IsNumeric accepted.
        If Not Len(B902.Text) = 6 Or B902A.Text = "" Or Not IsNumeric(B902B.Text) OrElse CDbl(B902B.Text) < 0 OrElse CDbl(B902B.Text) > 99 Then
            If B902B.Text = "" Then
                B902.Text = "" : B902A.Text = ""
            ElseIf Not IsNumeric(B902B.Text) OrElse CDbl(B902B.Text) < 0 OrElse CDbl(B902B.Text) > 99 Then
                MsgBox("The Grid POD entry must be a number between 0 and 99", MsgBoxStyle.Exclamation, "Entry Error") : Exit Sub
            End If
        End If
        Dim Result As String
        If B902.Text <> "" And B902A.Text <> "" And B902B.Text <> "" Then
            Result = "UPDATE CAPF122 SET b902='" + fixTic(B902.Text + B902A.Text + "," + B902B.Text) + "' WHERE fid='" + ID.Text + "'"
        Else
            Result = "UPDATE CAPF122 SET b902=NULL WHERE fid='" + ID.Text + "'"
        End If
        SQLexecute(Result)
    End Sub

    Private Sub B903_GotFocus(ByVal sender As Object, e As System.EventArgs) Handles B903.GotFocus
        c122Value = B903.Text
    End Sub

    ''' <summary>
    ''' The b903 handlers follow the same three-box scheme, writing "grid+section,POD" or NULL.
    ''' </summary>
    Private Sub B903_LostFocus(sender As Object, e As EventArgs) Handles B903.LostFocus
        If c122Value = B903.Text Or Not IsNumeric(ID.Text) Then Exit Sub
        B903.Text = UCase(B903.Text)
        If Not Len(B903.Text) = 6 Or B903A.Text = "" Or Not IsNumeric(B903B.Text) Then
            If B903.Text = "" Then
                B903A.Text = "" : B903B.Text = ""
            ElseIf Len(B903.Text) <> 6 Then
                MsgBox("The Grid entry must in the form CCCnnn where CCC is the chart name and nnn is a three digit Grid number (i.e., SEA123).", MsgBoxStyle.Exclamation, "Entry Error") : Exit Sub
            End If
        End If
        Dim Result As String
        If B903.Text <> "" And B903A.Text <> "" And B903B.Text <> "" Then
            Result = "UPDATE CAPF122 SET b903='" + fixTic(B903.Text + B903A.Text + "," + B903B.Text) + "' WHERE fid='" + ID.Text + "'"
        Else
            Result = "UPDATE CAPF122 SET b903=NULL WHERE fid='" + ID.Text + "'"
        End If
        SQLexecute(Result)
    End Sub

    Private Sub B903A_GotFocus(sender As Object, e As EventArgs) Handles B903A.GotFocus
        c122Value = B903A.Text
    End Sub

    Private Sub B903A_LostFocus(sender As Object, e As EventArgs) Handles B903A.LostFocus
        If c122Value = B903A.Text Or Not IsNumeric(ID.Text) Then Exit Sub
        B903A.Text = UCase(B903A.Text)
        If Not Len(B903.Text) = 6 Or B903A.Text = "" Or Not IsNumeric(B903B.Text) Or (B903A.Text <> "A" And B903A.Text <> "B" And B903A.Text <> "C" And B903A.Text <> "D") Then
            If B903A.Text = "" Then
                B903.Text = "" : B903B.Text = ""
            ElseIf B903A.Text <> "A" And B903A.Text <> "B" And B903A.Text <> "C" And B903A.Text <> "D" Then
                MsgBox("The Grid Section entry must be in the form of A, B, C, or D.", MsgBoxStyle.Exclamation, "Entry Error") : Exit Sub
            End If
        End If
        Dim Result As String
        If B903.Text <> "" And B903A.Text <> "" And B903B.Text <> "" Then
            Result = "UPDATE CAPF122 SET b903='" + fixTic(B903.Text + B903A.Text + "," + B903B.Text) + "' WHERE fid='" + ID.Text + "'"
        Else
            Result = "UPDATE CAPF122 SET b903=NULL WHERE fid='" + ID.Text + "'"
        End If
        SQLexecute(Result)
    End Sub

    Private Sub B903B_GotFocus(ByVal sender As Object, e As System.EventArgs) Handles B903B.GotFocus
        c122Value = B903B.Text
    End Sub

    Private Sub B903B_LostFocus(sender As Object, e As EventArgs) Handles B903B.LostFocus
        If c122Value = B903B.Text Or Not IsNumeric(ID.Text) Then Exit Sub
        ' Same 0 to 99 POD rule. Blanking the POD clears grid and section so that b903 becomes
        ' NULL.
        If Not Len(B903.Text) = 6 Or B903A.Text = "" Or Not IsNumeric(B903B.Text) OrElse CDbl(B903B.Text) < 0 OrElse CDbl(B903B.Text) > 99 Then
            If B903B.Text = "" Then
                B903.Text = "" : B903A.Text = ""
            ElseIf Not IsNumeric(B903B.Text) OrElse CDbl(B903B.Text) < 0 OrElse CDbl(B903B.Text) > 99 Then
                MsgBox("The Grid POD entry must be a number between 0 and 99", MsgBoxStyle.Exclamation, "Entry Error") : Exit Sub
            End If
        End If
        Dim Result As String
        If B903.Text <> "" And B903A.Text <> "" And B903B.Text <> "" Then
            Result = "UPDATE CAPF122 SET b903='" + fixTic(B903.Text + B903A.Text + "," + B903B.Text) + "' WHERE fid='" + ID.Text + "'"
        Else
            Result = "UPDATE CAPF122 SET b903=NULL WHERE fid='" + ID.Text + "'"
        End If
        SQLexecute(Result)
    End Sub

    Private Sub B904_GotFocus(ByVal sender As Object, e As System.EventArgs) Handles B904.GotFocus
        c122Value = B904.Text
    End Sub

    ''' <summary>
    ''' The b904 grid box uses the same length-6 check, blank-clears-all rule and joined write as
    ''' b901.
    ''' </summary>
    Private Sub B904_LostFocus(sender As Object, e As EventArgs) Handles B904.LostFocus
        If c122Value = B904.Text Or Not IsNumeric(ID.Text) Then Exit Sub
        B904.Text = UCase(B904.Text)
        If Not Len(B904.Text) = 6 Or B904A.Text = "" Or Not IsNumeric(B904B.Text) Then
            If B904.Text = "" Then
                B904A.Text = "" : B904B.Text = ""
            ElseIf Len(B904.Text) <> 6 Then
                MsgBox("The Grid entry must in the form CCCnnn where CCC is the chart name and nnn is a three digit Grid number (i.e., SEA123).", MsgBoxStyle.Exclamation, "Entry Error") : Exit Sub
            End If
        End If
        Dim Result As String
        If B904.Text <> "" And B904A.Text <> "" And B904B.Text <> "" Then
            Result = "UPDATE CAPF122 SET b904='" + fixTic(B904.Text + B904A.Text + "," + B904B.Text) + "' WHERE fid='" + ID.Text + "'"
        Else
            Result = "UPDATE CAPF122 SET b904=NULL WHERE fid='" + ID.Text + "'"
        End If
        SQLexecute(Result)
    End Sub

    ''' <summary>
    ''' Stores the b904 section box's text in the shared c122Value on entry.
    ''' </summary>
    Private Sub B904A_GotFocus(sender As Object, e As EventArgs) Handles B904A.GotFocus
        c122Value = B904A.Text
    End Sub

End Class
