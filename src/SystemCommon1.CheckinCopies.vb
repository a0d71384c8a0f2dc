Partial Module SystemCommon1
    ''' <summary>
    ''' Sets the text between &lt;id&gt; and &lt;/id&gt; inside the block whose &lt;wing&gt; matches
    ''' the wing argument, ignoring case, and returns the whole rebuilt string. It returns "" when
    ''' the tag is not found, or when the first closing tag after the wing comes before the opening
    ''' tag.
    ''' </summary>
    Public Function XMLsetValue(XMLstring As String, wing As String, id As String, value As String) As String
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim X As String
        Dim Y As String

        X = ""
        ' An empty input becomes a skeleton holding one block for this wing, with every tag empty.
        If XMLstring = "" Then
            XMLstring = "<extra><wingvalues><wing>" & UCase(Trim(wing)) & "</wing><launch></launch><ELT></ELT><AC></AC><sortie></sortie><area></area><enroute></enroute><total></total><pers></pers></wingvalues></extra>"
        End If
        i = InStr(LCase(XMLstring), "<wing>" & LCase(Trim(wing)) & "</wing>")
        ' When the wing has no block yet, a blank block is spliced in just before the first
        ' existing <wingvalues>, so the search below can find it.
        If i = 0 Then
            i = InStr(XMLstring, "<wingvalues>")
            XMLstring = Mid(XMLstring, 1, i - 1) & "<wingvalues><wing>" & UCase(Trim(wing)) & "</wing><launch></launch><ELT></ELT><AC></AC><sortie></sortie><area></area><enroute></enroute><total></total><pers></pers></wingvalues>" & Mid(XMLstring, i, Len(XMLstring) - i + 1)
            i = InStr(LCase(XMLstring), "<wing>" & LCase(wing))
        End If
        If i > 0 Then
            ' j marks the "<" of the wing tag. Y is everything after it, so every tag search below
            ' finds the first match after that wing tag, which lies inside this wing's block.
            j = i
            Y = Mid(XMLstring, i + 1, Len(XMLstring) - i)
            i = InStr(LCase(Y), "<" & LCase(Trim(id)) & ">")
            If i > 0 Then
                ' This moves i from the "<" of the opening tag to the first character after its
                ' ">". For id "ELT", "<elt>" is 5 characters, so i + 2 + 3 points just past it.
                i = i + 2 + Len(Trim(id))
                k = InStr(LCase(Y), "</" & LCase(Trim(id)) & ">")
                If k > 0 Then
                    If k >= i Then
                        ' The result keeps the text up to and including j, then Y up to the
                        ' opening tag, then the new value, then Y from the closing tag on. An
                        ' empty element, where k equals i, still works.
                        X = Mid(XMLstring, 1, j) & Mid(Y, 1, i - 1) & value & Mid(Y, k, Len(Y) - k + 1)
                    End If
                End If
            End If
        End If
        Return X
    End Function

    ''' <summary>
    ''' Maps DBNull or Nothing to "" before the value reaches fixTic, so columns that may be null
    ''' can be written as quoted text.
    ''' </summary>
    Private Function tickText(fieldValue As Object) As String
        If IsDBNull(fieldValue) OrElse fieldValue Is Nothing Then Return ""
        Return fixTic(fieldValue)
    End Function

    ''' <summary>
    ''' Copies the asset's ICS218 row for the current incident date to the next day, unless that day
    ''' already has a row with the same number. acFlag selects aircraft rows (aircraft&lt;&gt;0) or
    ''' other rows (aircraft=0).
    ''' </summary>
    Public Sub copyCheckinAsset(asset As String, acFlag As Boolean, sortie As Integer, startTime As Date)
        Dim SQ As String
        Dim D As DataSet
        Dim DR As DataRow
        Dim tmorrow As Date

        tmorrow = DateAdd(DateInterval.Day, 1, Incident_Date)
        If acFlag Then
            SQ = "SELECT * FROM ICS218 WHERE aircraft<>0 AND number='" & fixTic(asset) & "' AND wing='" & Trim(WingID) & "' AND incident='" & incident_Numbers(0) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "'"
        Else
            SQ = "SELECT * FROM ICS218 WHERE aircraft=0 AND number='" & fixTic(asset) & "' AND wing='" & Trim(WingID) & "' AND incident='" & incident_Numbers(0) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "'"
        End If
        D = SQLquery(SQ)
        ' Only the first matching row is used, because of the Exit For at the end of the loop
        ' body.
        If dataEOF(D) = False Then
            For Each DR In D.Tables(0).Rows
                If acFlag Then
                    SQ = "SELECT number FROM ICS218 WHERE aircraft<>0 AND number='" & fixTic(asset) & "' AND wing='" & Trim(WingID) & "' AND incident='" & incident_Numbers(0) & "' AND incidentDate='" & MYSQLdate(tmorrow) & "'"
                Else
                    SQ = "SELECT number FROM ICS218 WHERE aircraft=0 AND number='" & fixTic(asset) & "' AND wing='" & Trim(WingID) & "' AND incident='" & incident_Numbers(0) & "' AND incidentDate='" & MYSQLdate(tmorrow) & "'"
                End If
                ' The copy is made only when tomorrow has no row yet, so calling this again for
                ' the same asset adds nothing.
                If dataEOF(SQLquery(SQ)) Then
                    Dim keys As String
                    Dim values As String

                    keys = "incident"
                    values = "'" & incident_Numbers(0) & "'"

                    keys = keys & ", incidentDate"
                    values = values & ", '" & MYSQLdate(Format(tmorrow, "MM/dd/yyyy")) & "'"

                    keys = keys & ", aircraft"
                    ' Each flag column is written as TRUE for any nonzero value and as FALSE for
                    ' zero.
                    If DR.Item("aircraft") <> 0 Then
                        values = values & ", TRUE"
                    Else
                        values = values & ", FALSE"
                    End If

                    keys = keys & ", corporate"
                    If DR.Item("corporate") <> 0 Then
                        values = values & ", TRUE"
                    Else
                        values = values & ", FALSE"
                    End If

                    keys = keys & ", available"
                    If DR.Item("available") <> 0 Then
                        values = values & ", TRUE"
                    Else
                        values = values & ", FALSE"
                    End If

                    keys = keys & ", number"
                    values = values & ", '" & tickText(DR.Item("number")) & "'"

                    keys = keys & ", model"
                    values = values & ", '" & fixTic(DR.Item("model")) & "'"

                    ' When an optional numeric column is null, it is left out of both the column
                    ' list and the value list, so the INSERT gives it no value at all.
                    If Not checkNull(DR.Item("owner")) Then
                        keys = keys & ", owner"
                        values = values & ", " & DR.Item("owner")
                    End If

                    If Not checkNull(DR.Item("seats")) Then
                        keys = keys & ", seats"
                        values = values & ", " & DR.Item("seats")
                    End If

                    keys = keys & ", capComm"
                    If DR.Item("capComm") <> 0 Then
                        values = values & ", TRUE"
                    Else
                        values = values & ", FALSE"
                    End If

                    ' radioCall keeps only its digit characters and is written unquoted. It is
                    ' skipped when no digits remain, because an empty value would leave nothing
                    ' between two commas.
                    If Not checkNull(DR.Item("radioCall")) AndAlso getTextNumber(DR.Item("radioCall")) <> "" Then
                        keys = keys & ", radioCall"
                        values = values & ", " & getTextNumber(DR.Item("radioCall"))
                    End If

                    keys = keys & ", homeBase"
                    values = values & ", '" & tickText(DR.Item("homeBase")) & "'"

                    keys = keys & ", wing"
                    values = values & ", '" & tickText(DR.Item("wing")) & "'"

                    keys = keys & ", WMIRSwing"
                    values = values & ", '" & tickText(DR.Item("WMIRSwing")) & "'"

                    keys = keys & ", checkin"
                    ' Check-in is set 30 minutes before startTime. For example, 08:15 becomes
                    ' "07:45" with the date. A start at 00:10 gives 23:50 on the day before.
                    values = values & ", '" & Format(DateAdd(DateInterval.Minute, -30, startTime), "HH:mm MM/dd/yyyy") & "'"

                    If Not checkNull(DR.Item("fuel")) Then
                        keys = keys & ", fuel"
                        values = values & ", " & DR.Item("fuel")
                    End If

                    If Not checkNull(DR.Item("hrs")) Then
                        keys = keys & ", hrs"
                        values = values & ", " & DR.Item("hrs")
                    End If

                    SQ = "INSERT INTO ICS218 (" & keys & ") VALUES (" & values & ")"
                    SQLexecute(SQ)

                End If
                Exit For
            Next
        End If

    End Sub
    ''' <summary>
    ''' For each member on the leader's team for the current incident date, creates next-day Teams
    ''' and ICS211 rows. Members who already have a Teams row for tomorrow are skipped.
    ''' </summary>
    Public Sub copyCheckinTeam(leader As String, sortie As Integer, startTime As Date)
        Dim tD As DataSet
        Dim tR As DataRow
        Dim tD2 As DataSet
        Dim tR2 As DataRow
        Dim tmorrow As Date
        Dim keys As String
        Dim values As String
        Dim ldrTxt As String
        Dim i As Integer
        Dim SQ As String

        tmorrow = DateAdd(DateInterval.Day, 1, Incident_Date)
        ldrTxt = leader
        ' Anything from " -" onward is cut off the leader text. For example, "ABC - GTL1" becomes
        ' "ABC", which is then matched against leadername.
        i = InStr(ldrTxt, " -")
        If i > 0 Then ldrTxt = Trim(Mid(ldrTxt, 1, i))

        tD = SQLquery("SELECT * FROM Teams WHERE memberName IS NOT NULL AND wing='" & Trim(WingID) & "' AND incident='" & incident_Numbers(0) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' AND leadername='" & fixTic(ldrTxt) & "'")
        If dataEOF(tD) = False Then
            For Each tR In tD.Tables(0).Rows

                tD2 = SQLquery("SELECT * FROM Teams WHERE wing='" & Trim(WingID) & "' AND incident='" & incident_Numbers(0) & "' AND incidentDate='" & MYSQLdate(tmorrow) & "' AND memberName='" & fixTic(tR.Item("memberName")) & "'")
                ' The ICS211 copy is made only inside this branch, so a member who already has a
                ' Teams row tomorrow gets no new ICS211 row either.
                If dataEOF(tD2) = True Then

                    keys = "incident"
                    values = "'" & incident_Numbers(0) & "'"

                    keys = keys & ", incidentDate"
                    values = values & ", '" & MYSQLdate(Format(tmorrow, "MM/dd/yyyy")) & "'"

                    keys = keys & ", teamType"
                    values = values & ", '" & tickText(tR.Item("teamType")) & "'"

                    keys = keys & ", leader"
                    If tR.Item("leader") <> 0 Then
                        values = values & ", TRUE"
                    Else
                        values = values & ", FALSE"
                    End If

                    keys = keys & ", leaderName"
                    values = values & ", '" & fixTic(tR.Item("leaderName")) & "'"

                    If Not checkNull(tR.Item("OKtypes")) Then
                        keys = keys & ", OKtypes"
                        values = values & ", '" & tickText(tR.Item("OKtypes")) & "'"
                    End If

                    keys = keys & ", memberName"
                    values = values & ", '" & fixTic(tR.Item("memberName")) & "'"

                    If Not checkNull(tR.Item("capid")) Then
                        keys = keys & ", capid"
                        values = values & ", " & tR.Item("capid")
                    End If

                    keys = keys & ", disposition"
                    ' The disposition records the sortie. For example, sortie 3 gives
                    ' 'Assigned-3'.
                    values = values & ", 'Assigned-" & sortie & "'"

                    keys = keys & ", creationTime"
                    values = values & ", '" & Now & "'"

                    keys = keys & ", base"
                    values = values & ", '" & tickText(tR.Item("base")) & "'"

                    keys = keys & ", dutyPosition"
                    values = values & ", '" & tickText(tR.Item("dutyPosition")) & "'"

                    keys = keys & ", wing"
                    values = values & ", '" & tickText(tR.Item("wing")) & "'"

                    SQ = "INSERT INTO Teams (" & keys & ") VALUES (" & values & ")"
                    SQLexecute((SQ))

                    ' tD2 is reused for the member's ICS211 row for the current incident date.
                    ' Only the first row found is copied.
                    tD2 = SQLquery("SELECT * FROM ICS211 WHERE name='" & fixTic(tR.Item("memberName")) & "' AND incident='" & incident_Numbers(0) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' AND wing='" & Trim(WingID) & "'")
                    If dataEOF(tD2) = False Then
                        tR2 = tD2.Tables(0).Rows(0)

                        keys = "incident"
                        values = "'" & incident_Numbers(0) & "'"

                        keys = keys & ", incidentDate"
                        values = values & ", '" & MYSQLdate(Format(tmorrow, "MM/dd/yyyy")) & "'"

                        keys = keys & ", agncy"
                        values = values & ", '" & tickText(tR2.Item("agncy")) & "'"

                        If Not checkNull(tR2.Item("capid")) Then
                            keys = keys & ", capid"
                            values = values & ", " & tR2.Item("capid")
                        End If

                        keys = keys & ", name"
                        values = values & ", '" & fixTic(tR2.Item("Name")) & "'"

                        If Not checkNull(tR2.Item("persnl")) Then
                            keys = keys & ", persnl"
                            values = values & ", " & tR2.Item("persnl")
                        End If

                        keys = keys & ", homebase"
                        values = values & ", '" & fixTic(tR2.Item("HomeBase")) & "'"

                        keys = keys & ",departurePoint"
                        values = values & ", '" & fixTic(tR2.Item("departurePoint")) & "'"

                        keys = keys & ", methodOfTravel"
                        values = values & ", '" & fixTic(tR2.Item("methodOfTravel")) & "'"

                        keys = keys & ", assignment"
                        values = values & ", '" & tickText(tR2.Item("assignment")) & "'"

                        keys = keys & ", qualification"
                        values = values & ", '" & tickText(tR2.Item("qualification")) & "'"

                        keys = keys & ", stagingArea"
                        values = values & ", '" & fixTic(tR2.Item("stagingArea")) & "'"

                        keys = keys & ", wing"
                        values = values & ", '" & tickText(tR2.Item("wing")) & "'"

                        keys = keys & ", wmirsWing"
                        values = values & ", '" & tickText(tR2.Item("wmirsWing")) & "'"

                        If Not checkNull(tR2.Item("age")) Then
                            keys = keys & ", age"
                            values = values & ", " & tR2.Item("age")
                        End If

                        keys = keys & ", checkin"
                        values = values & ", '" & Format(DateAdd(DateInterval.Minute, -30, startTime), "HH:mm MM/dd/yyyy") & "'"

                        SQ = "INSERT INTO ICS211 (" & keys & ") VALUES (" & values & ")"
                        SQLexecute((SQ))

                    End If
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' The output has three parts: o1 filler characters, one shifted character for each input
    ''' character, and c1 filler characters. o1 and c1 each fall in 1 to 10 and are seeded by the
    ''' sixth character of capid, so Decrypt can recompute them.
    ''' </summary>
    Public Function Encrypt(capid As String, myText As String) As String
        Dim X As String
        Dim o1 As Integer
        Dim c1 As Integer
        Dim c1c As Integer
        Dim j As Integer
        Dim numalpha As String
        Dim i As Integer

        X = ""
        o1 = genNumber(1, 10, Mid(capid, 6, 1), 3)
        c1 = genNumber(1, 10, Mid(capid, 6, 1), 5)
        j = 1
        ' This filler comes from capid characters at positions 1,2,3,4,5,6,4,5,6,1 for i = 1 to
        ' 10, because j resets to 11 - i once it passes 6. Decrypt only counts these characters
        ' and never reads them.
        For i = 1 To o1
            If j > 6 Then j = 11 - i
            c1c = genNumber(32, 126, Mid(capid, j, 1), i)
            X = X & Chr(c1c)
            j = j + 1
        Next
        ' j starts at the numeric value of capid's third character, which must convert to a
        ' number. numalpha joins characters 2, 4 and 5.
        j = Mid(capid, 3, 1)
        numalpha = Mid(capid, 2, 1) & Mid(capid, 4, 1) & Mid(capid, 5, 1)
        For i = 1 To Len(myText)
            ' numalpha + j adds numerically, so "456" with j = 7 gives key 463 and sequence 7.
            ' Each position gets its own offset in 32 to 126.
            c1c = genNumber(32, 126, numalpha + j, j)
            c1c = c1c + Asc(Mid(myText, i, 1))
            ' A sum above 126 wraps by subtracting 126. For example, "A" (65) plus offset 100
            ' gives 165, which is stored as 39.
            If Int(c1c) > 126 Then c1c = c1c - 126
            X = X & Chr(c1c)
            j = j + 1
        Next
        j = 1
        ' The trailing filler follows the same position pattern as the leading filler, with its
        ' length set by c1.
        For i = 1 To c1
            If j > 6 Then j = 11 - i
            c1c = genNumber(32, 126, Mid(capid, j, 1), i)
            X = X & Chr(c1c)
            j = j + 1
        Next

        Return X
    End Function

    ''' <summary>
    ''' Reverses Encrypt with the same capid. It recomputes o1 and c1 to strip the filler, then
    ''' subtracts the same offset at each position.
    ''' </summary>
    Public Function Decrypt(capid As String, myText As String) As String
        Dim X As String
        Dim o1 As Integer
        Dim c1 As Integer
        Dim i As Integer
        Dim j As Integer
        Dim numalpha As String
        Dim c1c As Integer
        Dim Y As String

        Y = ""
        o1 = genNumber(1, 10, Mid(capid, 6, 1), 3)
        c1 = genNumber(1, 10, Mid(capid, 6, 1), 5)
        ' This keeps only the middle part. Its length is the input length minus o1 and c1.
        X = Mid(myText, o1 + 1, Len(myText) - o1 - c1)
        j = Mid(capid, 3, 1)
        numalpha = Mid(capid, 2, 1) & Mid(capid, 4, 1) & Mid(capid, 5, 1)
        For i = 1 To Len(X)
            c1c = genNumber(32, 126, numalpha + j, j)
            c1c = Asc(Mid(X, i, 1)) - c1c
            ' A negative result wraps by adding 126. Continuing the Encrypt example, 39 - 100 =
            ' -61, and adding 126 gives 65, which is "A" again.
            If Int(c1c) < 0 Then c1c = c1c + 126
            Y = Y & Chr(c1c)
            j = j + 1
        Next
        Return Y
    End Function

    ''' <summary>
    ''' Returns only the characters that IsNumeric accepts one at a time, in order, so "CAP 4521"
    ''' gives "4521". An input with no digits gives "".
    ''' </summary>
    Public Function getTextNumber(NumberText As String) As String
        Dim X As String
        Dim i As Integer

        X = ""
        For i = 1 To Len(NumberText)
            If IsNumeric(Mid(NumberText, i, 1)) Then
                X = X & Mid(NumberText, i, 1)
            End If
        Next

        Return X
    End Function

    ''' <summary>
    ''' The string starts as "0", so input without digits returns 0 and "A12" becomes "012", which
    ''' is 12. A digit run beyond the Integer range makes the final conversion fail.
    ''' </summary>
    Public Function extractNumber(textNumber As String) As Integer
        Dim X As String
        Dim i As Integer

        X = "0"
        For i = 1 To Len(textNumber)
            If IsNumeric(Mid(textNumber, i, 1)) Then
                X = X & Mid(textNumber, i, 1)
            End If
        Next

        Return Int(X)
    End Function
    ''' <summary>
    ''' Returns a repeatable number from minnumber to maxnumber, inclusive: the sequence-th draw
    ''' after seeding with key. A sequence below 1 returns 0.
    ''' </summary>
    Public Function genNumber(minnumber, maxnumber, key, sequence) As Integer
        Dim i As Integer
        Dim num As Integer

        ' Rnd(-1) followed by Randomize(key) resets VB's shared generator, so the same key always
        ' yields the same draws. The shared generator is left reseeded for any later Rnd caller.
        Rnd(-1)
        Randomize(key)
        For i = 1 To sequence
            ' Rnd is in [0,1), so Int(range * Rnd) falls in 0 to max - min, and adding minnumber
            ' keeps the result within the bounds. Only the last draw of the loop is kept.
            num = Int(((maxnumber - minnumber) + 1) * Rnd()) + minnumber
        Next
        genNumber = num
    End Function

End Module
