' Builds a single merged IAP PDF from the sections ticked on this form when Button1 is clicked.
' Each selected section adds paths to a 1-based results array in one of three ways: a fixed file
' from the period's folder, every file in a folder whose name contains a marker, or pages
' generated on the spot (ICS206, weather captures, map images, facilities). At the same time the
' hash collects the cover-sheet field values, with an "X" under each included section's key. The
' cover sheet is filled last, once the hash is complete, and is written to the path reserved in
' slot 1. An end page is appended, all paths are merged, temporary weather sources are deleted,
' and the result is copied to the documents folder and opened.
Imports System.IO

Partial Public Class IAP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The work runs in a fixed order: sections are appended in this order, then the cover is
    ''' filled, then the merge happens, then cleanup. Reordering the blocks reorders the pages in
    ''' the merged PDF. Moving the cover fill before the section blocks would lose the checkmarks
    ''' and descriptions those blocks add to the hash.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Holds the cover-sheet field names and their values. Hashtable.Add throws
        ' ArgumentException on a duplicate key, so each key may be added only once per click.
        Dim hash As Hashtable = New Hashtable
        Dim myFillin As New FillinForm

        Dim templateName As String = ""

        ' The array is 1-based: Dim results(1) gives indices 0 and 1, and index 0 is never filled.
        ' Each addition increments resultscnt and then grows the array with ReDim Preserve. For
        ' example, the cover plus ICS201 and ICS202 gives resultscnt 3 and indices 0 to 3.
        Dim resultscnt As Integer = 1
        Dim results(resultscnt) As String

        ' The button is disabled and DoEvents pumps pending messages so the disabled state is
        ' painted before the long build starts.
        Button1.Enabled = False
        Application.DoEvents()

        ' The first 14 characters of the period selector text are parsed by CDate to choose the
        ' period folder. If that text does not start with a parsable date, CDate throws
        ' InvalidCastException. Slot 1 is reserved for the cover sheet now, although that file is
        ' only written near the end.
        templateName = BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "IAPcover.pdf"
        results(resultscnt) = templateName

        hash.Add("Text1", myOrganization)

        ' Fixed-name sections add their file from the period folder and mark their cover key with
        ' "X". The file's existence is not checked here.
        If Me.IncludeICS201.Checked Then
            templateName = BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "ICS201.pdf"
            resultscnt += 1
            ReDim Preserve results(resultscnt)
            results(resultscnt) = templateName
            hash.Add("ICS201", "X")
        End If

        If Me.IncludeICS202.Checked Then
            templateName = BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "ICS202.pdf"
            resultscnt += 1
            ReDim Preserve results(resultscnt)
            results(resultscnt) = templateName
            hash.Add("ICS202", "X")
        End If

        If Me.includeICS208.Checked Then
            templateName = BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "ICS208.pdf"
            resultscnt += 1
            ReDim Preserve results(resultscnt)
            results(resultscnt) = templateName
            hash.Add("ICS208", "X")
        End If

        If Me.IncludeICS209.Checked Then
            ' Unlike the fixed-name sections, this scan uses the folder for Incident_Date rather
            ' than the period selector. Every file whose name contains "ICS209_" is added, in the
            ' order GetFiles returns them.
            Dim di As New IO.DirectoryInfo(BuildTargetPDFfolder(Incident_Date))
            Dim aryFi As IO.FileInfo() = di.GetFiles()
            Dim fi As IO.FileInfo
            For Each fi In aryFi
                If InStr(fi.Name, "ICS209_") > 0 Then
                    resultscnt += 1
                    ReDim Preserve results(resultscnt)
                    results(resultscnt) = fi.FullName
                End If
            Next
            hash.Add("ICS209", "X")
        End If


        If Me.IncludeICS203.Checked Then
            templateName = BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "ICS203.pdf"
            resultscnt += 1
            ReDim Preserve results(resultscnt)
            results(resultscnt) = templateName
            hash.Add("ICS203", "X")
        End If

        If Me.IncludeICS207.Checked Then
            templateName = BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "ICS207.pdf"
            resultscnt += 1
            ReDim Preserve results(resultscnt)
            results(resultscnt) = templateName
            ' Any exception from this Add, such as a duplicate key, is caught and ignored.
            Try
                hash.Add("ICS207", "X")


            Catch ex As Exception

            End Try
        End If

        If Me.IncludeICS205.Checked Then
            Dim di As New IO.DirectoryInfo(BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))))
            Dim aryFi As IO.FileInfo() = di.GetFiles()
            Dim fi As IO.FileInfo
            For Each fi In aryFi
                ' The match is made on FullName, so the folder path is searched as well as the
                ' file name. A file such as ICS205A.pdf contains both "ICS205" and "205A", so it
                ' is not added to the results.
                If InStr(fi.FullName, "ICS205") > 0 Then
                    resultscnt += 1
                    If InStr(fi.FullName, "205A") = 0 Then
                        ReDim Preserve results(resultscnt)
                        results(resultscnt) = fi.FullName
                    End If
                    Application.DoEvents()
                End If
                Application.DoEvents()

            Next
            hash.Add("ICS205", "X")
        End If

        If Me.IncludeICS206.Checked Then
            ' Old "ICS206 - " files are deleted first, so the later scan of the same folder only
            ' finds pages generated in this run.
            Dim di As New IO.DirectoryInfo(BuildTargetPDFfolder(""))
            Dim aryFi1 As IO.FileInfo() = di.GetFiles()
            Dim fi1 As IO.FileInfo
            For Each fi1 In aryFi1
                If InStr(fi1.Name, "ICS206 - ") > 0 Then
                    System.IO.File.Delete(di.FullName + "\" + fi1.Name)
                End If
            Next


            ' Loops over every checked medical facility. The query filters on the ICP name,
            ' incident and incident date but not on the facility, so each checked facility gets
            ' the same lookup. Text values are passed through fixTic before being placed inside
            ' the quoted SQL literals.
            For I As Integer = 0 To Me.MedFacilities.Items.Count - 1
                If MedFacilities.GetItemChecked(I) Then
                    Dim ds As DataSet = SQLquery("SELECT ICS207.name FROM ICS207 WHERE dutyPosition='MSO' AND type='Q' AND facility='" + fixTic(ICPName.Text) + "' AND incident='" + fixTic(myMissionName) + "' AND incidentDate='" + MYSQLdate(Incident_Date) + "'")

                    ' Only the first returned row's name is used. When no row matches, an empty
                    ' name is passed instead.
                    If Not dataEOF(ds) Then
                        Dim dsrow As DataRow = ds.Tables(0).Rows(0)
                        printICS206(opperiodStart, MedFacilities.Items(I), opPeriodEnd, dsrow("name"), False)
                    Else
                        printICS206(opperiodStart, MedFacilities.Items(I), opPeriodEnd, "", False)

                    End If
                End If
            Next


            ' Rescans the same folder that was cleared above and appends every "ICS206 - " file it
            ' now contains.
            Dim d As New IO.DirectoryInfo(BuildTargetPDFfolder(""))
            Dim aryFi As IO.FileInfo() = d.GetFiles()
            Dim fi As IO.FileInfo
            For Each fi In aryFi
                If InStr(fi.Name, "ICS206 - ") > 0 Then
                    resultscnt += 1
                    ReDim Preserve results(resultscnt)
                    results(resultscnt) = fi.FullName
                End If
            Next
            hash.Add("ICS206", "X")
        End If

        ' Each weather page follows the same steps. WaitFlag is set True, the browser navigates,
        ' and messages are pumped until WaitFlag turns False outside this method. Then the
        ' Weather.pdf template is filled into a temporary source file. Finally, WebImage.jpg from
        ' the Desktop is placed onto that source to produce the output page.
        If IncludeWeather.Checked Then
            hash.Add("Weather", "X")
            Dim REhash As Hashtable = New Hashtable
            Dim outputFile As String
            Dim outputFileSource As String

            'ProgramCharts
            textWebURL = r.GetSetting("ICS Toolbox", "Web", "SurfaceMaps", "http://127.0.0.1:8089/weather/sfcmaps")
            WaitFlag = True
            WebBrowser1.Navigate(textWebURL)
            ' This loop only ends when other code sets WaitFlag to False. This method depends on
            ' that to continue.
            While WaitFlag = True
                Application.DoEvents()
            End While

            outputFileSource = BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "WXProg11.pdf"
            outputFile = BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "WXProg.pdf"

            REhash.Clear()
            REhash.Add("IncidentName", myMissionName + "  (" + ICPName.Text + ")")
            REhash.Add("DateFrom", Format(opperiodStart, "MM/dd/yyyy"))
            REhash.Add("TimeFrom", Format(opperiodStart, "HH:mm"))
            REhash.Add("DateTo", Format(opPeriodEnd, "MM/dd/yyyy"))
            REhash.Add("TimeTo", Format(opPeriodEnd, "HH:mm"))
            REhash.Add("WXType", "PROG CHART CURRENT")

            ' The order matters: Main1 writes the filled template to outputFileSource, and
            ' AddImageToPDF1 then reads it to produce outputFile. The image file must already have
            ' been written by the capture that ran while waiting.
            myFillin.Main1(REhash, Application.StartupPath + "\" + "Weather.pdf", outputFileSource)
            AddImageToPDF1(outputFileSource, Environment.GetFolderPath(Environment.SpecialFolder.Desktop) + "\" + "WebImage.jpg", outputFile, 80, 90, 590, 400)

            resultscnt += 1
            ReDim Preserve results(resultscnt)
            results(resultscnt) = outputFile

            'Satelite
            textWebURL = r.GetSetting("ICS Toolbox", "Web", "Satellite", "http://127.0.0.1:8089/weather/goes")
            WaitFlag = True
            WebBrowser1.Navigate(textWebURL)
            While WaitFlag = True
                Application.DoEvents()
            End While

            outputFileSource = BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "WXProg121.pdf"
            outputFile = BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "WXProg12.pdf"

            REhash.Clear()
            REhash.Add("IncidentName", myMissionName)
            REhash.Add("DateFrom", Format(opperiodStart, "MM/dd/yyyy"))
            REhash.Add("TimeFrom", Format(opperiodStart, "HH:mm"))
            REhash.Add("DateTo", Format(opPeriodEnd, "MM/dd/yyyy"))
            REhash.Add("TimeTo", Format(opPeriodEnd, "HH:mm"))
            REhash.Add("WXType", "Satelitte")

            ' Fills the same template as the prog chart page, but IncidentName omits the ICP name
            ' here.
            myFillin.Main1(REhash, Application.StartupPath + "\" + "Weather.pdf", outputFileSource)
            AddImageToPDF1(outputFileSource, Environment.GetFolderPath(Environment.SpecialFolder.Desktop) + "\" + "WebImage.jpg", outputFile, 80, 90, 590, 400)


            resultscnt += 1
            ReDim Preserve results(resultscnt)
            results(resultscnt) = outputFile


            ' The radar site code is taken from radarsites at RadarList.SelectedIndex, so a radar
            ' entry must be selected before this point.
            Dim radarImage As String = r.GetSetting("ICS Toolbox", "Web", "Radar", "http://127.0.0.1:8089/weather/radar") + "?product=N0R&rid=" + radarsites(RadarList.SelectedIndex) + "&loop=no"

            textWebURL = radarImage
            WaitFlag = True
            WebBrowser1.Navigate(textWebURL)
            While WaitFlag = True
                Application.DoEvents()
            End While

            ' After navigation completes, a further five seconds are spent pumping messages. The
            ' document-completed handler is then called directly, with Nothing for both arguments,
            ' so the page is handled once more after the pause.
            Dim lastpause As Date
            lastpause = DateAdd(DateInterval.Second, 5, Now)
            Do Until Now >= lastpause
                Application.DoEvents()
            Loop


            WebBrowser1_DocumentCompleted(Nothing, Nothing)
            outputFileSource = BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "WXRadar1.pdf"
            outputFile = BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "WXRadar.pdf"

            REhash.Clear()
            REhash.Add("IncidentName", myMissionName + "   (" + ICPName.Text + ")")
            REhash.Add("DateFrom", Format(opperiodStart, "MM/dd/yyyy"))
            REhash.Add("TimeFrom", Format(opperiodStart, "HH:mm"))
            REhash.Add("DateTo", Format(opPeriodEnd, "MM/dd/yyyy"))
            REhash.Add("TimeTo", Format(opPeriodEnd, "HH:mm"))
            REhash.Add("WXType", "RADAR")

            myFillin.Main1(REhash, Application.StartupPath + "\" + "Weather.pdf", outputFileSource)
            AddImageToPDF1(outputFileSource, Environment.GetFolderPath(Environment.SpecialFolder.Desktop) + "\" + "WebImage.jpg", outputFile, 80, 90, 590, 400)

            resultscnt += 1
            ReDim Preserve results(resultscnt)
            results(resultscnt) = outputFile


            ' When the station box is empty, a message is shown and the page is skipped; the
            ' target station below is handled the same way.
            If LocalICAO.Text = "" Then
                MsgBox("No stations identifiers have been entered for both the Local location. The Metar page will not be available.", , "Incident Mnagement System")
            Else

                ' The station text is appended to the query string as typed, without encoding.
                textWebURL = r.GetSetting("ICS Toolbox", "Web", "Metar", "http://127.0.0.1:8089/weather/metar") + "?ids=" + LocalICAO.Text + "&format=decoded&hours=0&taf=on&layout=on"
                WaitFlag = True
                WebBrowser1.Navigate(textWebURL)
                While WaitFlag = True
                    Application.DoEvents()
                End While


                outputFileSource = BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "METAR_LCL1.pdf"
                ' The output name carries the period start formatted as yyMMdd HHmm. For a start
                ' at 14:30, the name ends with the six-digit date, a space, then "1430.pdf".
                ' Unlike METAR_LCL1.pdf, this file is not deleted after the merge.
                outputFile = BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "METAR_LCL " + Format(opperiodStart, "yyMMdd HHmm") + ".pdf"

                REhash.Clear()
                REhash.Add("IncidentName", myMissionName)
                REhash.Add("DateFrom", Format(opperiodStart, "MM/dd/yyyy"))
                REhash.Add("TimeFrom", Format(opperiodStart, "HH:mm"))
                REhash.Add("DateTo", Format(opPeriodEnd, "MM/dd/yyyy"))
                REhash.Add("TimeTo", Format(opPeriodEnd, "HH:mm"))
                REhash.Add("WXType", "LOCAL WX METAR/TAF")

                myFillin.Main1(REhash, Application.StartupPath + "\" + "Weather.pdf", outputFileSource)
                AddImageToPDF1(outputFileSource, Environment.GetFolderPath(Environment.SpecialFolder.Desktop) + "\" + "WebImage.jpg", outputFile, 80, 90, 590, 400)
                resultscnt += 1
                ReDim Preserve results(resultscnt)
                results(resultscnt) = outputFile

            End If

            If TargetICAO.Text = "" Then
                MsgBox("No stations identifiers have been entered for both the Target location. The Metar page will not be available.", , "Incident Mnagement System")
            Else

                textWebURL = r.GetSetting("ICS Toolbox", "Web", "Metar", "http://127.0.0.1:8089/weather/metar") + "?ids=" + TargetICAO.Text + "&format=decoded&hours=0&taf=on&layout=on"
                WaitFlag = True
                WebBrowser1.Navigate(textWebURL)
                While WaitFlag = True
                    Application.DoEvents()
                End While


                outputFileSource = BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "METAR_TGT1.pdf"
                outputFile = BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "METAR_TGT " + Format(opperiodStart, "yyMMdd HHmm") + ".pdf"

                REhash.Clear()
                REhash.Add("IncidentName", myMissionName)
                REhash.Add("DateFrom", Format(opperiodStart, "MM/dd/yyyy"))
                REhash.Add("TimeFrom", Format(opperiodStart, "HH:mm"))
                REhash.Add("DateTo", Format(opPeriodEnd, "MM/dd/yyyy"))
                REhash.Add("TimeTo", Format(opPeriodEnd, "HH:mm"))
                REhash.Add("WXType", "TARGET WX METAR/TAF")

                myFillin.Main1(REhash, Application.StartupPath + "\" + "Weather.pdf", outputFileSource)
                AddImageToPDF1(outputFileSource, Environment.GetFolderPath(Environment.SpecialFolder.Desktop) + "\" + "WebImage.jpg", outputFile, 80, 90, 590, 400)
                resultscnt += 1
                ReDim Preserve results(resultscnt)
                results(resultscnt) = outputFile

            End If

        End If

        ' Every file whose lowercased name contains ".jpg" in the Incident_Date folder becomes one
        ' map page. Its file name is shown in the WXType field.
        If IncludeMap.Checked Then
            Dim mapHash As Hashtable = New Hashtable
            Dim mapFileSource As String = ""
            Dim mapFileDest As String = ""
            WaitFlag = True
            ' mapcnt numbers the generated pages map1.pdf, map2.pdf and so on, starting at 1.
            Dim mapcnt As Integer = 1

            Dim di As New IO.DirectoryInfo(BuildTargetPDFfolder(Incident_Date))
            Dim aryFi As IO.FileInfo() = di.GetFiles()
            Dim fi As IO.FileInfo
            For Each fi In aryFi
                If InStr(LCase(fi.Name), ".jpg") > 0 Then
                    'This is a map lets print it
                    Dim piccy As String = fi.FullName
                    Dim pitty As String = fi.Name

                    'We need to first build the map page from the template
                    mapFileSource = BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "map.pdf"
                    ' map.pdf is reused as the template output for every image and overwritten on
                    ' each pass. Only the numbered mapN.pdf files are added to the results.
                    mapFileDest = BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "map" + mapcnt.ToString + ".pdf"

                    mapHash.Clear()
                    mapHash.Add("PageHeader", "MAPS")
                    mapHash.Add("IncidentName", myMissionName)
                    mapHash.Add("DateFrom", Format(opperiodStart, "MM/dd/yyyy"))
                    mapHash.Add("TimeFrom", Format(opperiodStart, "HH:mm"))
                    mapHash.Add("DateTo", Format(opPeriodEnd, "MM/dd/yyyy"))
                    mapHash.Add("TimeTo", Format(opPeriodEnd, "HH:mm"))
                    mapHash.Add("WXType", pitty)
                    myFillin.Main1(mapHash, Application.StartupPath + "\" + "Weather.pdf", mapFileSource)

                    'Then add the map image to the map page
                    Dim fInfo As New FileInfo(piccy)
                    Dim lgth As Long = fInfo.Length
                    If lgth > 25600 Then
                        Application.DoEvents()
                    End If
                    ' The image is loaded only to compare width with height.
                    Dim picy As System.Drawing.Image = System.Drawing.Image.FromFile(piccy)
                    Dim width As Integer = picy.Size.Width
                    Dim height As Integer = picy.Size.Height
                    ' Wider-than-tall images use a different placement from portrait or square
                    ' images, which use the same placement as the weather pages.
                    If width > height Then
                        Application.DoEvents()
                        AddImageToPDF1(mapFileSource, piccy, mapFileDest, 65, 400, 246, 480)
                    Else
                        AddImageToPDF1(mapFileSource, piccy, mapFileDest, 80, 90, 590, 400)

                    End If
                    mapcnt += 1
                    resultscnt += 1
                    ReDim Preserve results(resultscnt)
                    results(resultscnt) = mapFileDest
                End If

            Next
            ' Removes the shared map.pdf template output after the loop. Any exception, including
            ' one when no image was found and the path is empty, is ignored.
            Try
                System.IO.File.Delete(mapFileSource)
            Catch ex As Exception
            End Try
        End If

        ' Adds every "TaskingOrder_" file from the period folder, and marks the cover key
        ' "Planned".
        If IncludeTaskings.Checked Then
            Dim d As New IO.DirectoryInfo(BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))))
            Dim aryFi As IO.FileInfo() = d.GetFiles()
            Dim fi As IO.FileInfo
            For Each fi In aryFi
                If InStr(fi.Name, "TaskingOrder_") > 0 Then
                    resultscnt += 1
                    ReDim Preserve results(resultscnt)
                    results(resultscnt) = fi.FullName
                End If
            Next
            hash.Add("Planned", "X")
        End If

        ' Appends SortieResults.pdf from the folder for opperiodStart without checking that it
        ' exists. No cover key is set for this section.
        If IncludeDebriefs.Checked Then
            resultscnt += 1
            ReDim Preserve results(resultscnt)
            results(resultscnt) = BuildTargetPDFfolder(opperiodStart) + "\" + "SortieResults.pdf"
        End If

        ' Adds every file containing "ICS302L-" and marks the cover key "Open".
        If Leads.Checked Then
            Dim d As New IO.DirectoryInfo(BuildTargetPDFfolder(""))
            Dim aryFi As IO.FileInfo() = d.GetFiles()
            Dim fi As IO.FileInfo
            For Each fi In aryFi
                If InStr(fi.Name, "ICS302L-") > 0 Then
                    resultscnt += 1
                    ReDim Preserve results(resultscnt)
                    results(resultscnt) = fi.FullName
                End If
            Next
            hash.Add("Open", "X")
        End If

        ' Each facility row fills a numbered field set, with ct starting at 1. Two rows give
        ' Name_1 to FAX_1 and Name_2 to FAX_2 in the Mission Facilities.pdf template.
        If Bases.Checked Then
            Dim ds As DataSet
            ds = SQLquery("SELECT * FROM Facilities WHERE facilityName='" + fixTic(ICPName.Text) + "' AND incident='" + fixTic(myMissionName) + "'")
            Dim ct As Integer = 1
            Dim rhs As New Hashtable

            ' The facilities page and the "bases" cover key are only added when the query returns
            ' at least one row.
            If Not dataEOF(ds) Then
                Dim dsrow As DataRow

                For Each dsrow In ds.Tables(0).Rows
                    rhs.Add("Name_" + ct.ToString, dsrow("facilityName").ToString)
                    rhs.Add("Type_" + ct.ToString, dsrow("facilityType").ToString)
                    rhs.Add("Location_" + ct.ToString, dsrow("facilityLocation").ToString)
                    rhs.Add("POC_" + ct.ToString, dsrow("facilityPOC").ToString)
                    rhs.Add("email_" + ct.ToString, dsrow("facilityEmail").ToString)
                    rhs.Add("Phone_" + ct.ToString, dsrow("facilityPhone").ToString)
                    rhs.Add("Alt Phone_" + ct.ToString, dsrow("facilityAltPhone").ToString)
                    rhs.Add("FAX_" + ct.ToString, dsrow("facilityFAX").ToString)
                    ct += 1
                Next
                rhs.Add("MissionName", CommonMissionName)
                rhs.Add("PrintDate", Now)
                templateName = BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "Facilities.pdf"
                Dim doesitexist As Boolean = IO.File.Exists(templateName)
                myFillin.Main1(rhs, Application.StartupPath + "\" + "Mission Facilities.pdf", templateName)

                resultscnt += 1
                ReDim Preserve results(resultscnt)
                results(resultscnt) = templateName

                hash.Add("bases", "X")
            End If


        End If

        ' When ICS201 is included, the first custom-file slot from 1 to 4 that is not ticked is
        ' labelled as ICS 201 on the cover. The flag is then cleared, so at most one slot gets
        ' this label. For example, with File1 ticked and File2 not, Desc2 gets the label. With all
        ' four ticked, the label is not placed anywhere.
        Dim mystillabool As Boolean = False
        If IncludeICS201.Checked Then
            mystillabool = True
        End If
        ' The custom file path is taken as typed in IncludeDoc1 and added to the merge, and its
        ' description goes to the cover.
        If IncludeFile1.Checked Then
            templateName = Me.IncludeDoc1.Text
            resultscnt += 1
            ReDim Preserve results(resultscnt)
            results(resultscnt) = templateName
            hash.Add("File1", "X")
            hash.Add("Desc1", Desc1.Text)

        ElseIf mystillabool Then
            hash.Add("File1", "X")
            hash.Add("Desc1", "ICS 201  (Incident Briefing)")
            mystillabool = False

        End If

        If IncludeFile2.Checked Then
            templateName = Me.IncludeDoc2.Text
            resultscnt += 1
            ReDim Preserve results(resultscnt)
            results(resultscnt) = templateName
            hash.Add("File2", "X")
            hash.Add("Desc2", Desc2.Text)
        ElseIf mystillabool Then
            hash.Add("File2", "X")
            hash.Add("Desc2", "ICS 201  (Incident Briefing)")
            mystillabool = False

        End If

        If IncludeFile3.Checked Then
            templateName = Me.IncludeDoc3.Text
            resultscnt += 1
            ReDim Preserve results(resultscnt)
            results(resultscnt) = templateName
            hash.Add("File3", "X")
            hash.Add("Desc3", Desc3.Text)
        ElseIf mystillabool Then
            hash.Add("File3", "X")
            hash.Add("Desc3", "ICS 201  (Incident Briefing)")
            mystillabool = False

        End If

        If IncludeFile4.Checked Then
            templateName = Me.IncludeDoc4.Text
            resultscnt += 1
            ReDim Preserve results(resultscnt)
            results(resultscnt) = templateName
            hash.Add("File4", "X")
            hash.Add("Desc4", Desc4.Text)
        ElseIf mystillabool Then
            hash.Add("File4", "X")
            hash.Add("Desc4", "ICS 201  (Incident Briefing)")
            mystillabool = False

        End If

        ' These fields are common to every build and are added after all section keys.
        hash.Add("IncidentName", myMissionName)
        hash.Add("IncidentType", ICPName.Text)
        hash.Add("PeriodFrom", Format(opperiodStart, "HH:mm MM/dd/yyyy"))
        hash.Add("PeriodTo", Format(opPeriodEnd, "HH:mm MM/dd/yyyy"))
        hash.Add("Wing", r.GetSetting("Settings", "Initial", "missionname", ""))
        hash.Add("PreparedBy", user_name)
        ' Note the space after the colon in this format: 14:30 is written as "14: 30".
        hash.Add("DateTime", Format(Now, "HH: mm MM/dd/yyyy"))


        ' Writes the cover to the same path stored in results(1), so the cover is the first page
        ' of the merge and reflects everything added above.
        Dim coversheetF As String = BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "IAPcover.pdf"
        myFillin.Main1(hash, Application.StartupPath + "\" + "IAP COVER SHEET.pdf", coversheetF)

        Dim newFileName As String = BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "IAP.pdf"

        ' Any earlier IAP.pdf is removed before the merge writes a new one.
        If IO.File.Exists(newFileName) Then IO.File.Delete(newFileName)

        resultscnt += 1
        ReDim Preserve results(resultscnt)
        ' The end page is copied from the startup folder into the period folder, overwriting any
        ' existing copy, and appended as the last entry.
        IO.File.Copy(Application.StartupPath + "\" + "END OF IAP.pdf", BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "END OF IAP.pdf", True)
        results(resultscnt) = BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "END OF IAP.pdf"

        ' BuildMultiPagePDF receives the whole results array and writes newFileName.
        BuildMultiPagePDF(results, newFileName)
        For i As Integer = 1 To resultscnt
        Next

        ' Removes the temporary template outputs used to build the weather pages. Each file is
        ' checked for existence first, because those pages exist only when weather was selected
        ' and a station was entered.
        If IO.File.Exists(BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "METAR_LCL1.pdf") Then
            IO.File.Delete(BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "METAR_LCL1.pdf")
        End If
        If IO.File.Exists(BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "METAR_TGT1.pdf") Then
            IO.File.Delete(BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "METAR_TGT1.pdf")
        End If

        If IO.File.Exists(BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "WXProg121.pdf") Then
            IO.File.Delete(BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "WXProg121.pdf")
        End If

        If IO.File.Exists(BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "WXProg11.pdf") Then
            IO.File.Delete(BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "WXProg11.pdf")
        End If

        If IO.File.Exists(BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "WXRadar1.pdf") Then
            IO.File.Delete(BuildTargetPDFfolder(CDate(Mid(Me.PeriodSelector.Text, 1, 14))) + "\" + "WXRadar1.pdf")
        End If

        ' Copies the merged file to the documents folder, opens it with the associated
        ' application, then deletes the period-folder copy. Any failure is ignored. If the copy or
        ' the open fails, the later steps are skipped and IAP.pdf stays in the period folder.
        Try
            IO.File.Copy(newFileName, myDocumentFolder + "\" + "IAP.pdf", True)
            System.Diagnostics.Process.Start(myDocumentFolder + "\" + "IAP.pdf")
            IO.File.Delete(newFileName)
        Catch ex As Exception

        End Try

        ' The button is re-enabled before the form closes.
        Button1.Enabled = True
        Me.Close()

    End Sub

End Class
