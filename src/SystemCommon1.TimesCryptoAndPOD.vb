Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Text
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports NewToolbox.globalItems
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Data.OleDb
Partial Module SystemCommon1
    ''' <summary>
    ''' Normalises free-form time text to "HH:mm", with " MM/dd/yyyy" appended when a date is known.
    ''' Blank input is returned unchanged. Text of at most 8 characters is read as digits, as am/pm
    ''' text or as "now". Longer text is split at the first space into a date part and a time part
    ''' in either order. Every non-blank result is then checked against the cutoff date and dated.
    ''' </summary>
    Public Function convertTime(rawTime As String, Optional useDate As String = "1/1/1950") As String
        Dim tempTime As String = rawTime
        Dim testI As Integer

        'gets the time for an event
        If rawTime = "" Then
            Return tempTime
        End If
        If IsDate(rawTime) Then
            ' Time-only strings parse as the first day of year 1, so they fall below the cutoff
            ' and format as "HH:mm" only.
            If CDate(rawTime) > CDate("1/1/1950") Then
                tempTime = Format(CDate(rawTime), "HH:mm MM/dd/yyyy")
            Else : tempTime = Format(CDate(rawTime), "HH:mm")
            End If
            'this will try to convert numbers and strings of numbers to 24 hr time
        ElseIf Len(rawTime) <= 8 Then
            If IsNumeric(rawTime) Then
                ' Pads to four digits and keeps the last four, so "930" becomes "09:30" and
                ' "12345" becomes "23:45". If the result is not a valid time, tempTime stays the
                ' raw input.
                While Len(rawTime) < 4
                    rawTime = "0" & rawTime
                End While
                If Len(rawTime) > 4 Then rawTime = Microsoft.VisualBasic.Right(rawTime, 4)
                rawTime = Mid(rawTime, 1, 2) & ":" & Mid(rawTime, 3)
                If IsDate(rawTime) Then tempTime = Format(CDate(rawTime), "HH:mm")
            ElseIf InStr(LCase(rawTime), "p") > 0 Or InStr(LCase(rawTime), "a") > 0 Then
                Dim TempStr As String = extractNumbers(rawTime)
                While Len(TempStr) < 4
                    TempStr = "0" & TempStr
                End While
                If Len(TempStr) > 4 Then TempStr = Microsoft.VisualBasic.Right(TempStr, 4)
                TempStr = Mid(TempStr, 1, 2) & ":" & Mid(TempStr, 3)
                ' Any "p" in the text means PM; otherwise the "a" means AM. So "9:30pm" gives
                ' digits "930", then "09:30 PM", then "21:30".
                If InStr(LCase(rawTime), "p") > 0 Then tempTime = TempStr & " PM" Else tempTime = TempStr & " AM"
                tempTime = Format(CDate(tempTime), "HH:mm")
            ElseIf LCase(rawTime) = "now" Then
                tempTime = Format(Now(), "HH:mm")
            End If
            'looks for time with date
        Else
            testI = InStr(rawTime, " ")
            If testI > 0 Then
                Dim TempDate As String = ""
                Dim TempTime1 As String = ""
                ' The date-first reading needs the first token to parse as a date and the space to
                ' sit at position 7 or later. Otherwise the first token is taken as the time and
                ' the rest as the date.
                If IsDate((Mid(rawTime, 1, testI - 1))) And testI > 6 Then
                    If CDate((Mid(rawTime, 1, testI - 1))) > CDate("1/1/1950") Then
                        TempDate = Format((CDate(Mid(rawTime, 1, testI - 1))), "MM/dd/yyyy")
                        TempTime1 = Mid(rawTime, testI + 1, Len(rawTime) - testI)
                    End If
                Else
                    TempTime1 = Mid(rawTime, 1, testI - 1)
                    TempDate = Mid(rawTime, testI + 1, Len(rawTime) - testI)
                    If IsDate(TempDate) Then
                        If CDate(TempDate) > CDate("1/1/1950") Then
                            TempDate = Format(CDate(TempDate), "MM/dd/yyyy")
                        Else
                            TempDate = ""
                        End If
                    Else
                        TempDate = ""
                    End If
                End If
                ' Rebuilds only when the date part is valid and the time part does not parse on
                ' its own. If the time part parses directly, tempTime stays the raw input and the
                ' final check handles it.
                If IsDate(TempDate) AndAlso Not IsDate(TempTime1) Then
                    If IsNumeric(TempTime1) Then
                        While Len(TempTime1) < 4
                            TempTime1 = "0" & TempTime1
                        End While
                        If Len(TempTime1) > 4 Then TempTime1 = Microsoft.VisualBasic.Right(TempTime1, 4)
                        TempTime1 = Mid(TempTime1, 1, 2) & ":" & Mid(TempTime1, 3)
                        tempTime = Format(CDate(TempTime1), "HH:mm")
                    ElseIf InStr(LCase(TempTime1), "p") > 0 Or InStr(LCase(TempTime1), "a") > 0 Then
                        Dim TempStr As String = extractNumbers(TempTime1)
                        While Len(TempStr) < 4
                            TempStr = "0" & TempStr
                        End While
                        If Len(TempStr) > 4 Then TempStr = Microsoft.VisualBasic.Right(TempStr, 4)
                        TempStr = Mid(TempStr, 1, 2) & ":" & Mid(TempStr, 3)
                        If InStr(LCase(TempTime1), "p") > 0 Then tempTime = TempStr & " PM" Else tempTime = TempStr & " AM"
                        tempTime = Format(CDate(tempTime), "HH:mm")
                    ElseIf LCase(TempTime1) = "now" Then
                        tempTime = Format(Now(), "HH:mm")
                    End If
                    tempTime = tempTime & " " & TempDate
                End If
            End If
        End If
        Try
            ' Values before the cutoff, which means every time-only result, get useDate appended.
            ' Text that CDate cannot parse at all becomes the current time and date.
            If CDate(tempTime) < CDate("1/1/1950") Then tempTime = tempTime & " " & Format(CDate(useDate), "MM/dd/yyyy")
        Catch ex As Exception
            tempTime = Format(Now(), "HH:mm MM/dd/yyyy")
        End Try


        Return tempTime
    End Function
    ''' <summary>
    ''' Keeps digits and dots in order, so "1.5 h" gives "1.5". Text with neither gives an empty
    ''' string.
    ''' </summary>
    Public Function extractNumbers(rawText As String) As String
        Dim i As Integer
        Dim tempStr As String = ""

        'converts and embedded numbers in string like "23 hrs 24 mins" will return "2324"
        For i = 1 To Len(rawText)
            If IsNumeric(Mid(rawText, i, 1)) Or Mid(rawText, i, 1) = "." Then tempStr += Mid(rawText, i, 1)
        Next

        Return tempStr
    End Function
    Public Function ICP2LocalTime(rawTime As DateTime) As DateTime


        ' ToLocalTime treats a value of Unspecified kind as UTC and returns a Local-kind value
        ' unchanged.
        Return rawTime.ToLocalTime()


    End Function
    Public Function Local2ICPtime(rawTime As DateTime) As DateTime

        ' ToUniversalTime treats a value of Unspecified kind as local time and returns a Utc-kind
        ' value unchanged.
        Return rawTime.ToUniversalTime()


    End Function
    Public Function GetOSArchitecture() As String
        ' The same string is returned whatever the machine.
        Dim retVal = "32-bit"

        Return retVal
    End Function
    Public Function encryptString(strtext As String) As String
        ' Output is Base64 text, or an empty string if anything in encryption fails.
        Return Encrypt1(strtext, key)
    End Function

    Public Function decryptString(strtext As String) As String
        Return Decrypt1(strtext, key)
    End Function

    ''' <summary>
    ''' Uses DES in the provider's default CBC mode with PKCS7 padding and a fixed IV. The key is
    ''' the UTF-8 bytes of the first eight characters and must come to exactly 8 bytes. A shorter
    ''' key, or multibyte characters among those eight, makes CreateEncryptor throw, and the catch
    ''' returns "".
    ''' </summary>
    Private Function Encrypt1(strText As String, strEncrKey As String) As String
        Dim byKey As Byte() = {}
        Dim IV As Byte() = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}

        Try
            byKey = System.Text.Encoding.UTF8.GetBytes(Microsoft.VisualBasic.Left(strEncrKey, 8))

            Dim des As New DESCryptoServiceProvider()
            Dim inputByteArray As Byte() = System.Text.Encoding.UTF8.GetBytes(strText)
            Dim ms As New MemoryStream()
            Dim cs As New CryptoStream(ms, des.CreateEncryptor(byKey, IV), CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            ' FlushFinalBlock writes the padded last block into ms. Without it, the Base64 output
            ' would lack the final block.
            cs.FlushFinalBlock()
            Return Convert.ToBase64String(ms.ToArray())
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Reverses Encrypt1 with the same key derivation and IV. Invalid Base64, a wrong key or bad
    ''' padding all end in the catch and return "".
    ''' </summary>
    Private Function Decrypt1(strText As String, sDecrKey As String) As String
        Dim byKey As Byte() = {}
        Dim IV As Byte() = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}
        Dim inputByteArray As Byte() = New Byte(strText.Length) {}

        Try
            byKey = System.Text.Encoding.UTF8.GetBytes(Microsoft.VisualBasic.Left(sDecrKey, 8))
            Dim des As New DESCryptoServiceProvider()
            inputByteArray = Convert.FromBase64String(strText)
            Dim ms As New MemoryStream()
            Dim cs As New CryptoStream(ms, des.CreateDecryptor(byKey, IV), CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            cs.FlushFinalBlock()
            Dim encoding As System.Text.Encoding = System.Text.Encoding.UTF8
            Return encoding.GetString(ms.ToArray())
        Catch ex As Exception
            Return ""
        End Try
    End Function
    Public Function FixXML(ByVal rawXML As String) As String
        ' "&" is replaced first so the ampersands of the entities added afterwards are not escaped
        ' again. For example, "a<b" becomes "a&lt;b", not "a&amp;lt;b".
        Return rawXML.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;").Replace("""", "&quot;").Replace("'", "&apos;")
    End Function
    ''' <summary>
    ''' Reads the incident's Grid rows ordered by chart, grid, section and date. It computes a
    ''' cumulative POD for each chart/grid/section group and fills the GridSummary.pdf template
    ''' through FillinForm.Main1, 24 rows per page. Full pages go to files listed in pdfList. The
    ''' last page is written after the loop, all pages are merged into one POD file, the page files
    ''' are deleted, and the result is optionally opened.
    ''' </summary>
    Public Function printPODpdf(myIncident As String, OPperiod As String, Optional showPDF As Boolean = True, Optional dateLimit As String = "") As String
        'write the POD data to the grid summary forms as multiple pages if necessary
        Dim tCount As Integer
        Dim SQL1 As String
        Dim rsData1 As DataSet
        Dim myRow As DataRow
        Dim chart0 As String = ""
        Dim Grid0 As String = ""
        Dim Section0 As String = ""
        Dim POD0 As Double = 0
        Dim idCount As Integer = 0
        Dim i, T1 As Integer
        Dim PODtemp(20) As Double
        Dim gchart As String = ""
        Dim gGrid As String = ""
        Dim gsectionID As String = ""
        Dim PODstr As String = ""
        Dim CumPODstr As String = ""
        Dim dateFlown As String = ""
        Dim StrKey As String
        tCount = 0
        Dim PageIndex As Integer = 1
        Dim MyKeylist As New Hashtable
        Dim MyFillin As New FillinForm
        Dim pdfList(1) As String
        Dim z As Integer = 0
        MyKeylist.Add("Mission", expandIncident(myIncident))
        MyKeylist.Add("Page", PageIndex)
        'build the sql query to sort the data
        tCount = 0

        If dateLimit = "" Then
            SQL1 = "SELECT chart, grid, sectionID AS S1, POD, incidentDate FROM Grid WHERE incident='" + Replace(myIncident, "'", "''") + "' ORDER BY chart, Grid, sectionID, incidentDate"
        Else
            ' The limit adds 1439 minutes to dateLimit, so rows are included through 23:59 of that
            ' day.
            SQL1 = "SELECT chart, grid, sectionID AS S1, POD, incidentDate FROM Grid WHERE incidentDate<'" + MYSQLdate(DateAdd(DateInterval.Minute, 1439, CDate(dateLimit))) + "' AND incident='" + Replace(myIncident, "'", "''") + "' ORDER BY chart, Grid, sectionID, incidentDate"

        End If

        rsData1 = SQLquery(SQL1)

        If dataEOF(rsData1) = False Then

            i = 0
            For Each myRow In rsData1.Tables(0).Rows
                ' Rows missing pod, section, grid or chart are skipped, but i still advances below
                ' so the look-ahead row index stays aligned with the table.
                If checkNull(myRow("pod")) = False And checkNull(myRow("s1")) = False And checkNull(myRow("Grid")) = False And checkNull(myRow("chart")) = False Then
                    If myRow("pod") > 0 Or True Then
                        ' Grid and section changes reset the running POD. The chart and grid are
                        ' printed only on the first row of a chart or grid. A new section within
                        ' the same grid blanks them and prints only the section. Grids are
                        ' compared as integers, so "07" and "7" count as the same grid.
                        If myRow("chart") <> chart0 Then
                            POD0 = 0
                            idCount = 0
                            chart0 = myRow("chart")
                            Grid0 = myRow("Grid")
                            Section0 = myRow("s1")
                            gchart = myRow("chart")
                            gGrid = myRow("Grid")
                            gsectionID = myRow("s1")

                        Else
                            gchart = ""
                            If Int(myRow("Grid")) <> Int(Grid0) Then
                                POD0 = 0
                                idCount = 0
                                Grid0 = myRow("Grid")
                                Section0 = myRow("s1")
                                gchart = myRow("chart")
                                gGrid = myRow("Grid")
                                gsectionID = myRow("s1")
                            Else
                                gGrid = ""
                                gsectionID = myRow("s1")
                                If myRow("s1") <> Section0 Then
                                    POD0 = 0
                                    idCount = 0
                                    Section0 = myRow("s1")
                                    gsectionID = myRow("s1")
                                    POD0 = 0
                                Else : gsectionID = myRow("s1")
                                End If
                            End If
                        End If

                        ' When 24 rows are filled, the next record first writes the page through
                        ' Main1. It then records the file, resets the keys and bumps the page
                        ' number.
                        If tCount > 23 Then
                            'a page holds 24 lines of records, so start an additional page until all the records are written to pages
                            StrKey = BuildTargetPDFfolder(Incident_Date)
                            StrKey &= "\POD_Page " & PageIndex + 1 - 1 & ".pdf"
                            MyFillin.Main1(MyKeylist, Application.StartupPath & "\GridSummary.pdf", StrKey)
                            'build list of multiple pages to merge
                            pdfList(z) = StrKey
                            z += 1
                            ' Growing pdfList by one slot keeps a free slot for the final page
                            ' written after the loop.
                            ReDim Preserve pdfList(z)
                            MyKeylist.Clear()
                            tCount = 0
                            PageIndex += 1
                            MyKeylist.Add("Mission", expandIncident(myIncident))
                            MyKeylist.Add("Page", PageIndex)

                        End If
                        tCount += 1
                        PODstr = Int(myRow("pod"))
                        ' PODtemp starts with 21 slots (0-20) and grows one slot at a time for
                        ' larger groups.
                        If idCount > PODtemp.GetUpperBound(0) Then ReDim Preserve PODtemp(idCount)
                        ' Each sortie's POD p is stored as a miss chance 1-p/100. The cumulative
                        ' value is 1 minus the product of misses, truncated and capped at 99. For
                        ' example, 50 then 50 gives 0.5×0.5=0.25, so 75, and 70 then 80 gives
                        ' 0.3×0.2=0.06, so 94.
                        PODtemp(idCount) = 1 - (Int(myRow("pod")) / 100.0)
                        idCount += 1
                        POD0 = PODtemp(idCount - 1)
                        For T1 = 0 To idCount - 2
                            POD0 = PODtemp(T1) * POD0
                        Next
                        POD0 = 1 - POD0
                        POD0 = Int(POD0 * 100)

                        If POD0 > 99 Then
                            POD0 = 99
                        End If
                        Dim FlintCumPOD As Boolean = False
                        ' Cumulative POD prints only on the last row of a group. That row is found
                        ' by checking whether the next table row changes chart, integer grid or
                        ' section, or whether this is the table's final row.
                        If i = rsData1.Tables(0).Rows.Count - 1 Then
                            FlintCumPOD = True
                        Else
                            Dim tempRow1 As DataRow = rsData1.Tables(0).Rows(i + 1)
                            If tempRow1("chart") <> chart0 Or Int(tempRow1("Grid")) <> Int(Grid0) Or tempRow1("s1").ToString <> Section0 Then
                                FlintCumPOD = True
                            End If
                        End If


                        If FlintCumPOD = True Then
                            CumPODstr = POD0
                        Else
                            CumPODstr = ""
                        End If
                        dateFlown = myRow("incidentDate")
                        StrKey = cap2cell(gchart & gGrid)
                        ' A converted value starting with a digit is split into a five-character
                        ' chart and a two-character grid. Otherwise only the chart is converted
                        ' and the grid is printed as stored.
                        If IsNumeric(Mid(StrKey, 1, 1)) Then
                            ' Keys are template field names with the page row number appended, for
                            ' example "PODRow3". The numbers restart each page, so Hashtable.Add
                            ' meets no duplicates.
                            MyKeylist.Add("CHARTRow" & tCount, Mid(StrKey, 1, 5))
                            MyKeylist.Add("GridRow" & tCount, Mid(StrKey, 6, 2))
                        Else
                            MyKeylist.Add("CHARTRow" & tCount, cap2cell(gchart))
                            MyKeylist.Add("GridRow" & tCount, gGrid)
                        End If
                        MyKeylist.Add("SECTIONRow" & tCount, gsectionID)
                        MyKeylist.Add("PODRow" & tCount, PODstr)
                        MyKeylist.Add("CUM PODRow" & tCount, CumPODstr)
                        MyKeylist.Add("DATE FLOWNRow" & tCount, dateFlown)

                    End If
                End If
                i += 1

            Next

            ' The last five digits of the UTC file time keep the final file names distinct between
            ' runs.
            Dim T As String = Microsoft.VisualBasic.Right(Now.ToFileTimeUtc().ToString(), 5)
            ' The final page and the merged file go under the OPperiod folder, while overflow
            ' pages were written under Incident_Date.
            StrKey = BuildTargetPDFfolder(OPperiod)
            StrKey &= "\POD_Page " & PageIndex + 1 - 1 & T & ".pdf"
            pdfList(z) = StrKey
            MyFillin.Main1(MyKeylist, Application.StartupPath & "\GridSummary.pdf", StrKey)
            StrKey = BuildTargetPDFfolder(OPperiod)
            StrKey &= "\POD" & T & ".pdf"
            Try
                BuildMultiPagePDF(pdfList, StrKey)
            Catch ex As Exception
                MsgBox(StrKey & Environment.NewLine & ex.Message, Title:="Incident Mnagement System")
                Return Nothing

            End Try


            ' Page files are removed after the merge, and any delete failure is ignored.
            For idCount = 0 To pdfList.GetUpperBound(0)
                Try
                    File.Delete(pdfList(idCount))
                Catch ex As Exception

                End Try

            Next
            If showPDF = True Then
                Dim proc As Process = Process.Start(StrKey)
                If proc IsNot Nothing Then proc.Dispose()
            End If


        End If

    End Function
    Public Sub SQL2Access(sql1 As String, sql2 As String)
        'this opens the SQL Server table, pulls all the data out then closes the connection
        'generates the insert commands for the microsoft access tables for periodic update of ICS table data
        Dim cn As SqlConnection = New SqlConnection()
        Dim cn2 As New OleDbConnection
        cn.ConnectionString = r.GetSetting("ICS Toolbox", "SQL Server", "InfoDB", "Data Source=sqlhost.example,1450;Initial Catalog=infoDB;User Id=sql_user;Password=PASSWORD_PLACEHOLDER;")
        cn2.ConnectionString = connectionString
        ' Also records the Access connection string in NewDBpath.
        NewDBpath = cn2.ConnectionString
        Dim da As SqlDataAdapter = New SqlDataAdapter(sql1, cn)
        ' With AcceptChangesDuringFill off, every filled row stays in the Added state. That makes
        ' the Update below issue one INSERT per row into the table selected by sql2. sql2 must
        ' select a single table whose columns match sql1's so the command builder can generate the
        ' insert.
        da.AcceptChangesDuringFill = False
        Dim dt5 As DataTable = New DataTable()
        da.Fill(dt5)
        da.Dispose()
        If Not dt5 Is Nothing Then
            Dim adapt5 As OleDbDataAdapter = New OleDbDataAdapter(sql2, cn2)
            Dim cb25 As OleDbCommandBuilder = New OleDbCommandBuilder(adapt5)
            adapt5.InsertCommand = cb25.GetInsertCommand
            Try
                ' The first failed insert raises an error, which is shown with sql2, and the
                ' remaining rows are not sent.
                adapt5.Update(dt5)
            Catch ex As Exception
                MsgBox(sql2 & Environment.NewLine & ex.Message, Title:="Incident Mnagement System")
            End Try
            adapt5.Dispose()
            cb25.Dispose()
            dt5.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Returns the trimmed text before the first " (", so "Name (Unit)" gives "Name". Returns ""
    ''' when there is no " (".
    ''' </summary>
    Public Function readParen(rawText As String) As String
        Dim ind As Integer
        Dim tempStr As String = ""

        ind = InStr(rawText, " (")
        If ind > 0 Then tempStr = Trim(Mid(rawText, 1, ind))


        Return tempStr
    End Function
    Public Function readName(rawText As String) As String
        Dim ind As Integer
        Dim tempStr As String = ""

        ind = InStr(rawText, " - ")
        ' The length overshoots by four, but Mid clips at the end, so "123 - Name" gives "Name".
        ' Returns "" when there is no " - ".
        If ind > 0 Then tempStr = Trim(Mid(rawText, ind + 3, Len(rawText) - ind + 2))


        Return tempStr
    End Function
    Public Function readDash(rawText As String) As String
        Dim ind As Integer
        Dim tempStr As String = ""

        ind = InStr(rawText, " - ")
        ' Returns the trimmed text before the first " - ", so "123 - Name" gives "123".
        If ind > 0 Then tempStr = Trim(Mid(rawText, 1, ind))


        Return tempStr
    End Function
End Module
