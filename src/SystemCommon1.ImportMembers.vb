Partial Module SystemCommon1
    Function ImportMember(mCAPID As String) As Boolean
        Dim returnVal As Boolean = True
        Dim keyFld As String = "SSN"
        Dim capidNum As Long
        ' A CAPID that does not parse as a whole number returns False before any query runs, so
        ' only digits reach the SQL strings built below.
        If Not Long.TryParse(mCAPID, capidNum) Then
            returnVal = False
            Return returnVal
        End If
        ' Rewrites the ID in canonical numeric form, so an input such as "007" is used as "7" in
        ' every query that follows.
        mCAPID = capidNum.ToString
        'write member
        Dim reader As DataSet = SQLquery("SELECT capid, nameLast, nameFirst, nameMiddle, nameSuffix, dob, wing, unit, rank, expiration, type, region FROM natMember WHERE capid=" & mCAPID)
        Dim rw As DataRow
        ' When natMember has no row for this ID, the function returns False at once, and the
        ' achievement and task steps never run.
        If Not dataEOF(reader) Then
            ' For each national row, any existing local member row is deleted first and then
            ' rebuilt, so a repeated import replaces the row instead of adding a copy.
            For Each rw In reader.Tables(0).Rows
                Dim selectstr As String
                Dim insertstr As String
                'drop member
                SQLexecute("delete from member WHERE capid=" & rw("capid"))
                'add member
                selectstr = ""
                insertStr = ""
                ' Walks the columns in query order and builds two matching lists: column names in
                ' selectstr and SQL literals in insertStr, each item with a leading space and a
                ' trailing comma.
                For i As Integer = 0 To rw.ItemArray.GetLength(0) - 1
                    Dim fldname As String = reader.Tables(0).Columns(i).ColumnName
                    Dim fldvalue As String
                    If checkNull(rw(i)) = False Then
                        fldvalue = rw(i)
                    Else
                        fldvalue = ""
                    End If
                    Dim fldtype As String = rw.ItemArray.GetValue(i).GetType.Name
                    ' Null columns and the key field are left out of both lists, so the inserted
                    ' row leaves those columns to the table's defaults.
                    If LCase(fldtype) <> "dbnull" And LCase(fldname) <> LCase(keyFld) Then
                        selectstr &= " " & fldname & ","
                        If LCase(fldname) = "oldwing" Then
                            insertStr &= " '" & UCase(Trim(WingID)) & "',"
                        Else
                            ' The literal form follows the .NET type name of the value: strings
                            ' pass through fixTic and are quoted, dates are quoted as text,
                            ' numbers go in bare, and booleans become TRUE or FALSE.
                            Select Case LCase(fldtype)
                                Case "string"
                                    insertStr &= " '" & fixTic(fldvalue) & "',"
                                Case "datetime"
                                    insertStr &= " '" & fldvalue & "',"
                                Case "dbnull"
                                Case "int32"
                                    insertStr &= " " & fldvalue & ","
                                Case "boolean"
                                    ' A boolean's string form is "True" or "False", so comparing
                                    ' in lower case picks the SQL keyword; any value other than
                                    ' false becomes TRUE.
                                    If LCase(fldvalue) = "false" Then
                                        insertStr &= " FALSE,"
                                    Else
                                        insertStr &= " TRUE,"
                                    End If

                                Case "double"
                                    insertStr &= " " & fldvalue & ","
                                Case "decimal"
                                    insertStr &= " " & fldvalue & ","
                                Case "single"
                                    insertStr &= " " & fldvalue & ","
                                Case "int16"
                                    insertStr &= " " & fldvalue & ","
                            End Select
                        End If
                    End If
                Next
                ' Drops the final character, the trailing comma, and trims the leading space. For
                ' example, " capid, nameLast," becomes "capid, nameLast".
                If selectstr <> "" Then selectstr = Trim(Mid(selectstr, 1, Len(selectstr) - 1))
                If insertStr <> "" Then insertStr = Trim(Mid(insertStr, 1, Len(insertStr) - 1))
                'write member
                SQLexecute("INSERT INTO member (" & selectstr & ") VALUES (" & insertStr & ")")
            Next
        Else
            returnVal = False
            Return returnVal
        End If
        'write mem ach 
        keyFld = "eventID"

        ' Copies only achievements whose status is active or in training, with both spellings of
        ' the training status accepted. DISTINCT collapses identical rows.
        reader = SQLquery("SELECT DISTINCT status, AchvID, Completed, Expiration, capid FROM MemAchvActivePnd WHERE capid=" & mCAPID & " AND (Status = 'active' OR Status='trainin' OR status='training')")

        If Not dataEOF(reader) Then



            For Each rw In reader.Tables(0).Rows

                Dim selectstr As String
                Dim insertstr As String
                selectstr = ""
                insertStr = ""
                'drop mem Ach              
                SQLexecute("delete FROM mbrAch WHERE achvID=" & rw("achvID") & " AND capid=" & rw("capid"))
                For i As Integer = 0 To rw.ItemArray.GetLength(0) - 1
                    Dim fldname As String = reader.Tables(0).Columns(i).ColumnName
                    Dim fldvalue As String
                    If checkNull(rw(i)) = False Then
                        fldvalue = rw(i)
                    Else
                        fldvalue = ""
                    End If
                    Dim fldtype As String = rw.ItemArray.GetValue(i).GetType.Name
                    ' Besides the null check, this also skips any value that checkNull flags after
                    ' conversion to text, so such columns are left out of the insert.
                    If LCase(fldtype) <> "dbnull" And LCase(fldname) <> LCase(keyFld) And checkNull(fldvalue) = False Then
                        selectstr &= " " & fldname & ","
                        If LCase(fldname) = "wing" Then
                            insertStr &= " '" & UCase(Trim(WingID)) & "',"
                        Else
                            ' Unlike the member and task loops, the literal form here is chosen by
                            ' column name rather than by type, so a column not listed in this
                            ' Select adds its name to selectstr but no value.
                            Select Case LCase(fldname)
                                Case "status"
                                    insertStr &= " '" & fixTic(fldvalue) & "',"
                                Case "completed"
                                    insertStr &= " '" & fldvalue & "',"
                                Case "expiration"
                                    insertStr &= " '" & fldvalue & "',"
                                Case "achvid"
                                    insertStr &= " " & fldvalue & ","
                                Case "datemod"
                                    insertStr &= " '" & fldvalue & "',"
                                Case "capid"
                                    insertStr &= " " & fldvalue & ","
                            End Select
                        End If
                    End If
                Next
                If selectstr <> "" Then selectstr = Trim(Mid(selectstr, 1, Len(selectstr) - 1))
                If insertStr <> "" Then insertStr = Trim(Mid(insertStr, 1, Len(insertStr) - 1))
                'add mem ach                                   
                If selectstr <> "" Then SQLexecute("INSERT INTO mbrAch (" & selectstr & ") VALUES (" & insertStr & ")")
            Next
        End If
        'write task 
        keyFld = "taskID"
        Dim query As String = ""
        ' Builds an OR list of the specific task IDs to copy. The inner join on natMember below
        ' also limits results to members present in the national table.
        query = "(NatMbrTasks.taskid=58 OR NatMbrTasks.taskid=59 OR NatMbrTasks.taskid=60 OR NatMbrTasks.taskid=61 OR NatMbrTasks.taskID=62 OR NatMbrTasks.taskID=63 "
        query = query & "OR NatMbrTasks.taskid=64 OR NatMbrTasks.taskid=65 OR NatMbrTasks.taskid=66 OR NatMbrTasks.taskid=67 OR NatMbrTasks.taskID=68 OR NatMbrTasks.taskID=69 "
        query = query & "OR NatMbrTasks.taskid=79 OR NatMbrTasks.taskid=130 OR NatMbrTasks.taskid=131 OR NatMbrTasks.taskid=158 OR NatMbrTasks.taskID=159 OR NatMbrTasks.taskID=160 OR NatMbrTasks.taskID=96 "
        query = query & "OR NatMbrTasks.taskid=312 OR NatMbrTasks.taskid=490 OR NatMbrTasks.taskid=494 OR NatMbrTasks.taskid=624 OR NatMbrTasks.taskID=629 OR NatMbrTasks.taskid=627 OR NatMbrTasks.taskID=628 OR NatMbrTasks.taskID=1073 OR NatMbrTasks.taskID=1005)"
        reader = SQLquery("SELECT NatMbrTasks.completed, NatMbrTasks.ID, NatMbrTasks.CAPID, NatMbrTasks.TaskID, NatMbrTasks.Expiration FROM NatMbrTasks INNER JOIN natMember ON NatMbrTasks.CAPID = natMember.CAPID WHERE (NatMbrTasks.capid=" & mCAPID & ") AND " & query)

        If Not dataEOF(reader) Then
            For Each rw In reader.Tables(0).Rows

                Dim selectstr As String
                Dim insertstr As String
                selectstr = ""
                insertStr = ""
                'drop mem task               
                SQLexecute("delete FROM mbrTsk WHERE taskID=" & rw("taskID") & " AND capid=" & rw("capid"))
                For i As Integer = 0 To rw.ItemArray.GetLength(0) - 1
                    Dim fldname As String = reader.Tables(0).Columns(i).ColumnName
                    Dim fldvalue As String
                    If checkNull(rw(i)) = False Then
                        fldvalue = rw(i)
                    Else
                        fldvalue = ""
                    End If
                    Dim fldtype As String = rw.ItemArray.GetValue(i).GetType.Name
                    ' Here keyFld is "taskID", so the TaskID column is skipped in this loop and
                    ' added explicitly after it.
                    If LCase(fldtype) <> "dbnull" And LCase(fldname) <> LCase(keyFld) Then
                        selectstr &= " " & fldname & ","
                        If LCase(fldname) = "wing" Then
                            insertStr &= " '" & UCase(Trim(WingID)) & "',"
                        Else
                            Select Case LCase(fldtype)
                                Case "string"
                                    insertStr &= " '" & fixTic(fldvalue) & "',"
                                Case "datetime"
                                    insertStr &= " '" & fldvalue & "',"
                                Case "dbnull"
                                Case "int32"
                                    insertStr &= " " & fldvalue & ","
                                Case "boolean"
                                    If LCase(fldvalue) = "false" Then
                                        insertStr &= " FALSE,"
                                    Else
                                        insertStr &= " TRUE,"
                                    End If

                                Case "double"
                                    insertStr &= " " & fldvalue & ","
                                Case "decimal"
                                    insertStr &= " " & fldvalue & ","
                                Case "single"
                                    insertStr &= " " & fldvalue & ","
                                Case "int16"
                                    insertStr &= " " & fldvalue & ","
                            End Select
                        End If
                    End If
                Next
                ' Appends TaskID as the last column, matching rw("taskid") as the last value.
                ' Because selectstr already ends with a comma, the list reads like "...,
                ' Expiration,TaskID," before the trim below.
                selectstr &= "TaskID,"
                insertStr &= rw("taskid") & ","


                If selectstr <> "" Then selectstr = Trim(Mid(selectstr, 1, Len(selectstr) - 1))
                If insertStr <> "" Then insertStr = Trim(Mid(insertStr, 1, Len(insertStr) - 1))
                'add mem task
                If selectstr <> "" Then SQLexecute("INSERT INTO mbrTsk (" & selectstr & ") VALUES (" & insertStr & ")")

            Next
        End If


        ' True means the member was found and written; achievement and task rows do not change the
        ' result.
        Return returnVal

    End Function
    Function OrderName(ByVal rawName As String) As String
        Dim pPos As Integer
        ' Splits off anything after the first "/" as the company and stores it in the module-level
        ' NonMemberCompany. ImportPsngr reads that field without setting it, so it sees whatever
        ' the most recent OrderName call left there.
        If InStr(rawName, "/") > 0 Then
            pPos = InStr(rawName, "/")
            NonMemberCompany = Mid(rawName, pPos + 1, Len(rawName) - pPos)
            NonMemberCompany = Trim(NonMemberCompany)
            rawName = Trim(Mid(rawName, 1, pPos - 1))
        Else
            ' Without a "/" the company is reset to empty, so a stale company from an earlier call
            ' is not carried over.
            NonMemberCompany = ""
        End If
        rawName = Trim(rawName)
        ' With no comma, the name is treated as first-name-first and swapped around a space into
        ' "last, first" form.
        If InStr(rawName, ",") = 0 Then
            pPos = InStr(rawName, " ")
            If pPos > 0 Then
                ' With two or more spaces, the split falls at the second space. For example, "John
                ' Q Smith" gives fn "Smith" and ln "John Q", so the result is "Smith, John Q".
                If InStr(pPos + 1, rawName, " ") > 0 Then
                    Dim spacePos As Integer = InStr(pPos + 1, rawName, " ")
                    Dim fn As String = Mid(rawName, spacePos + 1, Len(rawName) - spacePos)
                    Dim ln As String = Mid(rawName, 1, spacePos - 1)
                    OrderName = fn & ", " & ln
                Else
                    ' With exactly one space, the two words swap: "John Smith" becomes "Smith,
                    ' John".
                    OrderName = Mid(rawName, pPos + 1, Len(rawName) - pPos) & ", " & Mid(rawName, 1, pPos - 1)
                End If
            Else
                ' A single word with no space and no comma is returned as is.
                OrderName = rawName
            End If
        Else
            ' With a comma present, the same second-space swap is applied. If there is no second
            ' space, for example "Smith, John" or "Smith,John", the name is returned unchanged.
            pPos = InStr(rawName, " ")
            If InStr(pPos + 1, rawName, " ") > 0 Then
                Dim spacePos As Integer = InStr(pPos + 1, rawName, " ")
                Dim fn As String = Mid(rawName, spacePos + 1, Len(rawName) - spacePos)
                Dim ln As String = Mid(rawName, 1, spacePos - 1)
                OrderName = fn & ", " & ln
            Else
                OrderName = rawName
            End If
        End If
    End Function
    Function CreateID(ByVal rawName As String) As String
        ' Joins the character codes of the first three characters, padding short names with
        ' spaces. For example, "Bob" gives 66, 111 and 98, so newID is "6611198"; "Al" gives 65,
        ' 108 and 32, so it is "6510832".
        Dim newID As String = Asc(Mid(rawName & "   ", 1, 1)).ToString & Asc(Mid(rawName & "   ", 2, 1)).ToString & Asc(Mid(rawName & "   ", 3, 1)).ToString
        ' Strips leading zeros so that the length check below works on significant digits only.
        Do While Mid(newID, 1, 1) = "0"
            newID = Mid(newID, 2, Len(newID) - 1)
        Loop
        ' Keeps at most seven digits and left-pads shorter results with zeros. For example, an
        ' empty name yields "323232", which is padded to "0323232".
        Dim ID As String = Mid(newID, 1, 7)
        Do While Len(ID) < 7
            ID = "0" & ID
        Loop
        ' Overwrites the first digit with 8, so "6611198" becomes "8611198" and "0323232" becomes
        ' "8323232". Every generated ID is seven digits starting with 8, and names that share
        ' their first three characters get the same ID.
        Mid(ID, 1, 1) = "8"
        Return ID
    End Function
    Sub ImportPsngr(ByVal psngrName As String)
        ' Reuses the capid already recorded for a person with this exact name in ICS211. Only a
        ' name not found there gets a generated ID.
        Dim sql As String = "SELECT capid FROM ICS211 WHERE ICS211.name='" & fixTic(psngrName) & "'"
        Dim reader As DataSet = SQLquery(sql)
        Dim psngrID As String
        If Not dataEOF(reader) Then
            psngrID = reader.Tables(0).Rows(0).Item("capid")
        Else
            psngrID = CreateID(psngrName)
        End If
        sql = "SELECT capid from member WHERE capid=" & psngrID
        reader = SQLquery(sql)
        Dim nameLast As String
        Dim nameFirst As String
        Dim rawName As String
        rawName = psngrName
        ' Splits a "Last, First" name at the first comma. Without a comma, the whole string
        ' becomes the last name and the first name is a single space.
        Dim cpos As Integer = InStr(rawName, ",")
        If cpos > 0 Then
            nameLast = Mid(rawName, 1, cpos - 1)
            nameFirst = Trim(Mid(rawName, cpos + 1, Len(rawName) - cpos))
        Else
            nameLast = rawName
            nameFirst = " "
        End If

        ' A placeholder member row is created only when no member has this ID, so an existing
        ' member record is never overwritten here.
        If dataEOF(reader) Then
            Dim fldList As String = "capid"
            Dim dataList As String = psngrID
            fldList &= ", nameLast"
            dataList &= ", '" & fixTic(nameLast) & "'"
            fldList &= ", nameFirst"
            dataList &= ", '" & fixTic(nameFirst) & "'"
            fldList &= ", dob"
            dataList &= ", '1/1/1980'"
            fldList &= ", wing"
            dataList &= ", '" & Trim(WingID) & "'"
            fldList &= ", unit"
            dataList &= ", 'GST'"
            fldList &= ", rank"
            dataList &= ", 'Other'"
            fldList &= ", expiration"
            ' Expiration is the day before the first of next month, that is, the last day of the
            ' current month. Taking the year from next month's date makes a December run give the
            ' last day of December of the current year.
            dataList &= ", '" & DateAdd(DateInterval.Day, -1, DateSerial(Year(DateAdd(DateInterval.Month, 1, Now)), Month(DateAdd(DateInterval.Month, 1, Now)), 1)) & "'"
            fldList &= ", type"
            ' The member type is the company parsed by the last OrderName call, or "WMIRS" if
            ' none.
            If NonMemberCompany <> "" Then
                dataList &= ", '" & fixTic(NonMemberCompany) & "'"
            Else
                dataList &= ", 'WMIRS'"
            End If
            sql = "INSERT INTO member (" & fldList & ") VALUES (" & dataList & ")"
            SQLexecute(sql)
        End If
        ' Checks with parameters whether this ID is already on the ICS211 roster for the current
        ' incident, so repeated calls for the same person and incident add only one row.
        If situationQuery("SELECT capid FROM ICS211 WHERE capid=@p0 AND incident=@p1", psngrID, stripIncident(incident_Number)).Rows.Count = 0 Then
            Dim fldList As String = "incident"
            Dim dataList As String = "'" & stripIncident(incident_Number) & "'"
            fldList &= ", incidentDate"
            dataList &= ", '" & MYSQLdate(Incident_Date) & "'"
            fldList &= ", wing"
            dataList &= ", '" & Trim(WingID) & "'"
            fldList &= ", WMIRSwing"
            dataList &= ", '" & Trim(WingID) & "'"
            fldList &= ", homeBase"
            dataList &= ", 'UNKNOWN'"
            fldList &= ", checkin"
            fldList &= ", checkout"
            ' Check-in and check-out are inserted as NULL, which leaves the passenger listed but
            ' not yet checked in.
            dataList &= ", NULL, NULL"

            fldList &= ", agncy"
            ' The agency uses the same company value as the member type above, falling back to
            ' "Other" rather than "WMIRS".
            If NonMemberCompany <> "" Then
                dataList &= ", '" & fixTic(NonMemberCompany) & "'"
            Else
                dataList &= ", 'Other'"
            End If
            fldList &= ", capid"
            dataList &= ", " & psngrID
            fldList &= ", name"
            ' The roster name is cut to 40 characters before quoting. The member row above used
            ' the untruncated name parts.
            If Len(psngrName) > 40 Then psngrName = Mid(psngrName, 1, 40)
            dataList &= ", '" & fixTic(psngrName) & "'"
            fldList &= ", persnl"
            dataList &= ", 1"
            fldList &= ", methodOfTravel"
            dataList &= ", 'AC'"
            fldList &= ", assignment"
            dataList &= ", 'POOL-BASE RESOURCES'"
            fldList &= ", departurePoint"
            dataList &= ", 'WMIRS'"
            fldList &= ", qualification"
            dataList &= ", 'Psngr'"
            fldList &= ", stagingArea"
            dataList &= ", 'UNKNOWN'"
            fldList &= ", age"
            dataList &= ", 30"
            fldList &= ", charges"
            dataList &= ", 0"
            sql = "INSERT INTO ICS211 (" & fldList & ") VALUES (" & dataList & ")"
            ' The roster insert goes through executeOnOpenMissions, while the member insert above
            ' uses SQLexecute.
            executeOnOpenMissions(sql)
        End If

    End Sub


End Module
