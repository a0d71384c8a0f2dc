' Event handlers for the IAP form, which gather the documents for an incident action plan covering
' one operational period. Choosing a period sets opperiodStart and opPeriodEnd, and the include
' handlers rely on them, so a period must be picked first. Checking an include box does its work
' at once: it prints a form or fills PDF templates through FillinForm into the folder from
' BuildTargetPDFfolder. Each include handler then recomputes Button1 through ItemIsChecked. Text
' boxes save their settings through r only when focus leaves with a changed value, and a web page
' capture reports back through ImageName and WaitFlag.
Imports System.IO

Partial Public Class IAP
    Inherits System.Windows.Forms.Form

    Private Sub PeriodSelector_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PeriodSelector.SelectedIndexChanged
        ' The selector text holds the start in characters 1–14 and the end in characters 19–32,
        ' with four separator characters between them; both parts must be text that CDate accepts.
        opperiodStart = CDate(Mid(PeriodSelector.Text, 1, 14))
        opPeriodEnd = CDate(Mid(PeriodSelector.Text, 19, 14))
        ' The options panel stays disabled until a period has been parsed, so no include handler
        ' runs with unset period dates.
        Panel1.Enabled = True
    End Sub

    Private Sub IncludeICS203_CheckedChanged(sender As Object, e As EventArgs) Handles IncludeICS203.CheckedChanged
        If sender.checked = True Then
            ' The period start is parsed again from the selector text here; it gives the same
            ' value as opperiodStart.
            printICS203(ICPName.Text, CDate(Mid(PeriodSelector.Text, 1, 14)), myMissionName, False)
        End If
        ' Every include handler ends this way, so Button1 is enabled only while at least one box
        ' listed in ItemIsChecked is checked.
        Button1.Enabled = ItemIsChecked()
    End Sub

    Private Sub IncludeICS207_CheckedChanged(sender As Object, e As EventArgs) Handles IncludeICS207.CheckedChanged
        If sender.checked = True Then
            PrintICS207(ICPName.Text, opperiodStart, myMissionName, opPeriodEnd, True)
        End If
        Button1.Enabled = ItemIsChecked()
    End Sub

    Private Sub CheckBox4_CheckedChanged(sender As Object, e As EventArgs) Handles IncludeTaskings.CheckedChanged
        Dim ds As DataSet, dr As DataRow
        If sender.checked = True Then
            Dim numDocs As Integer = 0
            ' Fetches every task request for the current facility and incident; fixTic is applied
            ' to each quoted value.
            ds = SQLquery("SELECT *FROM taskRequests WHERE facility='" & fixTic(ICPName.Text) & "' AND incident='" & fixTic(myMissionName) & "'")
            If dataEOF(ds) = False Then
                For Each dr In ds.Tables(0).Rows
                    ' dueDTG is read by position as DDMMMYYYYHHmm: characters 1–2 give the day,
                    ' 3–5 the month abbreviation, 6–9 the year, 10–11 the hour and 12–13 the
                    ' minutes. It is rebuilt as "MMM DD YYYY HH:mm" for CDate, and only tasks due
                    ' by the period end go on.
                    If CDate(Mid(dr.Item("dueDTG"), 3, 3) & " " & Mid(dr.Item("dueDTG"), 1, 2) & " " & Mid(dr.Item("dueDTG"), 6, 4) & " " & Mid(dr.Item("dueDTG"), 10, 2) & ":" & Mid(dr.Item("dueDTG"), 12, 2)) <= opPeriodEnd Then
                        ' dataEOF is True when no sortie with this tracking number has status
                        ' Complete, so only tasks that are still outstanding get an order.
                        If dataEOF(SQLquery("SELECT status FROM sortieList WHERE facility='" & fixTic(ICPName.Text) & "' AND incident='" & fixTic(myMissionName) & "' AND TrackingNo='" & fixTic(dr.Item("shortName")) & "' AND status='Complete'")) = True Then
                            Dim taskingOrder As New Hashtable
                            taskingOrder.Clear()
                            ' The keys are the field names in the Task Request Form template, and
                            ' the values fill those fields.
                            taskingOrder.Add("1 INCIDENT NO", myMissionName & "  (" & ICPName.Text & ")")
                            taskingOrder.Add("2 REQST DTG", dr.Item("reqstDTG").ToString)
                            taskingOrder.Add("3 DUE DTG", dr.Item("dueDTG").ToString)
                            taskingOrder.Add("4 Task No", dr.Item("TaskNo").ToString)
                            taskingOrder.Add("5 Short Name", dr.Item("shortName").ToString)
                            taskingOrder.Add("6 Agency", dr.Item("agency").ToString)
                            taskingOrder.Add("7 Request No", dr.Item("requestNo").ToString)
                            taskingOrder.Add("8 Contact NamePhone", dr.Item("contact").ToString & vbCrLf & dr.Item("phone").ToString)
                            taskingOrder.Add("9 Task Description", dr.Item("description").ToString)
                            taskingOrder.Add("10 Deliverables", dr.Item("deliverables").ToString)
                            taskingOrder.Add("NameRow1", dr.Item("preparedBy").ToString)
                            taskingOrder.Add("PositionRow1", dr.Item("position").ToString)
                            taskingOrder.Add("Phone NumberRow1", dr.Item("phoneNumber").ToString)
                            ' One PDF per task goes into the period's folder, named after the
                            ' task's shortName.
                            Dim targetPDF As String = BuildTargetPDFfolder(CDate(Mid(PeriodSelector.Text, 1, 14))) & "\TaskingOrder_" & dr.Item("shortName") & ".pdf"
                            Dim targetFolder As String = Format(CDate(Mid(PeriodSelector.Text, 1, 14)), "yyMMdd")
                            Dim fillin As New FillinForm
                            Call fillin.Main1(taskingOrder, Application.StartupPath & "\Task Request Form.pdf", targetPDF)
                            numDocs = numDocs + 1
                        End If
                    End If
                Next
                ' numDocs counts only the orders written, so this can report zero when tasks exist
                ' but are all past due or already complete.
                MsgBox(numDocs & " Tasking Orders have been added to the IAP.", vbInformation, "IAP Builder")
            Else
                ' This is reached only when the query returned no task requests at all.
                MsgBox("There are no outstanding Tasking Orders to include in the IAP.", vbInformation, "IAP Builder")
            End If
        End If
        Button1.Enabled = ItemIsChecked()
    End Sub

    Private Sub IncludeICS205_CheckedChanged(sender As Object, e As EventArgs) Handles IncludeICS205.CheckedChanged
        If sender.checked = True Then
            ' Looks for an archived ICS 205 for this facility, this incident and the period start
            ' date in MYSQLdate form; the first row's fid is passed to PrintICS205.
            Dim ds As DataSet = SQLquery("SELECT fid FROM ICS205 WHERE facility='" & fixTic(ICPName.Text) & "' AND incident='" & fixTic(myMissionName) & "' AND incidentDate='" & MYSQLdate(CDate(Mid(PeriodSelector.Text, 1, 14))) & "'")
            If dataEOF(ds) = False Then
                PrintICS205(ICPName.Text, myMissionName, ds.Tables(0).Rows(0)(0), False)
            Else
                Dim response As MsgBoxResult = MsgBox("The is no ICS 205 document in the archive for the operational period. Would you like to open the ICS 205 tool so you can build/archive it?", vbInformation + vbOKCancel, "ICS 205")
                If response = vbOK Then
                    Dim comm As New ICS205
                    If comm.ShowDialog() = DialogResult.None Then
                    End If
                Else
                    ' Clearing the box raises this handler again with Checked False, which only
                    ' recomputes Button1.
                    IncludeICS205.Checked = False
                End If

            End If
        End If
        Button1.Enabled = ItemIsChecked()
    End Sub

    Private Sub IncludeICS206_CheckedChanged(sender As Object, e As EventArgs) Handles IncludeICS206.CheckedChanged
        If sender.checked = True Then
            MedFacilities.Visible = True
            ' The list is cleared first, so toggling the box again does not add duplicate names.
            MedFacilities.Items.Clear()
            Dim ds As DataSet
            For I = 0 To supportBases.Count - 1
                ' Adds one medical name per support base that has an ICS206Alias row and shows a
                ' message for each base that has none.
                ds = SQLquery("SELECT medName FROM ICS206Alias WHERE incident='" & fixTic(myMissionName) & "' AND facility='" & fixTic(supportBases.Item(I)) & "'")
                If dataEOF(ds) = False Then
                    MedFacilities.Items.Add(ds.Tables(0).Rows(0).Item(0))
                Else
                    MsgBox("No ICS-206 exits for facility: " & supportBases.Item(I))
                End If

            Next
            ICS206_Active = True
        Else
            MedFacilities.Visible = False
        End If
        Button1.Enabled = ItemIsChecked()
    End Sub

    Private Sub IncludeDebriefs_CheckedChanged(sender As Object, e As EventArgs) Handles IncludeDebriefs.CheckedChanged
        Dim ds As DataSet, dr As DataRow
        Dim sorties() As sortieResults
        Dim flightStatusPDF() As String
        If sender.checked = True Then
            Dim sortieCount As Integer = 0
            Dim fillin As New FillinForm

            Dim TotalHours As Integer = Math.Abs(DateDiff(DateInterval.Hour, opPeriodEnd, opperiodStart, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
            Dim startTime As Date = DateAdd(DateInterval.Hour, -TotalHours, opperiodStart)

            ' Only sorties that have results and at least one of atd or ata are candidates.
            ds = SQLquery("SELECT results, task, Sortie, atd, ata FROM sorties WHERE (results IS NOT NULL ) AND facility='" & fixTic(ICPName.Text) & "' AND incident='" & fixTic(myMissionName) & "' AND (atd IS NOT NULL OR ata IS NOT NULL)")
            If dataEOF(ds) = False Then
                For Each dr In ds.Tables(0).Rows
                    Dim addthis As Boolean = False
                    ' A row with a null atd is never added, even when its ata is set, because the
                    ' ata test is nested inside this check.
                    If checkNull(dr.Item("atd")) = False Then
                        ' Both bounds are shifted back by opPeriodHours. For example, with a
                        ' 08:00–20:00 period and opPeriodHours = 12, the takeoff window runs from
                        ' 20:00 the day before up to 08:00.
                        Dim startINC As Date = DateAdd(DateInterval.Hour, -opPeriodHours, opperiodStart)
                        Dim startWATCH As Date = DateAdd(DateInterval.Hour, -opPeriodHours, opPeriodEnd)


                        If CDate(dr.Item("atd")) >= startINC And CDate(dr.Item("atd")) < startWATCH Then
                            'takeoff in the openperiod
                            addthis = True
                        ElseIf IsDate(dr.Item("ata")) = True Then
                            ' Otherwise the sortie counts if it landed within the current period,
                            ' start included and end excluded.
                            If CDate(dr.Item("ata")) >= opperiodStart And CDate(dr.Item("ata")) < opPeriodEnd Then
                                'archived (completed) sortie results in the openperiod
                                addthis = True
                            End If
                        End If
                    End If

                    If addthis Then
                        sortieCount = sortieCount + 1
                        ' ReDim to sortieCount leaves one unused slot past the filled entries; the
                        ' new entry goes in at index sortieCount - 1.
                        ReDim Preserve sorties(sortieCount)
                        sorties(sortieCount - 1).Sortie = dr.Item("Sortie").ToString
                        ' Left-pads the sortie number with zeros to four characters, so "7"
                        ' becomes "0007"; longer values stay as they are.
                        While Len(sorties(sortieCount - 1).Sortie) < 4
                            sorties(sortieCount - 1).Sortie = "0" & sorties(sortieCount - 1).Sortie
                        End While
                        sorties(sortieCount - 1).Sortie = sorties(sortieCount - 1).Sortie
                        sorties(sortieCount - 1).Results = dr.Item("results").ToString
                        sorties(sortieCount - 1).Summary = "Task " & dr.Item("Task").ToString & " completed."
                    End If
                Next
            End If

            ' Each results page holds four rows, tracked by currItem from 1 to 4. With 9 sorties,
            ' the loop writes page 1 (rows 1–4) and page 2 (rows 5–8), and the code after the loop
            ' writes page 3 with one row.
            Dim currItem As Integer = 1
            Dim pageCount As Integer = 1
            Dim mini As New Hashtable
            Dim targetPDF As String = ""
            Dim persistant As String = BuildTargetPDFfolder(opperiodStart)
            Dim archieve As String = persistant
            archieve = archieve & "\SortieResults.pdf"
            ' The previous combined results file is removed before it is rebuilt.
            If File.Exists(archieve) Then
                File.Delete(archieve)
            End If
            For I = 0 To sortieCount - 1
                If currItem > 4 Then
                    ' When a fifth row arrives, the filled page is written out and the table is
                    ' cleared, so row numbering starts again at 1.
                    targetPDF = BuildTargetPDFfolder(opperiodStart) & "\SortieResults Page" & pageCount & ".pdf"
                    fillin.Main1(mini, Application.StartupPath & "\Previous_operational_period_sortie_results.pdf", targetPDF)
                    ReDim Preserve flightStatusPDF(pageCount)
                    flightStatusPDF(pageCount - 1) = targetPDF
                    pageCount = pageCount + 1
                    currItem = 1
                    ' Clearing is needed because the row keys are added with Add, which throws on
                    ' a duplicate key such as a second "SortieRow1".
                    mini.Clear()
                End If

                ' Header fields are set through Item, which overwrites, so setting them again for
                ' every row is harmless.
                mini.Item("IncidentName") = myMissionName & "  (" & ICPName.Text & ")"
                mini.Item("DateFrom") = Format(opperiodStart, "MM/dd/yyyy")
                mini.Item("TimeFrom") = Format(opperiodStart, "HH:mm")
                mini.Item("DateTo") = Format(opPeriodEnd, "MM/dd/yyyy")
                mini.Item("TimeTo") = Format(opPeriodEnd, "HH:mm")
                mini.Add("SortieRow" & currItem, sorties(I).Sortie)
                mini.Add("ResultsRow" & currItem, sorties(I).Results)
                mini.Add("SummaryRow" & currItem, sorties(I).Summary)
                currItem = currItem + 1
            Next
            ' The last page is always written, including when there are no sorties; in that case
            ' the table is empty and even the header fields are blank.
            targetPDF = BuildTargetPDFfolder(opperiodStart) & "\SortieResults Page" & pageCount & ".pdf"
            fillin.Main1(mini, Application.StartupPath & "\Previous_operational_period_sortie_results.pdf", targetPDF)
            ReDim Preserve flightStatusPDF(pageCount)
            flightStatusPDF(pageCount - 1) = targetPDF

            ' A single page is just renamed into the archive file. Several pages are merged by
            ' BuildMultiPagePDF into that same archive path.
            If pageCount = 1 Then
                System.IO.File.Copy(targetPDF, archieve, True)
                System.IO.File.Delete(targetPDF)
            Else
                Call BuildMultiPagePDF(flightStatusPDF, archieve)
            End If
        End If
        Button1.Enabled = ItemIsChecked()
    End Sub

    Private Sub IncludeWeather_CheckedChanged(sender As Object, e As EventArgs) Handles IncludeWeather.CheckedChanged
        ' Weather needs a connection, so the box is forced off when internetAvailable is False.
        If internetAvailable = False Then
            IncludeWeather.Checked = False
            MsgBox("An internet connection is required to include weather inforamtion.", ,
                   "Incident Mnagement System")
        End If
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        ' When the page finishes loading, its capture path is stored in ImageName and WaitFlag is
        ' cleared to show that the capture is done.
        Dim target As String = GetImage()
        ImageName = target
        WaitFlag = False
    End Sub

    Private Function GetImage() As String

        Dim targetImage As String = ""
        ' An empty string is returned when there is no document, and also after an exception,
        ' because targetImage is set only after a successful save.
        If WebBrowser1.Document Is Nothing Then
            Return targetImage
        End If
        Try


            Dim x As Integer = 800
            Dim y As Integer = 1000

            ' The browser is resized to 800×1000 so that the bitmap captures exactly that area.
            ' The JPEG is saved under a fixed name on the desktop, replacing any earlier capture.
            WebBrowser1.Size = New Size(x, y)
            Dim Bmp As New Bitmap(x, y)
            WebBrowser1.DrawToBitmap(Bmp, New Rectangle(0, 0, Bmp.Width, Bmp.Height))
            Dim target = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\" & "WebImage.jpg"
            Bmp.Save(target, System.Drawing.Imaging.ImageFormat.Jpeg)
            targetImage = target
            Bmp.Dispose()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Exception", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return targetImage
    End Function

    Private Sub RadarList_GotFocus(sender As Object, e As EventArgs) Handles RadarList.GotFocus
        ' lastvalue is shared by every focus pair in this form. This works because only one
        ' control holds focus at a time, so each LostFocus compares against its own GotFocus
        ' value.
        lastvalue = sender.text
    End Sub

    Private Sub RadarList_LostFocus(sender As Object, e As EventArgs) Handles RadarList.LostFocus
        If sender.text <> lastvalue Then
            r.SaveSetting("ICS Toolbox", "IAP", "RadarSite", sender.text)
        End If
    End Sub

    ''' <summary>
    ''' Both ICAO boxes share this GotFocus handler but save under different setting names in
    ''' separate LostFocus handlers.
    ''' </summary>
    Private Sub LocalICAO_GotFocus(sender As Object, e As EventArgs) Handles LocalICAO.GotFocus, TargetICAO.GotFocus
        lastvalue = sender.text
    End Sub

    Private Sub LocalICAO_LostFocus(sender As Object, e As EventArgs) Handles LocalICAO.LostFocus
        If sender.text <> lastvalue Then
            r.SaveSetting("ICS Toolbox", "IAP", "LocalMETAR", sender.text)
        End If
    End Sub

    Private Sub TargetICAO_LostFocus(sender As Object, e As EventArgs) Handles TargetICAO.LostFocus
        If sender.text <> lastvalue Then
            r.SaveSetting("ICS Toolbox", "IAP", "TargetMETAR", sender.text)
        End If
    End Sub

    Private Sub CheckBox5_CheckedChanged(sender As Object, e As EventArgs) Handles IncludeMap.CheckedChanged
        Button1.Enabled = ItemIsChecked()
    End Sub

    Private Sub IncludeDoc1_DoubleClick(sender As Object, e As EventArgs) Handles IncludeDoc1.DoubleClick, IncludeDoc2.DoubleClick, IncludeDoc3.DoubleClick, IncludeDoc4.DoubleClick
        Dim fd As OpenFileDialog = New OpenFileDialog()
        ' The dialog opens at the current path, if any. Cancelling leaves the text unchanged, and
        ' a new path is saved only when focus later leaves the box.
        If sender.text <> "" Then fd.FileName = sender.text
        If fd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            sender.text = fd.FileName
        End If
    End Sub

    Private Sub IncludeDoc1_GotFocus(sender As Object, e As EventArgs) Handles IncludeDoc1.GotFocus, IncludeDoc2.GotFocus, IncludeDoc3.GotFocus, IncludeDoc4.GotFocus, Desc4.GotFocus, Desc3.GotFocus, Desc2.GotFocus, Desc1.GotFocus
        lastvalue = sender.text
    End Sub

    Private Sub IncludeDoc1_LostFocus(sender As Object, e As EventArgs) Handles IncludeDoc1.LostFocus, IncludeDoc2.LostFocus, IncludeDoc3.LostFocus, IncludeDoc4.LostFocus, Desc4.LostFocus, Desc3.LostFocus, Desc2.LostFocus, Desc1.LostFocus
        If lastvalue <> sender.text Then
            ' The control's name is the setting key, so each of the eight boxes keeps its own
            ' saved value.
            r.SaveSetting("ICS Toolbox", "IAP", sender.name, sender.text)
        End If
    End Sub
    Function ItemIsChecked() As Boolean
        ' The result defaults to False. The ElseIf chain stops at the first checked box it finds,
        ' so the order does not change the result.
        ItemIsChecked = False
        If IncludeICS201.Checked = True Then
            ItemIsChecked = True
        ElseIf IncludeICS202.Checked = True Then
            ItemIsChecked = True
        ElseIf IncludeICS203.Checked = True Then
            ItemIsChecked = True
        ElseIf IncludeICS207.Checked = True Then
            ItemIsChecked = True
        ElseIf IncludeICS205.Checked = True Then
            ItemIsChecked = True
        ElseIf IncludeICS206.Checked = True Then
            ItemIsChecked = True
        ElseIf IncludeTaskings.Checked = True Then
            ItemIsChecked = True
        ElseIf IncludeMap.Checked = True Then
            ItemIsChecked = True
        ElseIf IncludeWeather.Checked = True Then
            ItemIsChecked = True
        ElseIf IncludeFile1.Checked = True Then
            ItemIsChecked = True
        ElseIf IncludeFile2.Checked = True Then
            ItemIsChecked = True
        ElseIf IncludeFile3.Checked = True Then
            ItemIsChecked = True
        ElseIf IncludeFile4.Checked = True Then
            ItemIsChecked = True
        ElseIf Bases.Checked = True Then
            ItemIsChecked = True
        ElseIf Leads.Checked = True Then
            ItemIsChecked = True
        ElseIf IncludeDebriefs.Checked = True Then
            ItemIsChecked = True
        ElseIf IncludeICS209.Checked = True Then
            ItemIsChecked = True
        ElseIf includeICS208.Checked = True Then
            ItemIsChecked = True
        End If
    End Function


    Private Sub IncludeFile1_CheckedChanged(sender As Object, e As EventArgs) Handles IncludeFile1.CheckedChanged
        If sender.checked Then
            If IncludeDoc1.Text = "" Then
                ' A file cannot be included while its path box is empty. Unchecking raises this
                ' handler again, and that second call recomputes Button1.
                sender.checked = False
            End If
        End If
        Button1.Enabled = ItemIsChecked()
    End Sub

    Private Sub IncludeFile2_CheckedChanged(sender As Object, e As EventArgs) Handles IncludeFile2.CheckedChanged
        If sender.checked Then
            If IncludeDoc2.Text = "" Then
                sender.checked = False
            End If
        End If
        Button1.Enabled = ItemIsChecked()
    End Sub

    Private Sub IncludeFile3_CheckedChanged(sender As Object, e As EventArgs) Handles IncludeFile3.CheckedChanged
        If sender.checked Then
            If IncludeDoc3.Text = "" Then
                sender.checked = False
            End If
        End If
        Button1.Enabled = ItemIsChecked()
    End Sub
End Class
