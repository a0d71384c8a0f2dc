' Helpers for the module: name normalisation and member-ID lookup by abbreviated name, date and
' null cleanup for database values and SQL literals, and three form writers for CAPF110, CAPF105
' and ICS213 output. The writers read module state (Incident_Date, WingID, IMUdbPath, myZone,
' incident_Numbers) and get rows through SQLquery and dataEOF. Each text value placed in the
' concatenated SQL goes through fixTic. PDFs are made by passing a Hashtable of form field names,
' a template path and a target path to FillinForm.Main1. CAPF105 is built by text substitution
' into an HTML file. GetCAPIDfromShortName relies on shortName to compare roster names with their
' abbreviated form.
Imports System.IO

Partial Module SystemCommon1

    ''' <summary>
    ''' Reports the bitness of the running process, not of the OS: IntPtr.Size is 8 only in a 64-bit
    ''' process, giving "64", otherwise "32".
    ''' </summary>
    Function generateArchitecture() As String
        Dim retVal As String = ""
        If IntPtr.Size = 8 Then
            retVal = "64"
        Else
            retVal = "32"
        End If
        Return retVal

    End Function

    ''' <summary>
    ''' Returns the capid of the incident's ICS211 roster entry whose name matches myShortName, or 0
    ''' when nothing matches. Anything from a "[" onward is dropped first, so "Smith, JP [Pilot]" is
    ''' looked up as "Smith, JP".
    ''' </summary>
    Function GetCAPIDfromShortName(ByVal myShortName As String, ByVal msnNum As String) As Integer
        Dim IDmatch As Integer = 0
        Dim posBracket As Integer
        posBracket = InStr(myShortName, "[")
        If posBracket > 0 Then
            'removes everything after the bracket
            myShortName = Trim(Mid(myShortName, 1, posBracket - 1))
        End If

        Dim mstRetrive As DataSet
        Dim myRow As DataRow

        ' Rows come newest first, so when a person appears on several dates, the first match in
        ' each pass comes from the most recent roster.
        mstRetrive = SQLquery("SELECT name, capid FROM ICS211 WHERE incident='" & fixTic(stripIncident(msnNum)) & "' ORDER BY incidentDate DESC")

        If Not dataEOF(mstRetrive) Then

            ' First pass is an exact match against either the stored name or its shortName form,
            ' e.g. stored "Smith, John Paul" matches "Smith, JP".
            For Each myRow In mstRetrive.Tables(0).Rows
                If Trim(shortName(myRow("name"))) = Trim(myShortName) Or Trim(myRow("name")) = Trim(myShortName) Then
                    IDmatch = myRow("capid")
                    Exit For
                End If
            Next
            ' The second pass runs only when the exact pass found nothing. It takes the first
            ' stored name that contains the lookup text anywhere, so with several such names the
            ' newest row wins.
            If IDmatch = 0 Then
                For Each myRow In mstRetrive.Tables(0).Rows
                    If InStr(myRow("name"), Trim(myShortName)) > 0 Then
                        IDmatch = myRow("capid")
                        Exit For
                    End If
                Next
            End If
        End If

        Return IDmatch
    End Function

    ''' <summary>
    ''' Turns a name into "Last, II Rest" form: the last name, the initials of the first two given
    ''' names, then any remaining words. A name with no space is returned unchanged, and an empty
    ''' name gives "".
    ''' </summary>
    Public Function shortName(ByVal fullName As String) As String
        Dim myReturn As String = ""
        Dim myPos As Integer
        Dim myPos2 As Integer
        Do While 1 = 1
            myPos = InStr(fullName, ", ")
            If myPos > 0 Then
                ' Keeps "Last, " including the space after the comma.
                myReturn = Mid(fullName, 1, myPos + 1)
                myPos2 = InStr(myPos + 2, fullName, " ")
                ' Example "Smith, John Paul Jr": the comma is at 6 and the next space at 12, so
                ' "J" is added. The next word starts at 13 with its space at 17, so "P" is added,
                ' and the text from 18 gives "Smith, JP Jr". For "Smith, John Paul" the second
                ' space search returns 0, so the result stops at "Smith, JP".
                If myPos2 > 0 Then
                    myReturn = myReturn & Mid(fullName, myPos + 2, 1)
                    myPos = myPos2 + 1
                    ' Stops when the first given name is followed only by a trailing space,
                    ' leaving just its initial.
                    If Len(fullName) < myPos Then Exit Do
                    myPos2 = InStr(myPos + 1, fullName, " ")
                    myReturn = myReturn & Mid(fullName, myPos, 1)
                    myPos = myPos2 + 1

                    If Len(fullName) > myPos And myPos2 > 0 Then
                        myReturn = myReturn & " " & Mid(fullName, myPos, Len(fullName) - myPos + 1)
                    End If
                    Exit Do
                Else
                    ' With only one given name, its first letter sits right after "Last, ", so
                    ' "Smith, John" gives "Smith, J".
                    myReturn = myReturn & Mid(fullName, Len(myReturn) + 1, 1)
                    Exit Do
                End If
            Else
                Dim firstName As String
                Dim lastname As String = ""
                Dim MI As String
                Dim spacePos As Integer
                ' Scans from the right for the last space; the word after it becomes the last
                ' name.
                For myCount = Len(fullName) To 1 Step -1
                    If Mid(fullName, myCount, 1) = " " Then
                        'Last name found
                        lastname = Mid(fullName, myCount + 1, Len(fullName) - myCount)
                        Exit For
                    End If
                Next
                spacePos = InStr(fullName, " ")
                ' A single word without ", " is returned as is, and the loop ends.
                If spacePos = 0 Then
                    myReturn = fullName
                    Exit Do
                End If
                firstName = Mid(fullName, 1, spacePos - 1)
                MI = ""
                fullName = fullName.Replace(lastname, "")
                fullName = fullName.Replace(firstName, "")
                fullName = Trim(fullName)
                ' Middle words are dropped here, so "John Paul Smith" becomes "Smith, John" and
                ' then "Smith, J". The rebuilt text always contains ", ", so the next pass takes
                ' the comma branch and the loop ends.
                fullName = Trim(lastname & ", " & firstName & " " & MI)
            End If
        Loop
        Return Trim(myReturn)
    End Function

    ''' <summary>
    ''' Turns entered text into a date tied to the incident. Text that is not a date yields
    ''' Incident_Date, and a full date from 1950 onward is used as given.
    ''' </summary>
    Public Function fixDate(ByVal stringDate As String) As Date
        Dim myReturn As String
        If IsDate(stringDate) Then
            Dim myDate As Date
            myDate = stringDate

            ' A time-only string such as "08:15" parses to a date long before 1950. Only its time
            ' is kept and placed on Incident_Date's day.
            If myDate < "1/1/1950" Then
                myReturn = Format(Incident_Date, "MM/dd/yy") & " " & Format(myDate, "HH:mm")
                ' When Incident_Date matches today's short date and that time has already passed,
                ' the entry is moved to the next day: at 10:00, "08:15" becomes tomorrow 08:15.
                If CDate(myReturn) < Now And Now.ToShortDateString = Incident_Date Then
                    myReturn = Format(DateAdd(DateInterval.Day, 1, CDate(myReturn)), "MM/dd/yy HH:mm")
                End If
            Else
                myReturn = stringDate
            End If
        Else
            myReturn = Incident_Date

        End If

        Return CDate(myReturn)
    End Function

    ''' <summary>
    ''' True for DBNull and for values equal to "". Dates and numeric values never count as null, so
    ''' 0 or "0" counts as data. If comparing with "" throws, the value counts as present.
    ''' </summary>
    Function checkNull(ByVal rawData As Object) As Boolean
        Dim retVal As Boolean = False
        If rawData Is DBNull.Value Then
            retVal = True
        Else
            If Not IsDate(rawData) Then
                If Not IsNumeric(rawData) Then
                    Try
                        If rawData = "" Then retVal = True
                    Catch ex As Exception
                        retVal = False
                    End Try
                End If
            End If
        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Builds a SQL literal. Empty text becomes the unquoted keyword NULL; anything else goes
    ''' through fixTic and is wrapped in single quotes, so abc gives 'abc'.
    ''' </summary>
    Function fixBlank(ByVal RawText As String) As String
        Dim myReturn As String = "NULL"
        If RawText <> "" Then
            myReturn = "'" & fixTic(RawText) & "'"
        End If
        Return myReturn
    End Function
    ''' <summary>
    ''' Gives "" for DBNull or zero-length values and the value itself otherwise, so callers treat
    ''' both cases as empty text.
    ''' </summary>
    Function fixNull(ByVal rawdata As Object) As String
        Dim myReturn As String = ""
        If rawdata Is DBNull.Value Then
            myReturn = ""
        Else
            If Len(rawdata) > 0 Then myReturn = rawdata
        End If
        Return myReturn
    End Function

    ''' <summary>
    ''' Writes the CAPF110 log for one station, mission and date as one PDF per page of 24 entries,
    ''' and returns the path of the last page. With no log rows, no PDF is written and the returned
    ''' path is Nothing. useDate defaults to Incident_Date.
    ''' </summary>
    Function CAPF110PDF(ByVal msn As String, ByVal stationName As String, ByVal showPage As Boolean, Optional ByVal useDate As String = "") As String
        Dim pageNumber As Integer
        Dim mC110Set As DataSet
        Dim mC110Row As DataRow, count As Integer
        Dim htCAPF110 As New Hashtable
        Dim pagesNeeded As Integer = 0
        Dim useFile As String
        Dim myA As String = "", myB As String = "", myC As String = "", myD As String = "", myE As String = "", myF As String = ""
        Dim report(6) As String, ID(8) As String
        Dim firstForm As Boolean = True
        If useDate = "" Then useDate = Format(Incident_Date, "MM/dd/yyyy")

        ' Collects the station's A–F channel descriptions from its ICS205 plans for the page
        ' header. Rows are ordered by periodStart, so a later period's entry for a letter replaces
        ' an earlier one. A failure here is swallowed and the letters stay blank.
        Try
            Dim removeme As DataSet
            Dim myrow As DataRow
            removeme = SQLquery("SELECT ICS205.facility, ICS205detail.value110, ICS205detail.description FROM ICS205 INNER JOIN ICS205detail ON ICS205.fid = ICS205detail.fid WHERE (((ICS205.facility)='" & fixTic(stationName) & "')) ORDER BY periodStart, Value110")

            If Not dataEOF(removeme) Then
                For Each myrow In removeme.Tables(0).Rows
                    Select Case LCase(myrow("value110").ToString)
                        Case "a"
                            myA = "A - " & myrow("description").ToString
                        Case "b"
                            myB = "B - " & myrow("description").ToString
                        Case "c"
                            myC = "C - " & myrow("description").ToString
                        Case "d"
                            myD = "D - " & myrow("description").ToString
                        Case "e"
                            myE = "E - " & myrow("description").ToString
                        Case "f"
                            myF = "F - " & myrow("description").ToString
                    End Select

                Next
            End If
        Catch ex As Exception
            Application.DoEvents()
        End Try

        ' useDate must parse with CDate, or this call throws.
        mC110Set = SQLquery("SELECT * FROM CAPF110 WHERE station='" & fixTic(stationName) & "' AND mission='" & fixTic(msn) & "' AND incidentDate='" & MYSQLdate(CDate(useDate)) & "' ORDER BY ztime")

        If Not dataEOF(mC110Set) Then
            ' Pages are rounded up. For example, 50 rows give Int(2.08) = 2, plus 1, so 3 pages.
            pagesNeeded = Int(mC110Set.Tables(0).Rows.Count / 24)
            If mC110Set.Tables(0).Rows.Count Mod 24 > 0 Then pagesNeeded = pagesNeeded + 1

            count = 0
            mC110Row = mC110Set.Tables(0).Rows(0)

            Dim fillme As New FillinForm

            ' count is the slot on the current page, 0–23. When a 25th row arrives, the 24 rows
            ' held in htCAPF110 are written out first, and this row becomes slot 0 of the next
            ' page.
            For Each mC110Row In mC110Set.Tables(0).Rows
                If count > 23 Then
                    If Not firstForm Then
                        pageNumber = pageNumber + 1
                        count = 0
                    Else
                        firstForm = False
                    End If

                    ' F001 is the page number. pageNumber counts pages already written, so the
                    ' first page shows 1. F002 is the total page count, followed by mission,
                    ' station with zone, date and the six channel lines.
                    htCAPF110.Add("F001", pageNumber + 1)
                    htCAPF110.Add("F002", pagesNeeded)
                    htCAPF110.Add("F003", expandIncident(msn))
                    htCAPF110.Add("F004", stationName & " (" & myZone & ")")
                    htCAPF110.Add("F005", Format(CDate(useDate), "MM/dd/yy"))
                    htCAPF110.Add("F006", myA)
                    htCAPF110.Add("F007", myB)
                    htCAPF110.Add("F008", myC)
                    htCAPF110.Add("F009", myD)
                    htCAPF110.Add("F010", myE)
                    htCAPF110.Add("F011", myF)

                    ' Full pages go to a per-wing, per-mission, per-day folder under IMUdbPath,
                    ' created if missing. The last page goes to BuildTargetPDFfolder under a
                    ' different name pattern.
                    useFile = IMUdbPath & Trim(WingID) & "\" & msn & "\" & Format(CDate(useDate), "dd MMM yy")
                    If Dir(useFile, vbDirectory) = "" Then
                        Directory.CreateDirectory(useFile)
                    End If

                    useFile = useFile & "\" & Format(CDate(useDate), "yyMMdd") & "DOS CAPF110" & " " & stationName & " " & msn & "Page " & pageNumber + 1 & ".pdf"

                    'build the CAPF110PDF
                    fillme.Main1(htCAPF110, Application.StartupPath & "\" & "CAPF110.pdf", useFile)

                    If showPage Then Process.Start(useFile)
                    pageNumber = pageNumber + 1
                    ' Clearing is needed before refilling, because Hashtable.Add throws on an
                    ' existing key, so the next page's F001 and slot keys would fail.
                    htCAPF110.Clear()
                    count = 0
                    firstForm = True
                End If

                ' Each entry fills four fields numbered from 100 + 10 × slot (time, call,
                ' frequency, remarks). Slot 0 uses F100–F103 and slot 23 uses F330–F333.
                Dim useString As String = ""

                If Not checkNull(mC110Row("zTime")) Then

                    useString = Format(mC110Row("ztime"), "HH:mm")
                    ' A nonzero aircraft value marks the time with a trailing "X", e.g. "14:05X".
                    If fixNumber(mC110Row("aircraft")) <> 0 Then useString = useString & "X"
                End If
                htCAPF110.Add("F" & ThreeDigits(CStr((count * 10 + 100))), useString)

                useString = ""
                If Not checkNull(mC110Row("call")) Then
                    useString = mC110Row("call")
                End If
                htCAPF110.Add("F" & ThreeDigits(CStr((count * 10 + 101))), useString)

                'Frequency
                useString = ""
                If Not checkNull(mC110Row("frequency")) Then
                    ' Only the first character of the frequency is kept.
                    useString = Mid(mC110Row("Frequency"), 1, 1)
                End If
                htCAPF110.Add("F" & ThreeDigits(CStr((count * 10 + 102))), useString)

                'remarks
                useString = ""
                If Not checkNull(mC110Row("remarks")) Then
                    useString = mC110Row("remarks")
                End If
                htCAPF110.Add("F" & ThreeDigits(CStr((count * 10 + 103))), useString)
                count = count + 1
            Next

            'add last page as seperate file
            If Not firstForm Then
                pageNumber = pageNumber + 1
                count = 0
            Else
                firstForm = False
            End If

            ' The final page holds the remaining 1–24 rows. For example, 50 rows give pages of 24,
            ' 24 and 2, and the last is numbered 3.
            htCAPF110.Add("F001", pageNumber + 1)
            htCAPF110.Add("F002", pagesNeeded)
            htCAPF110.Add("F003", expandIncident(msn))
            htCAPF110.Add("F004", stationName & " (" & myZone & ")")
            htCAPF110.Add("F005", Format(CDate(useDate), "MM/dd/yy"))
            htCAPF110.Add("F006", myA)
            htCAPF110.Add("F007", myB)
            htCAPF110.Add("F008", myC)
            htCAPF110.Add("F009", myD)
            htCAPF110.Add("F010", myE)
            htCAPF110.Add("F011", myF)

            useFile = BuildTargetPDFfolder(CDate(useDate))
            useFile = useFile & "\CAPF110_" & stationName & "_Page " & pageNumber + 1 & " " & Format(CDate(useDate), "yyMMdd HHmm") & ".pdf"

            ' An existing file of the same name is replaced. When useDate is the default, it
            ' carries no time, so the name ends in 0000 and reruns for that date overwrite it.
            If File.Exists(useFile) Then File.Delete(useFile)

            'build the CAPF110PDF
            fillme.Main1(htCAPF110, Application.StartupPath & "\" & "CAPF110.pdf", useFile)

            If showPage Then Process.Start(useFile)
            htCAPF110.Clear()
            count = 0
            firstForm = True

        End If

        Return useFile

    End Function

    ''' <summary>
    ''' Fills the CAPF105 text template with the message stored under timeLocator for the first
    ''' incident number and the incident date. Writes an HTML file named from Incident_Date and
    ''' returns that path whether or not anything was written.
    ''' </summary>
    Public Function print105(ByVal timeLocator As DateTime) As String

        Dim rawfile As String = Application.StartupPath & "\CAPF105.txt"
        Dim PrintFile As String = BuildTargetPDFfolder(CDate(Incident_Date)) & "\" & "CAPF105" & " " & Format(Incident_Date, "yyMMdd HHmm") & ".htm"
        If File.Exists(PrintFile) Then File.Delete(PrintFile)
        Dim Tfile As String
        Dim Tposa As Integer, TposB As Integer
        Dim replaceme As String
        Dim replaceTag As Integer
        Dim usetext As String = ""
        Dim sw As StreamWriter = Nothing

        Try
            Dim sr As StreamReader = New StreamReader(rawfile)
            ' The writer is opened before the query, so when no message matches, an empty file is
            ' left at PrintFile.
            sw = New StreamWriter(PrintFile)
            Tfile = sr.ReadToEnd()
            sr.Close()

            Dim retriveme As DataSet
            Dim myrow As DataRow
            retriveme = SQLquery("SELECT * FROM CAPF105 WHERE msgtimestamp='" & timeLocator & "' AND incident='" & fixTic(incident_Numbers(0)) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "'")
            If Not dataEOF(retriveme) Then

                ' Only the first matching row is used, because of the Exit For below.
                For Each myrow In retriveme.Tables(0).Rows

                    Tposa = 1
                    ' Placeholders are "*%" followed by a number; text between placeholders is
                    ' copied unchanged.
                    TposB = InStr(Tfile, "*%")

                    Do While TposB > 0

                        usetext = usetext & Mid(Tfile, Tposa, TposB - Tposa)
                        ' Val reads the three characters after "*%" and stops at the first
                        ' non-digit, so "*%07<" gives 7.
                        replaceTag = Val(Mid(Tfile, TposB + 2, 3))
                        ' Unknown tags and null or empty columns are replaced by two non-breaking
                        ' spaces.
                        replaceme = "&nbsp;&nbsp;"

                        Select Case replaceTag

                            ' Tags 1 and 2 are always filled with "1".
                            Case 1
                                replaceme = "1"
                            Case 2
                                replaceme = "1"
                            Case 3
                                If Not checkNull(myrow("precedence")) Then
                                    replaceme = myrow("precedence")
                                End If
                            Case 4
                                If Not checkNull(myrow("DTGday")) Then
                                    replaceme = myrow("DTGday")
                                End If
                            Case 5
                                If Not checkNull(myrow("DTGhour")) Then
                                    replaceme = myrow("DTGhour")
                                End If
                            Case 6
                                If Not checkNull(myrow("DTGmonth")) Then
                                    replaceme = myrow("DTGmonth")
                                End If
                            Case 7
                                If Not checkNull(myrow("DTGyear")) Then
                                    replaceme = myrow("DTGyear")
                                End If
                            Case 8
                                If Not checkNull(myrow("MSGfrom")) Then
                                    replaceme = myrow("MSGfrom")
                                End If
                            Case 9
                                If Not checkNull(myrow("MSGto")) Then
                                    replaceme = myrow("MSGto")
                                End If
                            Case 10
                                If Not checkNull(myrow("MSGinfo")) Then
                                    replaceme = myrow("MSGinfo")
                                End If
                            Case 11
                                If Not checkNull(myrow("messageText")) Then
                                    replaceme = myrow("messageText")
                                End If
                            Case 12
                                If Not checkNull(myrow("RCVfrom")) Then
                                    replaceme = myrow("RCVfrom")
                                End If
                            Case 13
                                If Not checkNull(myrow("RCVday")) Then
                                    replaceme = myrow("RCVday")
                                End If
                            Case 14
                                If Not checkNull(myrow("RCVhour")) Then
                                    replaceme = myrow("RCVhour")
                                End If
                            Case 15
                                If Not checkNull(myrow("RCVmonth")) Then
                                    replaceme = myrow("RCVmonth")
                                End If
                            Case 16
                                If Not checkNull(myrow("RCVyear")) Then
                                    replaceme = myrow("RCVyear")
                                End If
                            Case 17
                                If Not checkNull(myrow("RCVopr")) Then
                                    replaceme = myrow("RCVopr")
                                End If

                        End Select

                        usetext = usetext & replaceme

                        ' Scanning resumes four characters after the marker start, which consumes
                        ' "*%" and the next two characters: "*%07<" continues at "<".
                        Tposa = TposB + 4
                        TposB = InStr(Tposa, Tfile, "*%")
                    Loop
                    ' Copies the text after the last placeholder.
                    usetext = usetext & Mid(Tfile, Tposa, Len(Tfile) - Tposa + 1)
                    Exit For
                Next
                sw.WriteLine(usetext)
                sw.Close()
            End If
        Catch ex As Exception
            ' Errors are shown in a message box and the path is still returned. The Finally closes
            ' the writer whether or not the write finished.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Print Error")
        Finally
            If sw IsNot Nothing Then sw.Close()
        End Try
        Return PrintFile
    End Function

    ''' <summary>
    ''' Fills the ICS213 PDF template from the ics213 row with this fid and returns the output path.
    ''' </summary>
    Public Function PrintICS213(ByVal myMission As String, ByVal fid As String) As String
        Dim ICS213 As DataSet
        Dim myRow As DataRow
        Dim Template213 As String = Application.StartupPath & "\ics213 template.pdf"
        Dim target213 As String = BuildTargetPDFfolder(CDate(Incident_Date))

        ' Assigning to the function name also sets the target path used below. The name uses
        ' Incident_Date, not the message's own time, so two prints of the same fid replace each
        ' other.
        PrintICS213 = target213 & "\ICS13_" & fid & " " & Format(Incident_Date, "yyMMdd HHmm") & ".pdf"
        If File.Exists(PrintICS213) Then File.Delete(PrintICS213)
        Dim htICS213 As New Hashtable

        Try

            ICS213 = SQLquery("SELECT * FROM ics213 WHERE fid='" & fixTic(fid) & "'")
            If Not dataEOF(ICS213) Then

                For Each myRow In ICS213.Tables(0).Rows

                    htICS213.Add("TO", myRow("msgTo").ToString)
                    htICS213.Add("POSITION", myRow("toPos").ToString)
                    htICS213.Add("FROM", myRow("msgFrom").ToString)
                    htICS213.Add("POSITION_2", myRow("fromPos").ToString)
                    htICS213.Add("SUBJECT", myRow("subject").ToString)
                    ' refNum holds the message time. CDate throws if it does not parse; the Catch
                    ' below handles it, so no PDF is produced but the path is still returned.
                    htICS213.Add("DATE", Format(CDate(myRow("refNum")), "MM/dd/yyyy"))
                    htICS213.Add("TIME", Format(CDate(myRow("refNum")), "HH:mm"))
                    htICS213.Add("MESSAGERow1", myRow("msgmemo").ToString)
                    htICS213.Add("REPLYRow1", myRow("reply").ToString)

                    ' The reply date and time are filled only when replysent holds a date, and
                    ' stay blank otherwise.
                    If IsDate(myRow("replysent")) Then
                        htICS213.Add("DATE_2", Format(CDate(myRow("replySent")), "MM/dd/yyyy"))
                        htICS213.Add("TIME_2", Format(CDate(myRow("replySent")), "HH:mm"))
                    End If
                    htICS213.Add("SIGNATUREPOSITION", myRow("replier").ToString)

                    htICS213.Add("INCIDENT", expandIncident(myRow("incident")).ToString)

                    Exit For

                Next

            End If

            ' Runs even when no row matched, producing a form with no fields filled.
            Dim fillme As New FillinForm
            fillme.Main1(htICS213, Template213, PrintICS213)
            htICS213.Clear()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Print Error")
        End Try
        Return PrintICS213
    End Function

End Module
