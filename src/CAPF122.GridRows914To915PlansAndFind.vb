Option Strict Off
Option Explicit On
Imports MySql.Data.MySqlClient

Partial Public Class CAPF122
	Inherits System.Windows.Forms.Form
#Region "Validations"
	''' <summary>
	''' Runs when the grid-section box loses focus. If its text differs from c122Value and ID holds
	''' a number, it rebuilds the combined b914 value and writes it. That value is made from the
	''' grid (B914), section (B914A) and POD (B914B) boxes. Requiring a numeric ID means no UPDATE
	''' is sent before a record id is loaded.
	''' </summary>
	Private Sub B914A_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B914A.LostFocus
		If c122Value <> B914A.Text And IsNumeric(ID.Text) Then
			' Uppercasing comes before the checks, so a typed "b" passes the A to D test and is
			' stored as "B".
			B914A.Text = UCase(B914A.Text)
			' This block runs when the three parts are not all complete, or when the section is
			' not A, B, C or D. Only two outcomes change the flow: a blank section clears the
			' other two boxes, and a non-blank section outside A to D shows a message and exits.
			' Any other incomplete state falls through to the write below, for example grid
			' "SEA12" with section "B".
			If (Len(B914.Text) = 6 And B914A.Text <> "" And IsNumeric(B914B.Text)) = False Or (B914A.Text <> "A" And B914A.Text <> "B" And B914A.Text <> "C" And B914A.Text <> "D") Then
				' Clearing the section clears the whole triple, so the write below sets b914 to
				' NULL instead of keeping a partial grid.
				If B914A.Text = "" Then
					B914.Text = ""
					B914B.Text = ""
				Else
					If B914A.Text <> "A" And B914A.Text <> "B" And B914A.Text <> "C" And B914A.Text <> "D" Then
						MsgBox("The Grid Section entry must be in the form of A, B, C, or D.", MsgBoxStyle.Exclamation, "Entry Error")
						' Exiting here writes nothing: the rejected text stays in the box and the
						' stored b914 is left as it was.
						Exit Sub
					End If
				End If
			End If

			Dim command As String
			' The three parts are stored as one string: grid and section joined, then a comma,
			' then the POD. For example "SEA123", "B" and "45" give "SEA123B,45". The value is
			' written only when all three boxes are non-blank; otherwise the column is set to
			' NULL.
			If B914.Text <> "" And B914A.Text <> "" And B914B.Text <> "" Then
				command = "UPDATE CAPF122 SET b914='" & fixTic(B914.Text) & fixTic(B914A.Text) & "," & fixTic(B914B.Text) & "' WHERE fid='" & ID.Text & "'"
			Else
				command = "UPDATE CAPF122 SET b914=NULL WHERE fid='" & ID.Text & "'"
			End If
			SQLexecute(command)
		End If
	End Sub
	''' <summary>
	''' Stores the POD box's text on entry so that B914B_LostFocus can tell whether the user changed
	''' it. c122Value is a single field that every box on the form writes on GotFocus.
	''' </summary>
	Private Sub B914B_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B914B.GotFocus
        c122Value = B914B.Text
    End Sub
	Private Sub B914B_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B914B.LostFocus
		If c122Value <> B914B.Text And IsNumeric(ID.Text) Then
			' OrElse keeps CDbl away from non-numeric text. If B914B is not numeric, the bracketed
			' test is False, the comparison with False is True, and the range tests are skipped.
			' If the bracketed test is True, the POD is numeric, so CDbl is safe. The range is 0
			' to 99 inclusive: "99" passes, "100" and "-1" do not.
			If (Len(B914.Text) = 6 And B914A.Text <> "" And IsNumeric(B914B.Text)) = False OrElse CDbl(B914B.Text) < 0 OrElse CDbl(B914B.Text) > 99 Then
				' Blanking the POD also clears grid and section, and the write below then sets
				' b914 to NULL.
				If B914B.Text = "" Then
					B914.Text = ""
					B914A.Text = ""
				Else
					' IsNumeric is tested again first, so a non-numeric POD such as "4x" gets the
					' message instead of raising a conversion error in CDbl.
					If Not IsNumeric(B914B.Text) OrElse CDbl(B914B.Text) < 0 OrElse CDbl(B914B.Text) > 99 Then
						MsgBox("The Grid POD entry must be a number between 0 and 99", MsgBoxStyle.Exclamation, "Entry Error")
						Exit Sub
					End If
				End If
			End If

			' The composition is the same as in B914A_LostFocus, so editing either box produces
			' the same SQL for the same three values.
			Dim command As String
			If B914.Text <> "" And B914A.Text <> "" And B914B.Text <> "" Then
				command = "UPDATE CAPF122 SET b914='" & fixTic(B914.Text) & fixTic(B914A.Text) & "," & fixTic(B914B.Text) & "' WHERE fid='" & ID.Text & "'"
			Else
				command = "UPDATE CAPF122 SET b914=NULL WHERE fid='" & ID.Text & "'"
			End If
			SQLexecute(command)
		End If
	End Sub
	Private Sub B915_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B915.GotFocus
        c122Value = B915.Text
    End Sub
	''' <summary>
	''' Grid box of the b915 triple. It follows the b914 scheme, but here the grid part is the one
	''' being checked, and only by its length.
	''' </summary>
	Private Sub B915_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B915.LostFocus
		If c122Value <> B915.Text And IsNumeric(ID.Text) Then
			' The grid is uppercased before saving, so "sea123" is stored as "SEA123".
			B915.Text = UCase(B915.Text)
			' The only rejection here is a non-empty grid whose length is not 6. The length is the
			' sole check on the grid, so any six characters are accepted, for example "SEA12X".
			If (Len(B915.Text) = 6 And B915A.Text <> "" And IsNumeric(B915B.Text)) = False Then
				' Blanking the grid clears section and POD, so the write below stores NULL in
				' b915.
				If B915.Text = "" Then
					B915A.Text = ""
					B915B.Text = ""
				Else
					If Len(B915.Text) <> 6 Then
						MsgBox("The Grid entry must in the form CCCnnn where CCC is the chart name and nnn is a three digit Grid number (i.e., SEA123).", MsgBoxStyle.Exclamation, "Entry Error")
						' The message is shown and the handler exits, leaving b915 unchanged until
						' the length is corrected.
						Exit Sub
					End If
				End If
			End If

			Dim command As String
			' For example grid "SEA123", section "D" and POD "7" give "SEA123D,7". Any blank part
			' gives NULL.
			If B915.Text <> "" And B915A.Text <> "" And B915B.Text <> "" Then
				command = "UPDATE CAPF122 SET b915='" & fixTic(B915.Text) & fixTic(B915A.Text) & "," & fixTic(B915B.Text) & "' WHERE fid='" & ID.Text & "'"
			Else
				command = "UPDATE CAPF122 SET b915=NULL WHERE fid='" & ID.Text & "'"
			End If
			SQLexecute(command)
		End If
    End Sub
	Private Sub B915A_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B915A.GotFocus
        c122Value = B915A.Text
    End Sub
	''' <summary>
	''' The section check for the b915 triple mirrors B914A_LostFocus: letters A to D only,
	''' uppercased first, and a blank section clears the whole triple.
	''' </summary>
	Private Sub B915A_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B915A.LostFocus
		If c122Value <> B915A.Text And IsNumeric(ID.Text) Then
			B915A.Text = UCase(B915A.Text)
			If (Len(B915.Text) = 6 And B915A.Text <> "" And IsNumeric(B915B.Text)) = False Or (B915A.Text <> "A" And B915A.Text <> "B" And B915A.Text <> "C" And B915A.Text <> "D") Then
				If B915A.Text = "" Then
					B915.Text = ""
					B915B.Text = ""
				Else
					If B915A.Text <> "A" And B915A.Text <> "B" And B915A.Text <> "C" And B915A.Text <> "D" Then
						MsgBox("The Grid Section entry must be in the form of A, B, C, or D.", MsgBoxStyle.Exclamation, "Entry Error")
						Exit Sub
					End If
				End If
			End If
			Dim command As String
			If B915.Text <> "" And B915A.Text <> "" And B915B.Text <> "" Then
				' The same three-part string is written from all three b915 handlers, so editing
				' any one of the boxes stores the current content of all three.
				command = "UPDATE CAPF122 SET b915='" & fixTic(B915.Text) & fixTic(B915A.Text) & "," & fixTic(B915B.Text) & "' WHERE fid='" & ID.Text & "'"
			Else
				command = "UPDATE CAPF122 SET b915=NULL WHERE fid='" & ID.Text & "'"
			End If
			SQLexecute(command)
		End If
	End Sub
	Private Sub B915B_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B915B.GotFocus
        c122Value = B915B.Text
	End Sub
	''' <summary>
	''' The POD check for b915 mirrors B914B_LostFocus: a number from 0 to 99, and a blank POD
	''' clears grid and section.
	''' </summary>
	Private Sub B915B_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B915B.LostFocus
		If c122Value <> B915B.Text And IsNumeric(ID.Text) Then
			' Short-circuiting works as in the b914 POD check: CDbl runs only after the bracketed
			' test has shown that B915B is numeric.
			If (Len(B915.Text) = 6 And B915A.Text <> "" And IsNumeric(B915B.Text)) = False OrElse CDbl(B915B.Text) < 0 OrElse CDbl(B915B.Text) > 99 Then
				If B915B.Text = "" Then
					B915.Text = ""
					B915A.Text = ""
				Else
					' A rejected POD exits before the write, so the previous b915 value stays in
					' the database while the bad text remains on screen.
					If Not IsNumeric(B915B.Text) OrElse CDbl(B915B.Text) < 0 OrElse CDbl(B915B.Text) > 99 Then
						MsgBox("The Grid POD entry must be a number between 0 and 99", MsgBoxStyle.Exclamation, "Entry Error")
						Exit Sub
					End If
				End If
			End If

			Dim command As String
			If B915.Text <> "" And B915A.Text <> "" And B915B.Text <> "" Then
				command = "UPDATE CAPF122 SET b915='" & fixTic(B915.Text) & fixTic(B915A.Text) & "," & fixTic(B915B.Text) & "' WHERE fid='" & ID.Text & "'"
			Else
				command = "UPDATE CAPF122 SET b915=NULL WHERE fid='" & ID.Text & "'"
			End If
			SQLexecute(command)
		End If
	End Sub
	Private Sub B9rte_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B9rte.GotFocus
		c122Value = B9rte.Text
	End Sub
	''' <summary>
	''' Plain text field: the text is stored as typed after passing through fixTic. An empty box
	''' stores NULL, so clearing it does not leave an empty string in b9rte.
	''' </summary>
	Private Sub B9rte_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B9rte.LostFocus
		If c122Value <> B9rte.Text And IsNumeric(ID.Text) Then
			Dim command As String
			If B9rte.Text <> "" Then
				command = "UPDATE CAPF122 SET b9rte='" & fixTic(B9rte.Text) & "' WHERE fid='" & ID.Text & "'"
			Else
				command = "UPDATE CAPF122 SET b9rte=NULL WHERE fid='" & ID.Text & "'"
			End If
			SQLexecute(command)
		End If
	End Sub
	Private Sub B10_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B10.GotFocus
        c122Value = B10.Text
    End Sub
	''' <summary>
	''' Same plain-text pattern for b10: text when non-blank, NULL when blank.
	''' </summary>
	Private Sub B10_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B10.LostFocus
		If c122Value <> B10.Text And IsNumeric(ID.Text) Then
			Dim command As String
			If B10.Text <> "" Then
				command = "UPDATE CAPF122 SET b10='" & fixTic(B10.Text) & "' WHERE fid='" & ID.Text & "'"
			Else
				command = "UPDATE CAPF122 SET b10=NULL WHERE fid='" & ID.Text & "'"
			End If
			SQLexecute(command)
		End If
    End Sub
	Private Sub C1A_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles C1A.GotFocus
        c122Value = C1A.Text
	End Sub
	''' <summary>
	''' Numeric field. The value is written unquoted, as the text produced by Str(CDbl(...)). Str
	''' always uses "." as the decimal separator and adds a leading space to non-negative numbers;
	''' for example "12.5" becomes " 12.5", giving "SET c1a= 12.5".
	''' </summary>
	Private Sub C1A_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles C1A.LostFocus
		If c122Value <> C1A.Text And IsNumeric(ID.Text) Then
			Dim command As String
			' Any text IsNumeric rejects, blank or not, stores NULL, even though the box still
			' shows what was typed, for example "abc".
			If IsNumeric(C1A.Text) Then
				command = "UPDATE CAPF122 SET c1a=" & Str(CDbl(C1A.Text)) & " WHERE fid='" & ID.Text & "'"
			Else
				command = "UPDATE CAPF122 SET c1a=NULL WHERE fid='" & ID.Text & "'"
			End If
			SQLexecute(command)
		End If
	End Sub
	Private Sub C1B_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles C1B.GotFocus
        c122Value = C1B.Text
	End Sub
	''' <summary>
	''' Same numeric pattern for c1b: a number via Str(CDbl(...)), or NULL for blank or non-numeric
	''' text.
	''' </summary>
	Private Sub C1B_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles C1B.LostFocus
		If c122Value <> C1B.Text And IsNumeric(ID.Text) Then
			Dim command As String
			If IsNumeric(C1B.Text) Then
				command = "UPDATE CAPF122 SET c1b=" & Str(CDbl(C1B.Text)) & " WHERE fid='" & ID.Text & "'"
			Else
				command = "UPDATE CAPF122 SET c1b=NULL WHERE fid='" & ID.Text & "'"
			End If
			SQLexecute(command)
		End If
	End Sub
	Private Sub C2_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles C2.GotFocus
        c122Value = C2.Text
    End Sub
	''' <summary>
	''' C2 and C3 are plain text fields, stored through fixTic or set to NULL when blank.
	''' </summary>
	Private Sub C2_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles C2.LostFocus
		If c122Value <> C2.Text And IsNumeric(ID.Text) Then
			Dim command As String
			If C2.Text <> "" Then
				command = "UPDATE CAPF122 SET c2='" & fixTic(C2.Text) & "' WHERE fid='" & ID.Text & "'"
			Else
				command = "UPDATE CAPF122 SET c2=NULL WHERE fid='" & ID.Text & "'"
			End If
			SQLexecute(command)
		End If
	End Sub
	Private Sub C3_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles C3.GotFocus
        c122Value = C3.Text
    End Sub
	Private Sub C3_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles C3.LostFocus
		If c122Value <> C3.Text And IsNumeric(ID.Text) Then
			Dim command As String
			If C3.Text <> "" Then
				command = "UPDATE CAPF122 SET c3='" & fixTic(C3.Text) & "' WHERE fid='" & ID.Text & "'"
			Else
				command = "UPDATE CAPF122 SET c3=NULL WHERE fid='" & ID.Text & "'"
			End If
			SQLexecute(command)
		End If
	End Sub
	Private Sub D1_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D1.GotFocus
        c122Value = D1.Text
    End Sub
	''' <summary>
	''' The D-section text boxes (D1, D2, D2N, D2W, D3, D3B, D3D) each map to a column of the same
	''' lowercase name, using the text-or-NULL rule.
	''' </summary>
	Private Sub D1_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D1.LostFocus
		If c122Value <> D1.Text And IsNumeric(ID.Text) Then
			Dim command As String
			If D1.Text <> "" Then
				command = "UPDATE CAPF122 SET d1='" & fixTic(D1.Text) & "' WHERE fid='" & ID.Text & "'"
			Else
				command = "UPDATE CAPF122 SET d1=NULL WHERE fid='" & ID.Text & "'"
			End If
			SQLexecute(command)
		End If
	End Sub
	Private Sub D2_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D2.GotFocus
        c122Value = D2.Text
	End Sub
	Private Sub D2_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D2.LostFocus
		If c122Value <> D2.Text And IsNumeric(ID.Text) Then
			Dim command As String
			If D2.Text <> "" Then
				command = "UPDATE CAPF122 SET d2='" & fixTic(D2.Text) & "' WHERE fid='" & ID.Text & "'"
			Else
				command = "UPDATE CAPF122 SET d2=NULL WHERE fid='" & ID.Text & "'"
			End If
			SQLexecute(command)
		End If
	End Sub
	Private Sub D2N_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D2N.GotFocus
        c122Value = D2N.Text
	End Sub
	Private Sub D2N_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D2N.LostFocus
		If c122Value <> D2N.Text And IsNumeric(ID.Text) Then
			Dim command As String
			If D2N.Text <> "" Then
				command = "UPDATE CAPF122 SET d2n='" & fixTic(D2N.Text) & "' WHERE fid='" & ID.Text & "'"
			Else
				command = "UPDATE CAPF122 SET d2n=NULL WHERE fid='" & ID.Text & "'"
			End If
			SQLexecute(command)
		End If
	End Sub
    Private Sub D2W_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D2W.GotFocus
        c122Value = D2W.Text
    End Sub
	Private Sub D2W_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D2W.LostFocus
		If c122Value <> D2W.Text And IsNumeric(ID.Text) Then
			Dim command As String
			If D2W.Text <> "" Then
				command = "UPDATE CAPF122 SET d2w='" & fixTic(D2W.Text) & "' WHERE fid='" & ID.Text & "'"
			Else
				command = "UPDATE CAPF122 SET d2w=NULL WHERE fid='" & ID.Text & "'"
			End If
			SQLexecute(command)
		End If
    End Sub
	Private Sub D3_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D3.GotFocus
        c122Value = D3.Text
	End Sub
	Private Sub D3_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D3.LostFocus
		If c122Value <> D3.Text And IsNumeric(ID.Text) Then
			Dim command As String
			If D3.Text <> "" Then
				command = "UPDATE CAPF122 SET d3='" & fixTic(D3.Text) & "' WHERE fid='" & ID.Text & "'"
			Else
				command = "UPDATE CAPF122 SET d3=NULL WHERE fid='" & ID.Text & "'"
			End If
			SQLexecute(command)
		End If
	End Sub
	Private Sub D3B_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D3B.GotFocus
        c122Value = D3B.Text
	End Sub
	Private Sub D3B_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D3B.LostFocus
		If c122Value <> D3B.Text And IsNumeric(ID.Text) Then
			Dim command As String
			If D3B.Text <> "" Then
				command = "UPDATE CAPF122 SET d3b='" & fixTic(D3B.Text) & "' WHERE fid='" & ID.Text & "'"
			Else
				command = "UPDATE CAPF122 SET d3b=NULL WHERE fid='" & ID.Text & "'"
			End If
			SQLexecute(command)
		End If
    End Sub
	Private Sub D3D_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D3D.GotFocus
        c122Value = D3D.Text
    End Sub
    Private Sub D3D_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D3D.LostFocus
        If c122Value <> D3D.Text And IsNumeric(ID.Text) Then
            Dim command As String
            If D3D.Text <> "" Then
                command = "UPDATE CAPF122 SET d3d='" & fixTic(D3D.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                command = "UPDATE CAPF122 SET d3d=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(command)
        End If
    End Sub
	Private Sub D4_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D4.GotFocus
        c122Value = D4.Text
	End Sub
	''' <summary>
	''' D4 and D4A share one column, joined by "|". For example D4 "abc" with D4A empty gives
	''' "abc|". NULL is stored only when both boxes are empty.
	''' </summary>
	Private Sub D4_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D4.LostFocus
		If c122Value <> D4.Text And IsNumeric(ID.Text) Then
			Dim command As String
			' Or means a single non-blank half is enough to write the pair, so an empty half is
			' stored as an empty side of the "|".
			If D4.Text <> "" Or D4A.Text <> "" Then
				command = "UPDATE CAPF122 SET d4='" & fixTic(D4.Text) & "|" & fixTic(D4A.Text) & "' WHERE fid='" & ID.Text & "'"
			Else
				command = "UPDATE CAPF122 SET d4=NULL WHERE fid='" & ID.Text & "'"
			End If
			SQLexecute(command)
		End If
	End Sub
	Private Sub D4A_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D4A.GotFocus
		c122Value = D4A.Text
	End Sub
	''' <summary>
	''' This builds exactly the same statement as D4_LostFocus, so leaving either box rewrites both
	''' halves from the current screen text.
	''' </summary>
	Private Sub D4A_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D4A.LostFocus
		If c122Value <> D4A.Text And IsNumeric(ID.Text) Then
			Dim command As String
			If D4.Text <> "" Or D4A.Text <> "" Then
				command = "UPDATE CAPF122 SET d4='" & fixTic(D4.Text) & "|" & fixTic(D4A.Text) & "' WHERE fid='" & ID.Text & "'"
			Else
				command = "UPDATE CAPF122 SET d4=NULL WHERE fid='" & ID.Text & "'"
			End If
			SQLexecute(command)
		End If
	End Sub
	Private Sub D5A_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D5A.GotFocus
        c122Value = D5A.Text
    End Sub
	''' <summary>
	''' D5A to D5D are numeric fields saved with the same Str(CDbl(...)) or NULL rule as c1a and
	''' c1b.
	''' </summary>
	Private Sub D5A_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D5A.LostFocus
		If c122Value <> D5A.Text And IsNumeric(ID.Text) Then
			Dim command As String
			' A blank box fails IsNumeric, so clearing it writes NULL rather than zero.
			If IsNumeric(D5A.Text) Then
				command = "UPDATE CAPF122 SET d5a=" & Str(CDbl(D5A.Text)) & " WHERE fid='" & ID.Text & "'"
			Else
				command = "UPDATE CAPF122 SET d5a=NULL WHERE fid='" & ID.Text & "'"
			End If
			SQLexecute(command)
		End If
    End Sub
	Private Sub D5B_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D5B.GotFocus
        c122Value = D5B.Text
    End Sub
    Private Sub D5B_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D5B.LostFocus
        If c122Value <> D5B.Text And IsNumeric(ID.Text) Then
            Dim command As String
            If IsNumeric(D5B.Text) Then
                command = "UPDATE CAPF122 SET d5b=" & Str(CDbl(D5B.Text)) & " WHERE fid='" & ID.Text & "'"
            Else
                command = "UPDATE CAPF122 SET d5b=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(command)
        End If
    End Sub
	Private Sub D5C_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D5C.GotFocus
        c122Value = D5C.Text
    End Sub
	Private Sub D5C_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D5C.LostFocus
		If c122Value <> D5C.Text And IsNumeric(ID.Text) Then
			Dim command As String
			If IsNumeric(D5C.Text) Then
				command = "UPDATE CAPF122 SET d5c=" & Str(CDbl(D5C.Text)) & " WHERE fid='" & ID.Text & "'"
			Else
				command = "UPDATE CAPF122 SET d5c=NULL WHERE fid='" & ID.Text & "'"
			End If
			SQLexecute(command)
		End If
	End Sub
	Private Sub D5D_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D5D.GotFocus
        c122Value = D5D.Text
	End Sub
	Private Sub D5D_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles D5D.LostFocus
		If c122Value <> D5D.Text And IsNumeric(ID.Text) Then
			Dim command As String
			If IsNumeric(D5D.Text) Then
				command = "UPDATE CAPF122 SET d5d=" & Str(CDbl(D5D.Text)) & " WHERE fid='" & ID.Text & "'"
			Else
				command = "UPDATE CAPF122 SET d5d=NULL WHERE fid='" & ID.Text & "'"
			End If
			SQLexecute(command)
		End If
    End Sub
    Private Sub E1_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles E1.GotFocus
        c122Value = E1.Text
    End Sub
    ''' <summary>
    ''' The E-section boxes (E1, E2, E3, E3N, E3W) follow the text-or-NULL rule, each into its
    ''' same-named lowercase column.
    ''' </summary>
    Private Sub E1_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles E1.LostFocus
        If c122Value <> E1.Text And IsNumeric(ID.Text) Then
            Dim command As String
            If E1.Text <> "" Then
                command = "UPDATE CAPF122 SET e1='" & fixTic(E1.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                command = "UPDATE CAPF122 SET e1=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(command)
        End If
    End Sub
    Private Sub E2_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles E2.GotFocus
        c122Value = E2.Text
    End Sub
    Private Sub E2_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles E2.LostFocus
        If c122Value <> E2.Text And IsNumeric(ID.Text) Then
            Dim command As String
            If E2.Text <> "" Then
                command = "UPDATE CAPF122 SET e2='" & fixTic(E2.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                command = "UPDATE CAPF122 SET e2=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(command)
        End If
    End Sub
    Private Sub E3_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles E3.GotFocus
        c122Value = E3.Text
	End Sub
    Private Sub E3_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles E3.LostFocus
        If c122Value <> E3.Text And IsNumeric(ID.Text) Then
            Dim command As String
            If E3.Text <> "" Then
                command = "UPDATE CAPF122 SET e3='" & fixTic(E3.Text) & "' WHERE fid='" & ID.Text & "'"
            Else
                command = "UPDATE CAPF122 SET e3=NULL WHERE fid='" & ID.Text & "'"
            End If
            SQLexecute(command)
        End If
	End Sub
	Private Sub E3N_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles E3N.GotFocus
        c122Value = E3N.Text
    End Sub
	''' <summary>
	''' E3N and E3W are saved independently, each with its own UPDATE, not as a pair like d4.
	''' </summary>
	Private Sub E3N_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles E3N.LostFocus
		If c122Value <> E3N.Text And IsNumeric(ID.Text) Then
			Dim command As String
			If E3N.Text <> "" Then
				command = "UPDATE CAPF122 SET e3n='" & fixTic(E3N.Text) & "' WHERE fid='" & ID.Text & "'"
			Else
				command = "UPDATE CAPF122 SET e3n=NULL WHERE fid='" & ID.Text & "'"
			End If
			SQLexecute(command)
		End If
	End Sub
	Private Sub E3W_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles E3W.GotFocus
        c122Value = E3W.Text
    End Sub
	Private Sub E3W_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles E3W.LostFocus
		If c122Value <> E3W.Text And IsNumeric(ID.Text) Then
			Dim command As String
			If E3W.Text <> "" Then
				command = "UPDATE CAPF122 SET e3w='" & fixTic(E3W.Text) & "' WHERE fid='" & ID.Text & "'"
			Else
				command = "UPDATE CAPF122 SET e3w=NULL WHERE fid='" & ID.Text & "'"
			End If
			SQLexecute(command)
		End If
    End Sub
	''' <summary>
	''' Records E4's text in the shared c122Value when the box is entered.
	''' </summary>
	Private Sub E4_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles E4.GotFocus
        c122Value = E4.Text
    End Sub
#End Region
End Class
