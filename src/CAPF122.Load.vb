' Prepares the CAPF 122 form when it opens, for the first incident number in
' SystemCommon1.incident_Numbers and for Incident_Date. It fills a wing list from the ICS211 and
' ICS218 rows for that incident and sets default header values. It then looks for a saved CAPF122
' row for the home wing. With no saved row, it asks whether to build a formal report, checking out
' still-open ICS211 participants if so, and then hands off to refresh122. With a saved row, it
' rebuilds the per-wing XML block, lists the wings found in it and copies the stored fields into
' the controls.
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Data
Imports System.Math
Imports iTextSharp.text.pdf, iTextSharp.text


Partial Public Class CAPF122
    Inherits System.Windows.Forms.Form

    Private Sub CAPF122_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim S As DataSet, r As DataRow
        Dim x As String
        Dim I As Integer, J As Integer
        Dim flag As Boolean = False
        ID.Text = ""

        SystemCommon1.CAPF122_Active = True


        ' Only the first incident number is used, both here and in the ICS211 name lookup below.
        incident = SystemCommon1.incident_Numbers(0)

        ' Runs on every load: any lead with no type is rewritten to 'Other' before anything else
        ' is read.
        SQLexecute("UPDATE leads SET type='Other' WHERE type IS NULL")

        S = SQLquery("SELECT name FROM ICS211 WHERE capid=" & userCAPID & " AND incident='" & fixTic(SystemCommon1.incident_Numbers(0)) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "'")
        ' Keeps only the part of the stored name before the first comma (or the whole name when
        ' it has none), then appends the wing suffix.
        If Not dataEOF(S) Then r = S.Tables(0).Rows(0) : reportedBy.Text = If(InStr(r("name"), ",") > 0, Mid(r("name"), 1, InStr(r("name"), ",") - 1), r("name")) & "/" & Trim(WingID) & "WNG-CAP"
        WingSelector.Items.Clear()
        ' The home wing goes in first so that SelectedIndex = 0 further down selects it.
        WingSelector.Items.Add(Trim(WingID))
        S = SQLquery("SELECT wing FROM ICS211 WHERE incident='" & fixTic(incident) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' GROUP BY wing ORDER BY wing")
        If Not dataEOF(S) Then
            For Each r In S.Tables(0).Rows
                flag = False
                For I = 0 To WingSelector.Items.Count - 1
                    ' Compares without regard to case, so a wing already listed in a different
                    ' case is not added twice.
                    If LCase(WingSelector.Items(I)) = LCase(r("wing")) Then flag = True : Exit For
                Next
                If Not flag Then WingSelector.Items.Add(r("wing"))
            Next
        End If

        ' Wings from ICS218 are merged into the same list with the same duplicate check.
        S = SQLquery("SELECT wing FROM ICS218 WHERE incident='" & fixTic(incident) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' GROUP BY wing ORDER BY wing")
        If Not dataEOF(S) Then
            For Each r In S.Tables(0).Rows
                flag = False
                For I = 0 To WingSelector.Items.Count - 1
                    If LCase(WingSelector.Items(I)) = LCase(r("wing")) Then flag = True : Exit For
                Next
                If Not flag Then WingSelector.Items.Add(r("wing"))
            Next
        End If

        WingSelector.SelectedIndex = 0

        incidentNumber.Text = incident
        incidentDate.Text = Format(Incident_Date, "MM/dd/yy")
        ' Comparing against Now minus 8 hours keeps an incident current until 08:00 the next
        ' morning. For example, at 03:00 the day after the incident, the shifted time still falls
        ' on the incident date, so the current time is used. Otherwise the time is 1439 minutes
        ' past Incident_Date, which is 23:59 when Incident_Date holds midnight.
        If Format(DateAdd(DateInterval.Hour, -8, Now), "MM/dd/yy") = incidentDate.Text Or Format(Now, "MM/dd/yy") = incidentDate.Text Then
            dtz = Now.ToUniversalTime
        Else
            dtz = DateAdd(DateInterval.Minute, 1439, Incident_Date).ToUniversalTime
        End If
        ' Gives day/hour-minute in UTC, e.g. the 5th at 14:30 becomes "05/1430".
        dateTimeZ.Text = Format(dtz, "dd/HHmm")
        organization.Text = Trim(WingID) & "WNG/CAP"
        clear122()

        S = SQLquery("SELECT * FROM CAPF122 WHERE mission='" & fixTic(incident) & "' AND `missiondate`='" & Incident_Date & "' and wing='" & fixTic(WingSelector.Items(WingSelector.SelectedIndex)) & "'")
        If dataEOF(S) Then
            ' Style 260 is Yes/No buttons (4) plus the second button as default (256), so No is
            ' preselected. A return of 6 means Yes was clicked.
            If MsgBox("If this is a formal CAPF 122 daily report, then data will be saved and all participants not already checked out of the incident will be checked-out." & vbCrLf & vbCrLf & "Click on Yes to generate/update a formal report. Click on No to view only a snapshot.", 260, "CAPF 122") = 6 Then
                Text = "CAPF 122 Mission Report"
                S = SQLquery("SELECT fid, checkout, name FROM ICS211 WHERE incident='" & fixTic(incident) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "'")
                If Not dataEOF(S) Then
                    For Each r In S.Tables(0).Rows
                        ' Only rows whose checkout is null are stamped and passed to
                        ' CheckoutMember, so participants who already checked out keep their
                        ' times.
                        If checkNull(r("checkout")) Then
                            SQLexecute("UPDATE ICS211 SET checkout='" & Now & "' WHERE fid='" & fixTic(r("fid")) & "'")
                            CheckoutMember(r("Name"), Now)
                        End If
                    Next
                End If
            Else
                Text = "CAPF 122 Snapshot"
            End If
            ' Both answers end here, so the field loading below runs only when a saved CAPF122 row
            ' exists.
            refresh122()
            Exit Sub
        Else
            Text = "CAPF 122 Mission Report"
        End If
        ' If several rows match, only the first is loaded.
        r = S.Tables(0).Rows(0)
        ID.Text = r("fid")

        If Not checkNull(r("multiWing")) Then
            XMLstring = r("multiWing")
            ' Turns the stored '|' and '^' back into '<' and '>' so that XMLgetValue and the
            ' <wing> scan below can read the tags.
            XMLstring = XMLstring.Replace("|", "<")
            XMLstring = XMLstring.Replace("^", ">")
        Else
            ' When multiWing is empty, the separate b1–b8 columns are folded into XMLstring under
            ' the home wing. XMLstring is not reset in this method, so these values are added to
            ' whatever it already holds.
            If Not checkNull(r("b1")) Then XMLstring = XMLsetValue(XMLstring, Trim(WingID), "Launch", r("b1"))
            If Not checkNull(r("b2")) Then XMLstring = XMLsetValue(XMLstring, Trim(WingID), "ELT", r("b2"))
            If Not checkNull(r("b3")) Then XMLstring = XMLsetValue(XMLstring, Trim(WingID), "AC", r("b3"))
            If Not checkNull(r("b4")) Then XMLstring = XMLsetValue(XMLstring, Trim(WingID), "Sortie", r("b4"))
            If Not checkNull(r("b5")) Then XMLstring = XMLsetValue(XMLstring, Trim(WingID), "Area", r("b5"))
            If Not checkNull(r("b6")) Then XMLstring = XMLsetValue(XMLstring, Trim(WingID), "EnRoute", r("b6"))
            If Not checkNull(r("b7")) Then XMLstring = XMLsetValue(XMLstring, Trim(WingID), "Total", r("b7"))
            If Not checkNull(r("b8")) Then XMLstring = XMLsetValue(XMLstring, Trim(WingID), "Pers", r("b8"))


            ' Writes the merged block back only when at least one value was added, so later loads
            ' take the multiWing branch.
            If XMLstring <> "" Then SQLexecute("UPDATE CAPF122 SET multiWing='" & fixXML(fixTic(XMLstring)) & "' WHERE fid='" & fixTic(ID.Text) & "'")
        End If

        ' These eight boxes always show the home wing's values, whatever the wing selector holds.
        B1.Text = XMLgetValue(XMLstring, Trim(WingID), "Launch")
        B2.Text = XMLgetValue(XMLstring, Trim(WingID), "ELT")
        B3.Text = XMLgetValue(XMLstring, Trim(WingID), "AC")
        B4.Text = XMLgetValue(XMLstring, Trim(WingID), "Sortie")
        B5.Text = XMLgetValue(XMLstring, Trim(WingID), "Area")
        B6.Text = XMLgetValue(XMLstring, Trim(WingID), "EnRoute")
        B7.Text = XMLgetValue(XMLstring, Trim(WingID), "Total")
        B8.Text = XMLgetValue(XMLstring, Trim(WingID), "Pers")

        ' The wing list is replaced by the wings named in the XML, dropping the ones gathered from
        ' ICS211 and ICS218.
        WingSelector.Items.Clear()
        I = InStr(XMLstring, "<wing>")
        While I > 0
            J = InStr(I + 1, XMLstring, "</wing>")
            ' For "<wing>XX</wing>" starting at I = 1, J is 9, so the text taken starts at 7 with
            ' length 9 - 1 - 6 = 2, giving "XX".
            x = Mid(XMLstring, I + 6, J - I - 6)
            WingSelector.Items.Add(x)
            I = InStr(I + 1, XMLstring, "<wing>")
        End While

        For I = 0 To WingSelector.Items.Count - 1
            ' This match is exact and case-sensitive, unlike the earlier merge. If no entry equals
            ' the trimmed home wing, nothing is selected after the Clear above.
            If WingSelector.Items(I) = Trim(WingID) Then WingSelector.SelectedIndex = I : Exit For
        Next


        ' The stored report value replaces the name built from ICS211 without a null check.
        reportedBy.Text = r("report")
        If Not checkNull(r("datetimeZ")) Then dateTimeZ.Text = r("dateTimeZ")
        If Not checkNull(r("organization")) Then organization.Text = r("organization")

        ' Each b9xx value is packed as six characters, one character, a skipped eighth character,
        ' then the rest. For example, "123456A BCD" splits into "123456", "A" and "BCD", the last
        ' with length 11 - 8 = 3. Values must be at least 8 characters long, or the length passed
        ' to Mid is negative.
        If Not checkNull(r("b901")) Then B901.Text = Mid(r("b901"), 1, 6) : B901A.Text = Mid(r("b901"), 7, 1) : B901B.Text = Mid(r("b901"), 9, Len(r("b901")) - 8)
        If Not checkNull(r("b902")) Then B902.Text = Mid(r("b902"), 1, 6) : B902A.Text = Mid(r("b902"), 7, 1) : B902B.Text = Mid(r("b902"), 9, Len(r("b902").ToString) - 8)
        If Not checkNull(r("b903")) Then B903.Text = Mid(r("b903"), 1, 6) : B903A.Text = Mid(r("b903"), 7, 1) : B903B.Text = Mid(r("b903"), 9, Len(r("b903")) - 8)
        If Not checkNull(r("b904")) Then B904.Text = Mid(r("b904"), 1, 6) : B904A.Text = Mid(r("b904"), 7, 1) : B904B.Text = Mid(r("b904"), 9, Len(r("b904")) - 8)
        If Not checkNull(r("b905")) Then B905.Text = Mid(r("b905"), 1, 6) : B905A.Text = Mid(r("b905"), 7, 1) : B905B.Text = Mid(r("b905"), 9, Len(r("b905")) - 8)
        If Not checkNull(r("b906")) Then B906.Text = Mid(r("b906"), 1, 6) : B906A.Text = Mid(r("b906"), 7, 1) : B906B.Text = Mid(r("b906"), 9, Len(r("b906")) - 8)
        If Not checkNull(r("b907")) Then B907.Text = Mid(r("b907"), 1, 6) : B907A.Text = Mid(r("b907"), 7, 1) : B907B.Text = Mid(r("b907"), 9, Len(r("b907")) - 8)
        If Not checkNull(r("b908")) Then B908.Text = Mid(r("b908"), 1, 6) : B908A.Text = Mid(r("b908"), 7, 1) : B908B.Text = Mid(r("b908"), 9, Len(r("b908")) - 8)
        If Not checkNull(r("b909")) Then B909.Text = Mid(r("b909"), 1, 6) : B909A.Text = Mid(r("b909"), 7, 1) : B909B.Text = Mid(r("b909"), 9, Len(r("b909")) - 8)
        If Not checkNull(r("b910")) Then B910.Text = Mid(r("b910"), 1, 6) : B910A.Text = Mid(r("b910"), 7, 1) : B910B.Text = Mid(r("b910"), 9, Len(r("b910")) - 8)
        If Not checkNull(r("b911")) Then B911.Text = Mid(r("b911"), 1, 6) : B911A.Text = Mid(r("b911"), 7, 1) : B911B.Text = Mid(r("b911"), 9, Len(r("b911")) - 8)
        If Not checkNull(r("b912")) Then B912.Text = Mid(r("b912"), 1, 6) : B912A.Text = Mid(r("b912"), 7, 1) : B912B.Text = Mid(r("b912"), 9, Len(r("b912")) - 8)
        If Not checkNull(r("b913")) Then B913.Text = Mid(r("b913"), 1, 6) : B913A.Text = Mid(r("b913"), 7, 1) : B913B.Text = Mid(r("b913"), 9, Len(r("b913")) - 8)
        If Not checkNull(r("b914")) Then B914.Text = Mid(r("b914"), 1, 6) : B914A.Text = Mid(r("b914"), 7, 1) : B914B.Text = Mid(r("b914"), 9, Len(r("b914")) - 8)
        If Not checkNull(r("b915")) Then B915.Text = Mid(r("b915"), 1, 6) : B915A.Text = Mid(r("b915"), 7, 1) : B915B.Text = Mid(r("b915"), 9, Len(r("b915")) - 8)
        If Not checkNull(r("b9rte")) Then B9rte.Text = r("b9rte")

        If Not checkNull(r("b10")) Then B10.Text = r("b10")

        If Not checkNull(r("c1a")) Then C1A.Text = r("c1a")
        If Not checkNull(r("c1b")) Then C1B.Text = r("c1b")
        If Not checkNull(r("c2")) Then C2.Text = r("c2")
        If Not checkNull(r("c3")) Then C3.Text = r("c3")
        If Not checkNull(r("d1")) Then D1.Text = r("d1")
        If Not checkNull(r("d2")) Then D2.Text = r("d2")
        If Not checkNull(r("d2n")) Then D2N.Text = r("d2n")
        If Not checkNull(r("d2w")) Then D2W.Text = r("d2w")
        If Not checkNull(r("d3")) Then D3.Text = r("d3")
        If Not checkNull(r("d3b")) Then D3B.Text = r("d3b")
        If Not checkNull(r("d3d")) Then D3D.Text = r("d3d")
        ' d4 holds two parts joined by the first '|'. For "abc|de", InStr gives 4, so D4 gets
        ' "abc" and D4A gets 6 - 4 = 2 characters from position 5, "de". The value must contain a
        ' '|' for these lengths to be valid.
        If Not checkNull(r("d4")) Then x = r("d4") : D4.Text = Mid(x, 1, InStr(x, "|") - 1) : D4A.Text = Mid(x, InStr(x, "|") + 1, Len(x) - InStr(x, "|"))
        If Not checkNull(r("d5a")) Then D5A.Text = r("d5a")
        If Not checkNull(r("d5b")) Then D5B.Text = r("d5b")
        If Not checkNull(r("d5c")) Then D5C.Text = r("d5c")
        If Not checkNull(r("d5d")) Then D5D.Text = r("d5d")

        If Not checkNull(r("e1")) Then E1.Text = r("e1")
        If Not checkNull(r("e2")) Then E2.Text = r("e2")
        If Not checkNull(r("e3")) Then E3.Text = r("e3")
        If Not checkNull(r("e3n")) Then E3N.Text = r("e3n")
        If Not checkNull(r("e3w")) Then E3W.Text = r("e3w")
        If Not checkNull(r("e4")) Then E4.Text = r("e4")
        If Not checkNull(r("e5")) Then E5.Text = r("e5")
        If Not checkNull(r("e6a")) Then E6A.Text = r("e6a")
        If Not checkNull(r("e6b")) Then E6B.Text = r("e6b")
        If Not checkNull(r("e6c")) Then E6C.Text = r("e6c")

        If Not checkNull(r("f1")) Then F1.Text = r("f1")
        If Not checkNull(r("f2")) Then F2.Text = r("f2")
        If Not checkNull(r("f3")) Then F3.Text = r("f3")
        If Not checkNull(r("f4a")) Then F4A.Text = r("f4a")

        If Not checkNull(r("g1")) Then G1.Text = r("g1")

        ' "CLOSING" checks F41 and any other non-null value checks F42. A null f4 leaves both
        ' boxes as they are.
        If Not checkNull(r("f4")) Then If r("f4") = "CLOSING" Then F41.Checked = True Else F42.Checked = True
    End Sub

End Class
