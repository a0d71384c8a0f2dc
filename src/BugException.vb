' Defines an ApplicationException subclass with the three usual constructors, and printPODpdf,
' which turns one incident's Grid rows into a multi-page PDF report. printPODpdf reads the rows
' ordered by chart, grid, section and date, and keeps a running cumulative POD for each section.
' It puts each row's values into a Hashtable, keyed by form field name plus row number. Every 24
' written rows, it fills the GridSummary.pdf form into a page file and starts a new page. At the
' end it merges the pages into POD.pdf, deletes the page files and optionally opens the result.
Imports System
<Serializable()>
Public Class BugException : Inherits ApplicationException

	Sub New()
		MyBase.New()
	End Sub
	Sub New(ByVal Message As String)
		MyBase.New(Message)
	End Sub
	Sub New(ByVal Message As String, ByVal Inner As Exception)
		MyBase.New(Message, Inner)
	End Sub


    ''' <summary>
    ''' OPperiod chooses the output folder through BuildTargetPDFfolder, and a non-empty dateLimit
    ''' must be a string CDate accepts. When the query returns no rows, no file is written.
    ''' </summary>
    Public Function printPODpdf(myIncident As String, OPperiod As String, Optional showPDF As Boolean = True, Optional dateLimit As String = "") As String
        Dim SQL As String
        Dim rsTemp As DataSet
        Dim rs As DataRow
        Dim Chart As String = ""
        Dim grid As String = ""
        Dim SectionID As String = ""
        Dim CumPOD As Double = 0
        Dim PODcnt As Integer = 0
        Dim NewChartData(20) As Double
        Dim Chart2 As String = ""
        Dim grid2 As String = ""
        Dim SectionID2 As String = ""
        Dim printPOD As String = ""
        Dim newline As String = ""
        Dim flightDate As String = ""
        Dim CellID As String
        Dim rowCount As Integer = 0
        Dim Page As Integer = 1
        Dim dataIN As Hashtable = New Hashtable
        Dim frm As FillinForm = New FillinForm
        Dim pdfs(1) As String
        Dim pdfNum As Integer = 0

        dataIN.Add("Mission", expandIncident(myIncident))
        dataIN.Add("Page", Page)

        rowCount = 0

        If dateLimit = "" Then
            SQL = "SELECT chart, grid, sectionID AS S1, POD, incidentDate FROM Grid WHERE incident='" & Replace(myIncident, "'", "''") & "' ORDER BY chart, Grid, sectionID, incidentDate"
        Else
            ' The cutoff is 1439 minutes, one minute short of a day, after dateLimit, so a date
            ' with no time keeps rows strictly before 23:59 of that day.
            SQL = "SELECT chart, grid, sectionID AS S1, POD, incidentDate FROM Grid WHERE incidentDate<'" & MYSQLdate(DateAdd(DateInterval.Minute, 1439, CDate(dateLimit))) & "' AND incident='" & Replace(myIncident, "'", "''") & "' ORDER BY chart, Grid, sectionID, incidentDate"
        End If

        rsTemp = SQLquery(SQL)
        Dim logfile As Object
        If Not dataEOF(rsTemp) Then
            Dim i As Integer = 0
            Dim foundLast As Boolean
            Dim cnt As Integer
            For Each rs In rsTemp.Tables(0).Rows
                ' Rows with a null POD, section, grid or chart are skipped, but i still advances,
                ' so it always equals the current row's table index used by the look-ahead.
                If Not checkNull(rs.Item("pod")) And Not checkNull(rs.Item("s1")) And Not checkNull(rs.Item("Grid")) And Not checkNull(rs.Item("chart")) Then
                    If rs.Item("pod") > 0 Or True Then
                        ' Chart2 and grid2 are filled only on the first row of a new chart or grid
                        ' and blanked otherwise, so the form shows each once per group. Any change
                        ' of chart, grid or section restarts the cumulative POD. Grids are
                        ' compared through Int, so they must be numeric.
                        If rs.Item("chart") <> Chart Then
                            CumPOD = 0
                            PODcnt = 0
                            Chart = rs.Item("chart")
                            grid = rs.Item("Grid")
                            SectionID = rs.Item("s1")
                            Chart2 = rs.Item("chart")
                            grid2 = rs.Item("Grid")
                            SectionID2 = rs.Item("s1")
                        Else
                            Chart2 = ""
                            If Int(rs.Item("Grid")) <> Int(grid) Then
                                CumPOD = 0
                                PODcnt = 0
                                grid = rs.Item("Grid")
                                SectionID = rs.Item("s1")
                                Chart2 = rs.Item("chart")
                                grid2 = rs.Item("Grid")
                                SectionID2 = rs.Item("s1")
                            Else
                                grid2 = ""
                                SectionID2 = rs.Item("s1")
                                If rs.Item("s1") <> SectionID Then
                                    CumPOD = 0
                                    PODcnt = 0
                                    SectionID = rs.Item("s1")
                                    SectionID2 = rs.Item("s1")
                                    CumPOD = 0
                                Else
                                    SectionID2 = rs.Item("s1")
                                End If
                            End If
                        End If
						' The 25th row triggers the page break, so each page holds 24 rows. The
						' page path is kept, pdfs grows one slot, and rowCount restarts, which
						' keeps the Hashtable keys unique.
						If rowCount > 23 Then
							logfile = BuildTargetPDFfolder(OPperiod) & "\POD_Page " & Page - 1 + 1 & ".pdf"
							frm.Main(dataIN, Application.StartupPath & "\GridSummary.pdf", logfile)
							pdfs(pdfNum) = logfile
							pdfNum += 1
							ReDim Preserve pdfs(pdfNum)
							dataIN.Clear()
							rowCount = 0
							Page = Page + 1
							dataIN.Add("Mission", expandIncident(myIncident))
							dataIN.Add("Page", Page)
						End If
                        rowCount += 1

                        printPOD = Int(rs.Item("pod"))
                        ' Each pass stores its miss chance; NewChartData grows past its 21 entries
                        ' when one section has more passes.
                        If PODcnt > NewChartData.GetUpperBound(0) Then ReDim Preserve NewChartData(PODcnt)
                        ' The newest miss chance is multiplied by every earlier one in the
                        ' section. For example, passes of 50 and 60 give 0.5 × 0.4 = 0.2, then 1 −
                        ' 0.2 = 0.8, so CumPOD becomes 80.
                        NewChartData(PODcnt) = 1 - (Int(rs.Item("pod")) / 100)
                        PODcnt = PODcnt + 1
                        CumPOD = NewChartData(PODcnt - 1)
                        For cnt = 0 To PODcnt - 2
                            CumPOD = NewChartData(cnt) * CumPOD
                        Next

                        CumPOD = 1 - CumPOD
                        CumPOD = Int(CumPOD * 100)

                        ' A single pass with POD 100 gives 1 − 0 = 1, which is 100, and is printed
                        ' as 99.
                        If CumPOD > 99 Then CumPOD = 99
                        'next line checks to see if next line is a new chart, a new incident, a new mission and then combines data,
                        'if not then record goes to the ICS
                        foundLast = False
                        ' Only the last pass of a section prints the cumulative value. That is the
                        ' table's final row, or a row whose next row differs in chart, integer
                        ' grid or section text.
                        If i = rsTemp.Tables(0).Rows.Count - 1 Then
                            foundLast = True
                        Else
                            Dim nextRS As DataRow = rsTemp.Tables(0).Rows(i + 1)
                            If nextRS.Item("chart") <> Chart Or Int(nextRS.Item("Grid")) <> Int(grid) _
                                            Or nextRS.Item("s1").ToString <> SectionID Then
                                foundLast = True
                            End If
                        End If

                        If foundLast Then
                            newline = CumPOD
                        Else
                            newline = ""
                        End If
                        flightDate = rs.Item("incidentDate")

                        ' When cap2cell's result starts with a digit, characters 1–5 fill the
                        ' chart cell and 6–7 the grid cell. Otherwise cap2cell(Chart2) and the raw
                        ' grid2 are used.
                        CellID = cap2cell(Chart2 & grid2)
                        If IsNumeric(Mid(CellID, 1, 1)) Then
                            dataIN.Add("CHARTRow" & rowCount, Mid(CellID, 1, 5))
                            dataIN.Add("GridRow" & rowCount, Mid(CellID, 6, 2))
                        Else
                            dataIN.Add("CHARTRow" & rowCount, cap2cell(Chart2))
                            dataIN.Add("GridRow" & rowCount, grid2)
                        End If
                        dataIN.Add("SECTIONRow" & rowCount, SectionID2)

                        dataIN.Add("PODRow" & rowCount, printPOD)
                        dataIN.Add("CUM PODRow" & rowCount, newline)
                        dataIN.Add("DATE FLOWNRow" & rowCount, flightDate)
                    End If
                End If
                i = i + 1
            Next
            ' The last page, possibly partly filled, goes into slot pdfNum before the merge.
            logfile = BuildTargetPDFfolder(OPperiod) & "\POD_Page " & Page - 1 + 1 & ".pdf"
            pdfs(pdfNum) = logfile
            frm.Main(dataIN, Application.StartupPath & "\GridSummary.pdf", logfile)
            logfile = BuildTargetPDFfolder(OPperiod) & "\POD.pdf"
            ' A failed merge is shown and ends the report; errors from deleting are ignored, so
            ' the remaining files are still processed.
            Try
                BuildMultiPagePDF(pdfs, logfile)
            Catch e As Exception
                MsgBox(logfile & Environment.NewLine & e.Message, Title:="Incident Mnagement System")
                Return Nothing
            End Try
            For iii As Integer = 0 To pdfs.GetUpperBound(0)
                Try
                    System.IO.File.Delete(pdfs(iii))
                Catch e As Exception
                End Try
            Next
            If showPDF Then
                Process.Start(logfile)
            End If

        End If
    End Function

End Class
