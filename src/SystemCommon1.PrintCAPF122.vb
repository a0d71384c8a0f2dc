' Fills a PDF form with a day's CAPF122 data for the current wing and mission, writes it to a
' folder chosen from the date, and returns the output path. Control runs in order: settle the date
' and output path, read the record's multiwing XML into the myWings grid (or build that XML from
' columns b1 to b8 and save it back), sort the other wings by name, then pull each wing's values
' out of the XML by wing name and tag. A second query reads the record again and builds a
' Hashtable of form field names to values, which FillinForm.Main1 writes into a copy of the
' template. The module-level Incident_Date, WingID and incident_Numbers(0) feed the queries.
' Failures inside the Try are shown in a message box rather than thrown.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Reflection
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports iTextSharp.text.pdf
Imports iTextSharp.text

Partial Module SystemCommon1

    '************************************************************************************************
    '*
    '*
    '*   CAPF 122  Printing
    '*
    '*
    '************************************************************************************************

    Public Function PrintCAPF122(myMission As String, Optional useDate As String = "") As String
        ' myMission is accepted so that wing products can reference the wing mission number

        Dim Fillform As New FillinForm
        Dim templateFile1 As String
        Dim sourcePDFFile As String
        Dim targetPDFFolder As String
        Dim targetPDFFile As String
        Dim msg As String
        Dim rtn As String
        Dim parts() As String
        Dim opt As String
        Dim myFields As Collections.Hashtable

        Dim ds As DataSet
        Dim rec As DataRow

        Dim parm3 As String
        Dim mStartDate As Date
        Dim msn_type As String

        Dim line As String

        Dim rtestr As String
        Dim x As Integer
        Dim y As Integer
        Dim rtn2 As Integer
        Dim MC4_Z0 As Integer
        Dim ic As Integer
        Dim icLast As Integer

        ' An empty useDate means both the printed date text and mStartDate come from
        ' Incident_Date. Otherwise useDate goes through CDate, and because this runs before the
        ' Try, text that cannot be parsed throws to the caller.
        If useDate = "" Then
            useDate = Format(Incident_Date, "MM/dd/yyyy HH:mm")
            mStartDate = Incident_Date
        Else
            mStartDate = CDate(useDate)
        End If

        ' The report date and the target folder come from useDate when passed, else from Incident_Date.
        targetPDFFolder = BuildTargetPDFfolder(mStartDate)

        ' The template is read from the application folder and the filled copy takes the same file
        ' name inside the date's target folder.
        sourcePDFFile = Application.StartupPath & "\ICS209.pdf"
        targetPDFFile = targetPDFFolder & "\ICS209.pdf"
        ' An earlier output at the target path is removed before any query runs, so a run that
        ' stops before Main1 leaves no old file behind at the returned path.
        If File.Exists(targetPDFFile) Then File.Delete(targetPDFFile)
        Dim MultiRows(10, 3) As String

        ' This list is intended to hold the data to be printed in up to three columns
        ' that represents the data for multiple wings
        Dim myWings(60, 9) As String
        Dim ItemList As String = ""

        Try

            ' Rows 0 to 59 and columns 0 to 8 start as empty strings, which are the cells the
            ' sort, lookups and column headers read. Row 0 holds this wing and rows 1 onward hold
            ' the others. Column 0 is the wing name and columns 1 to 8 are Launch, ELT, AC,
            ' Sortie, Area, EnRoute, Total and Pers.
            For ic = 0 To 59
                For x = 0 To 8
                    myWings(ic, x) = ""
                Next
            Next

            ' Other wings are stored from row 1 up because row 0 is kept for this wing.
            ic = 1
            ds = SQLquery("SELECT * FROM CAPF122 WHERE mission='" & MySqlHelper.EscapeString(myMission) & "' AND Missiondate='" & mStartDate & "' AND wing='" & MySqlHelper.EscapeString(Trim(WingID)) & "'")

            ' With no matching row, ItemList stays empty and MC4_Z0 stays 0, so only row 0, still
            ' blank, passes through the sort and lookup loops.
            If Not dataEOF(ds) Then
                rec = ds.Tables(0).Rows(0)
                If Not checkNull(rec("multiwing")) Then
                    ' this block is executed if this is a multiwing activity.  myWings() is filled.

                    ItemList = rec("multiwing")
                    ItemList = UnfixXML(ItemList)    ' to promote human readability
                    ' This wing goes in row 0 whether or not the XML lists it, so it always heads
                    ' the first column.
                    myWings(0, 0) = Trim(WingID)
                    ' Each "<wing>" tag is paired with the next "</wing>" after it, and the text
                    ' between them is taken as a wing name. For example, in
                    ' "<wing>A</wing><wing>B</wing>" with WingID "A", the first pass finds x=1 and
                    ' y=8 and reads "A", which is skipped. The second pass finds x=15 and y=22,
                    ' reads "B" into row 1 and sets ic to 2. A name that appears twice is stored
                    ' twice.
                    x = InStr(ItemList, "<wing>")
                    Do Until x = 0
                        y = InStr(x + 1, ItemList, "</wing>")
                        rtestr = Mid(ItemList, x + 6, y - x - 6)
                        If rtestr <> Trim(WingID) Then
                            myWings(ic, 0) = rtestr
                            ic = ic + 1
                        End If
                        x = InStr(x + 1, ItemList, "<wing>")
                    Loop
                    ' MC4_Z0 is the index of the last filled row, which is the count of other
                    ' wings, 1 in the example above.
                    MC4_Z0 = ic - 1
                Else
                    ' Add this wing's data to the XML string
                    ' This case is when sqlrest is populated but multiwing is not
                    myWings(0, 0) = Trim(WingID)
                    ' With MC4_Z0 at 1, the lookup loop also visits row 1, which stays an empty
                    ' name here. The sort loop runs from 1 to 0 and so does nothing.
                    MC4_Z0 = 1
                    ic = 1
                    ' Each non-null summary column is stored in the XML under this wing's name
                    ' with its tag, so the lookup loop below reads single-wing and multiwing
                    ' records the same way.
                    If Not checkNull(rec("b1")) Then ItemList = XMLsetValue(ItemList, Trim(WingID), "Launch", rec("b1"))
                    If Not checkNull(rec("b2")) Then ItemList = XMLsetValue(ItemList, Trim(WingID), "ELT", rec("b2"))
                    If Not checkNull(rec("b3")) Then ItemList = XMLsetValue(ItemList, Trim(WingID), "AC", rec("b3"))
                    If Not checkNull(rec("b4")) Then ItemList = XMLsetValue(ItemList, Trim(WingID), "Sortie", rec("b4"))
                    If Not checkNull(rec("b5")) Then ItemList = XMLsetValue(ItemList, Trim(WingID), "Area", rec("b5"))
                    If Not checkNull(rec("b6")) Then ItemList = XMLsetValue(ItemList, Trim(WingID), "EnRoute", rec("b6"))
                    If Not checkNull(rec("b7")) Then ItemList = XMLsetValue(ItemList, Trim(WingID), "Total", rec("b7"))
                    If Not checkNull(rec("b8")) Then ItemList = XMLsetValue(ItemList, Trim(WingID), "Pers", rec("b8"))

                    ' The built XML is saved to multiWing only when at least one value was
                    ' present. A later print of the same record then takes the multiwing branch
                    ' instead of rebuilding.
                    If ItemList <> "" Then
                        SQLexecute("UPDATE CAPF122 SET multiWing='" & MySqlHelper.EscapeString(ItemList) & "' WHERE recordNumber=" & rec("recordnumber"))
                    End If 'if itemlist <> "" then
                End If ' if not checknull
            End If     ' not dataEOF

            'now sort the wings report line
            Dim notSorted As Boolean

            ' A bubble sort repeats passes until one pass makes no swap. It covers rows 1 to
            ' MC4_Z0 only, so this wing stays in row 0. For example, rows "C","B" become "B","C".
            ' Only names are swapped, which is safe only because the value columns are filled
            ' after sorting. Moving the lookup loop above the sort would mismatch names and
            ' values.
            notSorted = True
            Do While notSorted
                notSorted = False
                For ic = 1 To MC4_Z0 - 1
                    If myWings(ic + 1, 0) < myWings(ic, 0) Then
                        rtestr = myWings(ic + 1, 0)
                        myWings(ic + 1, 0) = myWings(ic, 0)
                        myWings(ic, 0) = rtestr
                        notSorted = True
                    End If
                Next
            Loop

            ' For each row, every value is looked up in ItemList by that row's wing name and tag.
            ' An empty result leaves the cell as the empty string set earlier.
            For ic = 0 To MC4_Z0
                rtestr = XMLgetValue(ItemList, myWings(ic, 0), "Launch")
                If rtestr <> "" Then
                    myWings(ic, 1) = rtestr
                End If
                rtestr = XMLgetValue(ItemList, myWings(ic, 0), "ELT")
                If rtestr <> "" Then
                    myWings(ic, 2) = rtestr
                End If
                rtestr = XMLgetValue(ItemList, myWings(ic, 0), "AC")
                If rtestr <> "" Then
                    myWings(ic, 3) = rtestr
                End If
                rtestr = XMLgetValue(ItemList, myWings(ic, 0), "SORTIE")
                If rtestr <> "" Then
                    myWings(ic, 4) = rtestr
                End If
                rtestr = XMLgetValue(ItemList, myWings(ic, 0), "AREA")
                If rtestr <> "" Then
                    myWings(ic, 5) = rtestr
                End If
                rtestr = XMLgetValue(ItemList, myWings(ic, 0), "Enroute")
                If rtestr <> "" Then
                    myWings(ic, 6) = rtestr
                End If
                rtestr = XMLgetValue(ItemList, myWings(ic, 0), "Total")
                If rtestr <> "" Then
                    myWings(ic, 7) = rtestr
                End If
                rtestr = XMLgetValue(ItemList, myWings(ic, 0), "pers")
                If rtestr <> "" Then
                    myWings(ic, 8) = rtestr
                End If
            Next

            ' The record is looked up by incident_Numbers(0), while MISSION NUMBER on the form
            ' prints myMission. The date matches the first query because both use
            ' mStartDate.
            ds = SQLquery("SELECT * FROM CAPF122 WHERE mission='" & MySqlHelper.EscapeString(incident_Numbers(0)) & "' AND Missiondate='" & mStartDate & "' AND wing='" & MySqlHelper.EscapeString(Trim(WingID)) & "'")
            ' With no row, no fields are built and Main1 is not called, yet the target path is
            ' still returned even though no file is written there.
            If Not dataEOF(ds) Then
                ic = 0
                myFields = New Collections.Hashtable
                ' Hashtable.Add throws on a key that is already present. Because every key below
                ' is added each pass, only one pass can succeed, and the Exit For at the end keeps
                ' the loop to the first row.
                For Each rec In ds.Tables(0).Rows
                    myFields.Add("MISSION NUMBER", myMission)
                    myFields.Add("ACTIVITY FOR DATE OF", Format(mStartDate, "MM/dd/yyyy"))
                    myFields.Add("REPORTED BY NAMEORGANIZATION", rec("report").ToString)
                    ' these are optional
                    If Not checkNull(rec("dateTimeZ")) Then myFields.Add("DATETIME Z", rec("dateTimeZ"))
                    ' Only the first three wing names reach the headers, so a wing sorted past row
                    ' 2 is not printed.
                    myFields.Add("ColHeader1", myWings(0, 0))
                    myFields.Add("ColHeader2", myWings(1, 0))
                    myFields.Add("ColHeader3", myWings(2, 0))
                    ' This section represents the wing totals
                    ' first three columns in the pdf
                    myFields.Add("Z.0", myWings(0, 1))
                    myFields.Add("Z.1", myWings(0, 2))
                    myFields.Add("ACcount1", myWings(0, 3))
                    myFields.Add("sorties1", myWings(0, 4))
                    myFields.Add("Hours1", myWings(0, 5))
                    myFields.Add("Enroute1", myWings(0, 6))
                    myFields.Add("Total1", myWings(0, 7))
                    myFields.Add("Persons1", myWings(0, 8))
                    myFields.Add("xx", myWings(0, 1))
                    ' Each b9xx value prints as its first six characters, a space, the seventh, a
                    ' space, then everything from the ninth on, so the eighth is dropped. For
                    ' example "123456A-7890" becomes "123456 A 7890". A shorter value prints
                    ' whichever of those parts it has.
                    If Not checkNull(rec("b901")) Then myFields.Add("fill_40.0", Mid(rec("b901"), 1, 6) & " " & Mid(rec("b901"), 7, 1) & " " & Mid(rec("b901"), 9))
                    If Not checkNull(rec("b902")) Then myFields.Add("fill_41.0", Mid(rec("b902"), 1, 6) & " " & Mid(rec("b902"), 7, 1) & " " & Mid(rec("b902"), 9))
                    If Not checkNull(rec("b903")) Then myFields.Add("fill_42.0", Mid(rec("b903"), 1, 6) & " " & Mid(rec("b903"), 7, 1) & " " & Mid(rec("b903"), 9))
                    If Not checkNull(rec("b904")) Then myFields.Add("fill_43.0", Mid(rec("b904"), 1, 6) & " " & Mid(rec("b904"), 7, 1) & " " & Mid(rec("b904"), 9))
                    If Not checkNull(rec("b905")) Then myFields.Add("fill_44.0", Mid(rec("b905"), 1, 6) & " " & Mid(rec("b905"), 7, 1) & " " & Mid(rec("b905"), 9))
                    ' Each block of five values moves the suffix up by one, so b9NN goes to
                    ' fill_(40 + (NN-1) mod 5).((NN-1) \ 5). For example, b906 goes to fill_40.1
                    ' and b920 goes to fill_44.3.
                    If Not checkNull(rec("b906")) Then myFields.Add("fill_40.1", Mid(rec("b906"), 1, 6) & " " & Mid(rec("b906"), 7, 1) & " " & Mid(rec("b906"), 9))
                    If Not checkNull(rec("b907")) Then myFields.Add("fill_41.1", Mid(rec("b907"), 1, 6) & " " & Mid(rec("b907"), 7, 1) & " " & Mid(rec("b907"), 9))
                    If Not checkNull(rec("b908")) Then myFields.Add("fill_42.1", Mid(rec("b908"), 1, 6) & " " & Mid(rec("b908"), 7, 1) & " " & Mid(rec("b908"), 9))
                    If Not checkNull(rec("b909")) Then myFields.Add("fill_43.1", Mid(rec("b909"), 1, 6) & " " & Mid(rec("b909"), 7, 1) & " " & Mid(rec("b909"), 9))
                    If Not checkNull(rec("b910")) Then myFields.Add("fill_44.1", Mid(rec("b910"), 1, 6) & " " & Mid(rec("b910"), 7, 1) & " " & Mid(rec("b910"), 9))
                    If Not checkNull(rec("b911")) Then myFields.Add("fill_40.2", Mid(rec("b911"), 1, 6) & " " & Mid(rec("b911"), 7, 1) & " " & Mid(rec("b911"), 9))
                    If Not checkNull(rec("b912")) Then myFields.Add("fill_41.2", Mid(rec("b912"), 1, 6) & " " & Mid(rec("b912"), 7, 1) & " " & Mid(rec("b912"), 9))
                    If Not checkNull(rec("b913")) Then myFields.Add("fill_42.2", Mid(rec("b913"), 1, 6) & " " & Mid(rec("b913"), 7, 1) & " " & Mid(rec("b913"), 9))
                    If Not checkNull(rec("b914")) Then myFields.Add("fill_43.2", Mid(rec("b914"), 1, 6) & " " & Mid(rec("b914"), 7, 1) & " " & Mid(rec("b914"), 9))
                    If Not checkNull(rec("b915")) Then myFields.Add("fill_44.2", Mid(rec("b915"), 1, 6) & " " & Mid(rec("b915"), 7, 1) & " " & Mid(rec("b915"), 9))
                    If Not checkNull(rec("b916")) Then myFields.Add("fill_40.3", Mid(rec("b916"), 1, 6) & " " & Mid(rec("b916"), 7, 1) & " " & Mid(rec("b916"), 9))
                    If Not checkNull(rec("b917")) Then myFields.Add("fill_41.3", Mid(rec("b917"), 1, 6) & " " & Mid(rec("b917"), 7, 1) & " " & Mid(rec("b917"), 9))
                    If Not checkNull(rec("b918")) Then myFields.Add("fill_42.3", Mid(rec("b918"), 1, 6) & " " & Mid(rec("b918"), 7, 1) & " " & Mid(rec("b918"), 9))
                    If Not checkNull(rec("b919")) Then myFields.Add("fill_43.3", Mid(rec("b919"), 1, 6) & " " & Mid(rec("b919"), 7, 1) & " " & Mid(rec("b919"), 9))
                    If Not checkNull(rec("b920")) Then myFields.Add("fill_44.3", Mid(rec("b920"), 1, 6) & " " & Mid(rec("b920"), 7, 1) & " " & Mid(rec("b920"), 9))
                    ' line has not been assigned before this point, and Visual Basic compares
                    ' Nothing as equal to "". The route text is therefore taken as it is, with no
                    ' "; " prefix. When b9rte is null, the field receives Nothing.
                    If Not checkNull(rec("b9rte")) Then
                        If line <> "" Then
                            line = line & "; " & rec("b9rte")
                        Else
                            line = rec("b9rte")
                        End If
                    End If
                    myFields.Add("OTHER ie ROUTE SEARCH9.1", line)
                    ' DBNull.ToString gives empty text, so this field is always present, unlike
                    ' the null-checked c, d, e and f fields around it.
                    myFields.Add("SIGNIFICANT WEATHER IN SEARCH AREA TODAY", rec("b10").ToString)
                    If Not checkNull(rec("c1a")) Then myFields.Add("ACFT", rec("c1a"))
                    If Not checkNull(rec("c1b")) Then myFields.Add("Personnel", rec("c1b"))
                    If Not checkNull(rec("c2")) Then myFields.Add("PLANNEDSearchArea", rec("c2"))
                    If Not checkNull(rec("c3")) Then myFields.Add("FORECASTEDWEATHER", rec("c3"))

                    If Not checkNull(rec("d1")) Then myFields.Add("NAME OF ORGANIZATIONAGENCY LOCATING THE OBJECTIVE", rec("d1"))
                    If Not checkNull(rec("d2")) Then myFields.Add("ACTUAL LOCATION", rec("d2"))
                    If Not checkNull(rec("d2n")) Then myFields.Add("lat", rec("d2n"))
                    If Not checkNull(rec("d2w")) Then myFields.Add("long", rec("d2w"))
                    If Not checkNull(rec("d3")) Then myFields.Add("TIME ELT LOCATED", rec("d3"))
                    If Not checkNull(rec("d3b")) Then myFields.Add("Coordinates N.0", rec("d3b"))
                    If Not checkNull(rec("d3d")) Then myFields.Add("Coordinates W", rec("d3d"))
                    ' ELT Silenced puts d3b and d3d on two lines and is added only when d3b is
                    ' non-null. A null d3d prints as an empty second line.
                    If Not checkNull(rec("d3b")) Then myFields.Add("ELT Silenced", rec("d3b") & vbCrLf & rec("d3d").ToString)
                    If Not checkNull(rec("d4")) Then
                        msg = rec("d4")
                        ' d4 holds two values split at the first "|": the text before it goes to
                        ' TERRAIN and the text after it to ELT BY SILENCED. For example
                        ' "Wooded|Owner" gives "Wooded" and "Owner". A d4 without "|" goes whole
                        ' to both fields.
                        line = Mid(msg, 1, InStr(msg & "|", "|") - 1)
                        myFields.Add("TERRAIN", line)
                    End If
                    If Not checkNull(rec("d4")) Then
                        msg = rec("d4")
                        ' With no "|", InStr returns 0 and the whole string is taken. The length
                        ' asked for runs one character past the end of the string, which Mid
                        ' ignores. For example, "Wooded|Owner" has InStr 7, so Mid starts at 8
                        ' with length 6 and returns "Owner".
                        line = Mid(msg, InStr(msg, "|") + 1, Len(msg) - InStr(msg, "|") + 1)
                        myFields.Add("ELT BY SILENCED", line)
                    End If
                    ' These keys are passed to Main1 exactly as written, including the leading
                    ' apostrophe and space.
                    If Not checkNull(rec("d5a")) Then myFields.Add("' SUBJECTS", rec("d5a"))
                    If Not checkNull(rec("d5b")) Then myFields.Add("NUMBER LOCATED ALIVE", rec("d5b"))
                    If Not checkNull(rec("d5c")) Then myFields.Add("' Deceased", rec("d5c"))
                    If Not checkNull(rec("d5d")) Then myFields.Add("' Missing", rec("d5d"))
                    ' Each e, f and g value is copied through line before it is added, so line
                    ' ends up holding the last one set. Nothing after the g1 block reads it.
                    If Not checkNull(rec("e1")) Then
                        line = rec("e1")
                        myFields.Add("ORGANIZATIONAGENCY MAKING RECOVERY", line)
                    End If
                    If Not checkNull(rec("e2")) Then
                        line = rec("e2")
                        myFields.Add("BEGAN Z", line)
                    End If
                    If Not checkNull(rec("e3")) Then
                        line = rec("e3")
                        myFields.Add("Subj Delivered", line)
                    End If
                    If Not checkNull(rec("e3n")) Then
                        line = rec("e3n")
                        myFields.Add("Safe Loc N.0", line)
                    End If
                    If Not checkNull(rec("e3w")) Then
                        line = rec("e3w")
                        myFields.Add("Safe Loc W", line)
                    End If
                    If Not checkNull(rec("e4")) Then
                        line = rec("e4")
                        myFields.Add("COMPLETED z", line)
                    End If
                    If Not checkNull(rec("e5")) Then
                        line = rec("e5")
                        myFields.Add("Recovery Method", line)
                    End If
                    If Not checkNull(rec("e6a")) Then
                        line = rec("e6a")
                        myFields.Add("NUMBER RECOVERED ALIVE", line)
                    End If
                    If Not checkNull(rec("e6b")) Then
                        line = rec("e6b")
                        myFields.Add("NUMBER RECOVERED DECEASED", line)
                    End If
                    If Not checkNull(rec("e6c")) Then
                        line = rec("e6c")
                        myFields.Add("NUMBER SELF RECOVERED", line)
                    End If
                    If Not checkNull(rec("f1")) Then
                        line = rec("f1")
                        myFields.Add("' Subjects Saved", line)
                    End If
                    If Not checkNull(rec("f2")) Then
                        line = rec("f2")
                        myFields.Add("NUMBER OF SUBJECTS ASSISTED", line)
                    End If
                    If Not checkNull(rec("f3")) Then
                        line = rec("f3")
                        myFields.Add("ORGANIZATIONAGENCY SAVES CREDITED TO", line)
                    End If
                    If Not checkNull(rec("f4a")) Then
                        line = rec("f4a")
                        myFields.Add("CIRCLE ONE MISSION CLOSING SUSPENDING TIME", line)
                    End If
                    If Not checkNull(rec("g1")) Then
                        line = rec("g1")
                        myFields.Add("Text9.0", line)
                    End If

                    ' Only the exact text "CLOSING" ticks Closing. Any other non-null f4 ticks
                    ' Suspending, and a null f4 ticks neither.
                    If Not checkNull(rec("f4")) Then
                        If rec("f4") = "CLOSING" Then
                            line = "Yes"
                            myFields.Add("Closing", line)
                        Else
                            line = "Yes"
                            myFields.Add("Suspending", line)
                        End If
                    End If
                    ' These fields take B901 to B915 unformatted, alongside the spaced copies
                    ' above, and nulls become empty text. DataRow column names are matched without
                    ' regard to case, so "B901" reads the same column as "b901". B916 to B920 have
                    ' no plain counterpart.
                    myFields.Add("fill_46", rec("B901").ToString)
                    myFields.Add("fill_47", rec("B902").ToString)
                    myFields.Add("fill_48", rec("B903").ToString)
                    myFields.Add("fill_49", rec("B904").ToString)
                    myFields.Add("fill_50", rec("B905").ToString)
                    myFields.Add("fill_51", rec("B906").ToString)
                    myFields.Add("fill_52", rec("B907").ToString)
                    myFields.Add("fill_53", rec("B908").ToString)
                    myFields.Add("fill_54", rec("B909").ToString)
                    myFields.Add("fill_55", rec("B910").ToString)
                    myFields.Add("fill_56", rec("B911").ToString)
                    myFields.Add("fill_57", rec("B912").ToString)
                    myFields.Add("fill_58", rec("B913").ToString)
                    myFields.Add("fill_59", rec("B914").ToString)
                    myFields.Add("fill_60", rec("B915").ToString)
                    ' Leaving after the first row also keeps a second pass from re-adding keys
                    ' that already exist.
                    Exit For   ' end the inner for-next cycle
                Next
                ' and build the PDF
                Fillform.Main1(myFields, sourcePDFFile, targetPDFFile)
                myFields.Clear()
            End If

        Catch ex As Exception
            ' Any failure from the queries, the XML scan or Main1 is reported here and execution
            ' continues to the return.
            MsgBox(ex.Message, , "Print Error")
        End Try

        ' The path is returned whether or not a PDF was actually written, so callers cannot tell
        ' success from this value alone.
        Return targetPDFFile
    End Function

End Module
