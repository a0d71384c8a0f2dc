Partial Module SystemCommon1

#Region "ICS211 Forms"


    'ICS 211
    Public Function ICS211PDF(ByVal msn As String, ByVal msnDate As String, Optional ByVal ShowPrint As Boolean = True, Optional ByVal staging As String = "") As String
        ' Builds a filled ICS 211 check-in list as a PDF. Each page is written from the ICS211.pdf
        ' template in the startup folder. The pages are then merged into ICS211.pdf in the
        ' operational period folder, and the single pages are deleted. It returns the merged path,
        ' or Nothing when no check-in row matches or any step throws, because the outer Catch
        ' swallows every error.
        Try
            Dim qry As String
            Dim mDr As DataRow
            ' The incident base is looked up for incident_Numbers(0), not msn. It stays "TBD" when
            ' no row exists or the column read fails, and later decides whether a staging area is
            ' written to F003 or F005.
            qry = "SELECT mission_base FROM mission_info WHERE mission='" & fixTic(incident_Numbers(0)) & "'"
            Dim mDs = SQLquery(qry)
            Dim incidentBase As String = "TBD"
            If dataEOF(mDs) = False Then
                mDr = mDs.Tables(0).Rows(0)
                Try
                    incidentBase = mDr("mission_base")
                Catch ex As Exception

                End Try
            End If
            Dim newPage As Boolean = True
            Dim lastRowCounter As Integer = 0
            Dim lastStaging As String = ""
            Dim pageCount As Integer = 0
            Dim psFields As New Hashtable
            Dim fileNames1() As String
            Dim fileCount As Integer = 0

            Dim pbn As String
            Dim opPeriodText As String

            Dim preparedBy As String = "Incident Staff"

            ' This is the latest check-in time that counts: one minute before the end of the
            ' operational period that starts at msnDate. With opPeriodHours 12 and msnDate 06:00
            ' it is 17:59. msnDate must convert to a Date, or this line throws and the function
            ' returns Nothing.
            Dim timeMax As Date = DateAdd(DateInterval.Minute, opPeriodHours * 60 - 1, CType(msnDate, Date))

            ' Ordering by staging area and then name keeps each area's rows together, which the
            ' page breaks below rely on.
            qry = "SELECT * FROM ICS211 WHERE incidentDate='" & MYSQLdate(msnDate) & "' AND incident='" & fixTic(msn) & "' AND (checkin<='" & timeMax & "') order by StagingArea,ICS211.name"
            ' When a staging area is given, the query is replaced by one limited to that area and
            ' every facility up to three levels below it. That query filters on myMissionName
            ' rather than msn.
            If staging <> "" Then
                Dim baseK As New List(Of String)
                baseK.Add(staging)

                ' Facilities point to their parent through nextLevel, so each nested query fetches
                ' the children of the facility found one level up.
                qry = "SELECT facilityname FROM Facilities WHERE incident='" & fixTic(myMissionName) & "' AND nextLevel='" & fixTic(staging) & "'"
                mDs = SQLquery(qry)
                If dataEOF(mDs) = False Then


                    For Each pRow As DataRow In mDs.Tables(0).Rows
                        Dim vRow As DataRow = pRow
                        baseK.Add(vRow("facilityName"))

                        qry = "SELECT facilityname FROM Facilities WHERE incident='" & fixTic(myMissionName) & "' AND nextLevel='" & fixTic(vRow("facilityName")) & "'"
                        Dim subDs = SQLquery(qry)
                        If dataEOF(subDs) = False Then
                            For Each pRow2 In subDs.Tables(0).Rows
                                Dim vRow2 = pRow2
                                baseK.Add(vRow2("facilityName"))
                                qry = "SELECT facilityname FROM Facilities WHERE incident='" & fixTic(myMissionName) & "' AND nextLevel='" & fixTic(vRow2("facilityName")) & "'"
                                Dim subDs2 = SQLquery(qry)
                                If dataEOF(subDs2) = False Then
                                    For Each pRow3 In subDs2.Tables(0).Rows
                                        Dim vRow3 = pRow3
                                        baseK.Add(vRow3("facilityName"))
                                    Next
                                End If
                            Next
                        End If
                    Next
                End If

                ' The list starts with a leading " OR" that the Replace below removes. For areas A
                ' and B it ends as "( stagingArea='A'  OR stagingArea='B' )". baseK always holds
                ' at least staging, so the parentheses are never empty.
                Dim Staginglist As String = "("
                Dim lastSkipCount As Integer = baseK.Count - 1
                Dim nextC As Integer = 0
                For nextC = 0 To lastSkipCount
                    Staginglist = Staginglist & " OR stagingArea='" & fixTic(baseK(nextC)) & "' "
                Next
                Staginglist = Staginglist & ")"
                Staginglist = Staginglist.Replace("( OR", "(")

                qry = "SELECT * FROM ICS211 WHERE incident='" & fixTic(myMissionName) & "' AND incidentDate='" & MYSQLdate(msnDate) & "' AND " & Staginglist & " AND (checkin<='" & timeMax & "') order by StagingArea,ICS211.name"

            End If

            mDs = SQLquery(qry)
            If dataEOF(mDs) = False Then
                ' This first pass only counts pages, so that every page can show the total in
                ' F251. A page ends after 12 rows or when the staging area changes. Example: 15
                ' rows in area A and 3 in B give pages of 12, 3 and 3, so pageCount is 3.
                For Each mDr In mDs.Tables(0).Rows
                    ' A missing staging area becomes UNK both in the row and in the table. This
                    ' pass and the second one then compare the same value, and later runs see it
                    ' too.
                    If checkNull(mDr("stagingarea")) = True Then
                        mDr("stagingarea") = "UNK"
                        SQLexecute("UPDATE ICS211 SET stagingarea='UNK' WHERE fid='" & mDr("fid") & "'")
                    End If
                    lastRowCounter += 1
                    If (lastRowCounter > 12) Or (lastStaging <> mDr("stagingArea")) Then
                        If newPage = False Then
                            lastRowCounter = 1
                            pageCount += 1
                        Else
                            newPage = False
                            If lastStaging <> mDr("stagingArea") Then
                            End If
                        End If
                        lastStaging = mDr("stagingarea")
                        lastRowCounter = 1
                        newPage = True
                        pageCount += 1
                    End If
                Next
                lastRowCounter = 0
                ' Seeding lastStaging with the first row's area keeps the first row from
                ' triggering a page flush in the second pass.
                mDr = mDs.Tables(0).Rows(0)
                lastStaging = mDr("stagingArea")


                Dim ff As New FillinForm
                Dim currentAssignment As String

                ' The second pass fills psFields row by row and flushes a page when the 13th row
                ' or a new staging area arrives. The flush happens before the arriving row is
                ' added, so that row becomes row 1 of the next page.
                For Each mDr In mDs.Tables(0).Rows
                    lastRowCounter += 1
                    If (lastRowCounter > 12) Or (lastStaging <> mDr("stagingArea")) Then
                        If newPage = False Then
                            fileCount += 1
                            lastRowCounter = 1
                        Else
                            newPage = False
                            Try
                                ' Hashtable.Add throws on an existing key, and these Try blocks
                                ' absorb that. The indexer assignment below sets F250 either way.
                                psFields.Add("F250", fileCount + 1)
                            Catch ex As Exception

                            End Try

                            Try
                                psFields.Add("F251", pageCount)
                            Catch ex As Exception

                            End Try

                            If lastStaging <> mDr("stagingArea") Then
                            End If
                        End If
                        psFields.Add("F001", myMissionName)
                        psFields.Add("F002", msnDate & Environment.NewLine & "Prntd: " & Now)
                        ' lastStaging still names the area of the page being flushed here. It
                        ' moves to the new row's area only after the header is set.
                        If incidentBase = lastStaging Then
                            psFields.Add("F003", lastStaging)
                        Else
                            psFields.Add("F005", lastStaging)
                        End If
                        lastStaging = mDr("stagingarea")
                        psFields.Add("F252", user_name & "  (" & preparedBy & ")")
                        Try
                            psFields("F250") = fileCount + 1
                        Catch ex As Exception

                        End Try

                        If IsDate(msnDate) Then
                            opPeriodText = Format(opsPeriodStart, "HH:mm MM/dd/yy") & " to " & Format(opsPeriodEnd, "HH:mm MM/dd/yy")
                            pbn = BuildTargetPDFfolder(msnDate) & ""
                        Else
                            opPeriodText = "Combined ICS211 all Days"
                            pbn = BuildTargetPDFfolder(Incident_Date) & ""
                        End If
                        psFields.Add("opPeriod", opPeriodText)
                        ' Page files are numbered from 1 by fileCount, so the first is "ICS211
                        ' Page 1.pdf". fileNames1 is filled from index 1 upward, leaving index 0
                        ' empty, and the ReDim keeps one spare empty slot past the last page.
                        pbn = pbn & "\ICS211 Page " & fileCount + 1 & ".pdf"
                        ff.Main1(psFields, Application.StartupPath & "\ICS211.pdf", pbn)
                        fileCount += 1
                        ReDim Preserve fileNames1(fileCount + 1)
                        fileNames1(fileCount) = pbn
                        psFields.Clear()
                        lastRowCounter = 1
                        newPage = True
                    End If
                    ' Each row slot on the form uses a block of 20 field numbers starting at (row
                    ' - 1) * 20 + 10, padded to three digits. Row 1 gets F010 for agency and
                    ' F011A/F011B for name and id. Row 3 starts at F050, and row 12 runs from F230
                    ' to F245.
                    psFields.Add("F" & ThreeDigits(((lastRowCounter - 1) * 20 + 10).ToString), mDr("agncy"))
                    psFields.Add("F" & ThreeDigits(((lastRowCounter - 1) * 20 + 20).ToString), "S")
                    psFields.Add("F" & ThreeDigits(((lastRowCounter - 1) * 20 + 21).ToString), "P")
                    psFields.Add("F" & ThreeDigits(((lastRowCounter - 1) * 20 + 22).ToString), "1")

                    psFields.Add("F" & ThreeDigits(((lastRowCounter - 1) * 20 + 11).ToString) & "A", mDr("name"))
                    psFields.Add("F" & ThreeDigits(((lastRowCounter - 1) * 20 + 11).ToString) & "B", mDr("capid"))
                    psFields.Add("F" & ThreeDigits(((lastRowCounter - 1) * 20 + 13).ToString), Format(mDr("checkin"), "MM/dd/yy HH:mm"))
                    psFields.Add("F" & ThreeDigits(((lastRowCounter - 1) * 20 + 23).ToString), "1")
                    psFields.Add("F" & ThreeDigits(((lastRowCounter - 1) * 20 + 24).ToString), "X")
                    psFields.Add("F" & ThreeDigits(((lastRowCounter - 1) * 20 + 15).ToString), fixNull(mDr("homebase")))
                    psFields.Add("F" & ThreeDigits(((lastRowCounter - 1) * 20 + 16).ToString), mDr("departurePoint"))
                    psFields.Add("F" & ThreeDigits(((lastRowCounter - 1) * 20 + 17).ToString), mDr("methodOfTravel"))
                    ' The checkout time is filled only when the column holds a date; otherwise the
                    ' field stays blank.
                    If IsDate(mDr("checkout")) = True Then
                        psFields.Add("F" & ThreeDigits(((lastRowCounter - 1) * 20 + 25).ToString), Format(mDr("checkOut"), "HH:mm"))
                    End If

                    currentAssignment = fixNull(mDr("assignment"))
                    currentAssignment = ""
                    psFields.Add("F" & ThreeDigits(((lastRowCounter - 1) * 20 + 18).ToString), currentAssignment)

                    If checkNull(mDr("qualification")) = False Then
                        psFields.Add("F" & ThreeDigits(((lastRowCounter - 1) * 20 + 19).ToString), mDr("qualification"))
                    Else
                        psFields.Add("F" & ThreeDigits(((lastRowCounter - 1) * 20 + 19).ToString), "Unknown")
                    End If
                Next
                ' After the loop, the last page still holds unflushed rows, so it is written here
                ' with the same header steps as inside the loop. The query returned at least one
                ' row, so this page is never empty.
                If newPage = False Then
                    fileCount += 1
                    lastRowCounter = 1
                Else
                    newPage = False
                    Try
                        psFields.Add("F250", fileCount + 1)
                    Catch ex As Exception

                    End Try

                    Try
                        psFields.Add("F251", pageCount)
                    Catch ex As Exception

                    End Try


                End If
                psFields.Add("F001", myMissionName)
                psFields.Add("F002", msnDate & Environment.NewLine & "Prntd: " & Now)
                If incidentBase = lastStaging Then
                    psFields.Add("F003", lastStaging)
                Else
                    psFields.Add("F005", lastStaging)
                End If
                lastStaging = mDr("stagingarea")
                psFields.Add("F252", user_name & "  (" & preparedBy & ")")
                Try
                    psFields("F250") = fileCount + 1
                Catch ex As Exception

                End Try

                If IsDate(msnDate) Then
                    opPeriodText = Format(opsPeriodStart, "HH:mm MM/dd/yy") & " to " & Format(opsPeriodEnd, "HH:mm MM/dd/yy")
                    pbn = BuildTargetPDFfolder(msnDate) & ""
                Else
                    opPeriodText = "Combined ICS211 all Days"
                    pbn = BuildTargetPDFfolder(Incident_Date) & ""
                End If
                psFields.Add("opPeriod", opPeriodText)
                pbn = pbn & "\ICS211 Page " & fileCount + 1 & ".pdf"
                ff.Main1(psFields, Application.StartupPath & "\ICS211.pdf", pbn)
                psFields.Clear()
                fileCount += 1
                ReDim Preserve fileNames1(fileCount + 1)
                fileNames1(fileCount) = pbn
                ' The merged file goes in the same folder as the single pages, under the fixed
                ' name ICS211.pdf. Any existing copy is deleted first because BuildMultiPagePDF
                ' opens its output with OpenOrCreate, which does not truncate.
                If IsDate(msnDate) Then
                    opPeriodText = Format(CType(msnDate, Date), "HH:mm MM/dd/yy") & " to " & DateAdd(DateInterval.Hour, opPeriodHours, CType(msnDate, Date))
                    pbn = BuildTargetPDFfolder(msnDate) & ""
                Else
                    opPeriodText = "Combined ICS211 all Days"
                    pbn = BuildTargetPDFfolder(Incident_Date) & ""
                End If
                pbn = pbn & "\ICS211.pdf"
                Try
                    System.IO.File.Delete(pbn)
                Catch ex As Exception

                End Try

                ' Index 1 holds the first page, so this checks that a page was written before
                ' merging. The single pages are deleted afterwards, and failures are ignored.
                If fileNames1(1) <> "" Then
                    BuildMultiPagePDF(fileNames1, pbn)
                    For i = 0 To fileNames1.GetUpperBound(0)
                        Try
                            System.IO.File.Delete(fileNames1(i))
                        Catch ex As Exception

                        End Try
                    Next
                End If

                ' Process.Start opens the merged PDF with the program registered for .pdf files.
                If ShowPrint = True Then
                    Process.Start(pbn)
                End If
                Return pbn
            End If

            Return Nothing

        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Concatenates the pages of the listed PDFs, in array order, into outPutPDF using iTextSharp's
    ''' PdfCopy, keeping each page's own size and rotation. Exceptions that reach the outer Catch
    ''' are shown in a message box, unless their message is the null-reference text, in which case
    ''' they are dropped silently.
    ''' </summary>
    Public Sub BuildMultiPagePDF(ByVal fileArray() As String, ByVal outPutPDF As String)
        Try
            Dim reader As iTextSharp.text.pdf.PdfReader = Nothing
            Dim pageCount As Integer = 0
            Dim currentPage As Integer = 0
            Dim document As iTextSharp.text.Document = Nothing
            Dim writer As iTextSharp.text.pdf.PdfCopy = Nothing
            Dim page As iTextSharp.text.pdf.PdfImportedPage = Nothing

            Dim fileInUse = 1

            ' Entries that are Nothing or empty are skipped, since VB string comparison treats ""
            ' as equal to Nothing. The rest are copied into outFile from index 1 on. Index 0 is
            ' always left empty, which is why fileInUse starts at 1.
            Dim outFile() As String = New String(1) {}

            Dim newtop As Integer = 1

            Dim i As Integer
            For i = 0 To fileArray.GetUpperBound(0)
                If fileArray(i) <> Nothing Then
                    ReDim Preserve outFile(newtop)
                    outFile(newtop) = fileArray(i)
                    newtop += 1
                End If
            Next
            fileArray = outFile
            System.Windows.Forms.Application.DoEvents()

            If fileArray.Length > 0 Then
                reader = New iTextSharp.text.pdf.PdfReader(fileArray(fileInUse))

                ' The document's initial page size comes from page 1 of the first file. Each
                ' copied page resets the size before NewPage, so mixed page sizes survive.
                document = New iTextSharp.text.Document(reader.GetPageSizeWithRotation(1))

                Dim outStream As New System.IO.FileStream(outPutPDF, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Write)
                writer = New iTextSharp.text.pdf.PdfCopy(document, outStream)
                pageCount = reader.NumberOfPages
                ' Each pass copies every page of the current reader, numbered 1 to NumberOfPages.
                ' It then opens the next file's reader and resets currentPage to 0 for it.
                Do While fileInUse < fileArray.Length
                    If fileArray(fileInUse) <> Nothing Then
                        document.Open()
                        Try
                            Do While currentPage < pageCount
                                currentPage += 1

                                document.SetPageSize(reader.GetPageSizeWithRotation(currentPage))
                                document.NewPage()
                                page = writer.GetImportedPage(reader, currentPage)
                                writer.AddPage(page)

                            Loop
                            fileInUse += 1
                            If fileInUse < fileArray.Length Then
                                If fileArray(fileInUse) <> Nothing Then
                                    reader = New iTextSharp.text.pdf.PdfReader(fileArray(fileInUse))
                                    pageCount = reader.NumberOfPages
                                    currentPage = 0
                                End If
                            End If
                        Catch ex As Exception
                            System.Windows.Forms.Application.DoEvents()
                        End Try
                    Else
                        fileInUse += 1
                        If fileInUse >= fileArray.Length Then Exit Do
                    End If

                Loop
                document.Close()
                document.Dispose()
                outStream.Close()
            Else
                System.Windows.Forms.MessageBox.Show("The input file array is empty.  Processing terminated.", "INVALID FILE LIST", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                Return

            End If

        Catch ex As Exception
            If ex.Message <> "Object reference not set to an instance of an object." Then
                System.Windows.Forms.MessageBox.Show(ex.Message)
                Return
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Left-pads with zeros to three characters, so "7" gives "007" and "50" gives "050". Strings
    ''' of three or more characters are returned unchanged.
    ''' </summary>
    Public Function ThreeDigits(ByVal raw As String) As String
        Dim sZ As String = raw
        Do While Len(sZ) < 3
            sZ = "0" & sZ
        Loop
        Return sZ
    End Function

    Public Sub LogWMIRS(ByVal WMIRScall As String)
    End Sub


#End Region


End Module
