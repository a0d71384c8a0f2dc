' Drives a target-request form: it turns typed or imported latitude and longitude into a "N … W"
' coordinates string, and imports a batch of targets from a spreadsheet. The spreadsheet is saved
' as CSV, its header columns are mapped to form fields, and each data row fills the form and
' submits it through Button1_Click. Focus handlers record a field's value on entry and compare it
' on exit to track edits. Other handlers derive grid cell numbers and locations from a chart
' chosen from the CHARTS table, and switch between the SAR grid panel and the photo panel. The
' import disables the form and sets TargetselectorLock for its whole run, then restores both at
' the end.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.FileIO

Partial Public Class TargetRequest
    Inherits System.Windows.Forms.Form

    Public Function PrepareTaskPhoto(n As Double, s As Double, e As Double, w As Double) As Byte()


        Dim ms As New System.IO.MemoryStream()

        Return ms.ToArray
    End Function
    ''' <summary>
    ''' Shared by all four coordinate boxes. It first rebuilds the coordinates text from degrees and
    ''' minutes, then splits any fractional degrees back into whole degrees plus minutes. It ends by
    ''' letting checkForButton1 decide Button1's state, which overrides the Enabled = True set
    ''' inside the branch.
    ''' </summary>
    Private Sub latDegrees_LostFocus(sender As Object, e As System.EventArgs) Handles latDegrees.LostFocus, latMinutes.LostFocus, longDegrees.LostFocus, longMinutes.LostFocus
        coordinates.Text = ""
        ' When both degree boxes hold numbers and both minute boxes don't, the degrees are shown
        ' as typed, e.g. "38.5N 77.25W".
        If IsNumeric(latDegrees.Text) And Not IsNumeric(latMinutes.Text) And IsNumeric(longDegrees.Text) And Not IsNumeric(longMinutes.Text) Then
            coordinates.Text = latDegrees.Text + "N " + longDegrees.Text + "W"
        Else
            If IsNumeric(latDegrees.Text) And IsNumeric(latMinutes.Text) And IsNumeric(longDegrees.Text) And IsNumeric(longMinutes.Text) Then
                Dim dDegrees As String
                ' Int floors the degrees before the minutes are added. For example, 38 and 30
                ' minutes gives 38 + 30/60 = 38.5, formatted "38.50000".
                dDegrees = Format(CDbl(Int(latDegrees.Text)) + CDbl(latMinutes.Text) / 60, "00.00000")
                Dim newCoords As String
                newCoords = dDegrees + "N "
                ' Longitude is padded to three integer digits. For example, 77 and 15 minutes
                ' gives "077.25000", so the final text reads "38.50000N  077.25000W " with a
                ' double space after N.
                dDegrees = Format(CDbl(Int(longDegrees.Text)) + CDbl(longMinutes.Text) / 60, "000.00000")
                newCoords = newCoords + " " + dDegrees + "W "
                coordinates.Text = newCoords
                Button1.Enabled = True
            End If
        End If
        ' Decimal.ToInt32 truncates toward zero, so 38.5 gives 38, leaving 0.5, which becomes
        ' minutes "30.0000". A negative value such as -77.25 leaves -0.25, which is not greater
        ' than zero, so no split happens. Empty or non-numeric text makes CDbl throw, and the
        ' empty Catch ignores it.
        Try
            Dim dDegrees As Integer
            dDegrees = Decimal.ToInt32(CDec(CDbl(latDegrees.Text)))
            Dim dMinutes As Double
            dMinutes = CDbl(latDegrees.Text) - dDegrees
            If dMinutes > 0 Then
                Dim newMinutes As Double
                newMinutes = CDbl(dMinutes * 60)
                latMinutes.Text = Format(newMinutes, "00.0000")
                latDegrees.Text = CStr(dDegrees)
            End If
            dDegrees = Decimal.ToInt32(CDec(CDbl(longDegrees.Text)))
            dMinutes = CDbl(longDegrees.Text) - dDegrees
            If dMinutes > 0 Then
                Dim newMinutes As Double
                newMinutes = CDbl(dMinutes * 60)
                longMinutes.Text = Format(newMinutes, "00.0000")
                longDegrees.Text = CStr(dDegrees)
            End If
        Catch ex As Exception

        End Try
        Button1.Enabled = checkForButton1()

    End Sub

    ''' <summary>
    ''' Imports targets in bulk. The user is walked through saving the chosen workbook as CSV, the
    ''' header row is mapped to form fields, and each data row fills the form and is submitted.
    ''' </summary>
    Private Sub CreateFromCSVListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreateFromCSVListToolStripMenuItem.Click
        ' Starts the output sheet with its header row. This text is what gets written out at the
        ' end if ShowUpdateCSVAtEndToolStripMenuItem is checked.
        outputSheet = "NAME,AIR/GND,TYPE,ADDRESS,CITY,STATE,CUSTOMER,PRIORITY,LATITUDE,LONGITUDE,SECTOR,OBJECTIVE,ACCURACY,DESIRED" + vbCrLf
        Dim fd As New OpenFileDialog
        Dim fdName As String = ""
        fd.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        fd.Filter = "CSV Files|*.xlsx;*.xls;*.ods"
        If fd.ShowDialog = DialogResult.OK Then
            fdName = fd.FileName
            ' The expected CSV path is the workbook's path with its extension swapped, e.g.
            ' "targets.xlsx" becomes "targets.csv". The loop below repeats until that file exists.
            Dim csvFile As String = fdName.Replace(Path.GetExtension(fdName), ".csv")

            Do
                ' Process.Start returns Nothing when no new process is started, so the Dispose
                ' below is guarded. Where the system can't open the workbook (Mono here throws),
                ' the user opens it and the import goes on.
                Dim xlApp As Process = Nothing
                Try : xlApp = Process.Start(fdName) : Catch ex As ComponentModel.Win32Exception : End Try
                Me.WindowState = FormWindowState.Minimized
                Dim mb As New myMessageBox
                mb.Label1.Text = "It is necessary to prepare the spreadsheet such that the Toolbox can read it"
                mb.Top = 100
                mb.Left = 100
                mb.TopMost = True
                mb.Button1.Text = "Continue ..."
                mb.Text = "TARGET PREPARATION"
                mb.ShowDialog()
                mb.Dispose()
                mb = New myMessageBox
                mb.Label1.Text = "Review the spreadsheet and make any neceaasry corrections or changes to it."
                mb.Top = 100
                mb.Left = 100
                mb.TopMost = True
                mb.Button1.Text = "Continue ..."
                mb.Text = "TARGET PREPARATION"
                mb.ShowDialog()
                mb.Dispose()
                mb = New myMessageBox
                mb.Label1.Text = "Save the spreadsheet as a CSV UTF-8 .csv file. Use the existing spreadsheet name and location."
                mb.Top = 100
                mb.Left = 100
                mb.TopMost = True
                mb.Button1.Text = "Continue ..."
                mb.Text = "TARGET PREPARATION"
                mb.ShowDialog()
                mb.Dispose()
                Try
                    mb = New myMessageBox
                    mb.Label1.Text = "Close the spreadsheet."
                    mb.Top = 100
                    mb.Left = 100
                    mb.TopMost = True
                    mb.Button1.Text = "Continue ..."
                    mb.Text = "TARGET PREPARATION"
                    mb.ShowDialog()
                    mb.Dispose()
                Catch ex As Exception

                End Try

                If xlApp IsNot Nothing Then xlApp.Dispose()
                ' The CSV's existence is the only exit test. The user is walked through every
                ' prompt again until the file is saved under the expected name.
                If System.IO.File.Exists(csvFile) Then
                    Exit Do
                Else
                    MsgBox("You did not save the spreadsheet as a .CSV file")
                End If
            Loop
            photoQualMessage = ""


            Button1.Enabled = False
            ' clearForm would wipe the delivery instructions and objective, so both are kept and
            ' put back after the clear and again after every imported row.
            Dim savedAddress As String = Deliveryinstructions.Text
            Dim saveObjective As String = objective.Text
            clearForm()
            If savedAddress <> "" Then Deliveryinstructions.Text = savedAddress
            If saveObjective <> "" Then objective.Text = saveObjective

            Dim mb2 As New myMessageBox
            Dim mbMess As String = "During this process of collecting information about each target, it is IMPERATIVE thay you do not touch or change ANYTHING on the Google Map!" + vbCrLf + vbCrLf + "Click on OK indicate that you understand this!"
            mb2.Label1.Text = mbMess
            mb2.Top = 100
            mb2.Left = 100
            mb2.TopMost = True
            mb2.Button1.Text = "Continue ..."
            mb2.Text = "TARGET PREPARATION"
            mb2.ShowDialog()
            mb2.Dispose()

            Dim pleaseWait As New waitForm
            pleaseWait.Label1.Text = "Please wait while we import the Requests. It may take a minute or so..." + vbCrLf + vbCrLf + "   DO NOT TOUCH THE GOOGLE EARTH FORM DURING THIS TIME!!"
            pleaseWait.Show()
            Dim boldFont As Font = New Font(Me.Font.FontFamily, 8, FontStyle.Bold)
            ' The form stays disabled and TargetselectorLock stays set until the import loop ends
            ' at the Using block's close.
            Me.Enabled = False
            TargetselectorLock = True

            'open up the CSV file
            Dim expectedTime As Date
            ' Maps recognised header names to the Case numbers in the field Select below. "N/A"
            ' maps to -1, which matches no Case, so columns mapped to it are read but ignored.
            Dim fieldNames As New Hashtable
            fieldNames.Add("NAME", 0)
            fieldNames.Add("ADDRESS", 9)
            fieldNames.Add("CITY", 10)
            fieldNames.Add("STATE", 11)
            fieldNames.Add("SECTOR", 12)
            fieldNames.Add("PRIORITY", 5)
            fieldNames.Add("LATITUDE", 3)
            fieldNames.Add("LONGITUDE", 4)
            fieldNames.Add("REMARKS", 8)
            fieldNames.Add("AIR/GND", 1)
            fieldNames.Add("TYPE", 2)
            fieldNames.Add("EXPECTED", 6)
            fieldNames.Add("CUSTOMER", 7)
            fieldNames.Add("N/A", -1)
            Dim workingFile As String = fdName
            Dim fp As Integer = InStrRev(workingFile, ".")
            ' Rebuilds the same CSV path as csvFile by cutting at the last dot and appending
            ' ".csv".
            workingFile = Mid(workingFile, 1, fp - 1) + ".csv"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(workingFile)
                MyReader.TextFieldType = FileIO.FieldType.Delimited
                MyReader.SetDelimiters(",")
                Dim currentRow As String()
                Dim header1 As Integer = 0
                'loop through the fields in the file. 
                'If any line is not consistent with the file layout, then
                'an error is thrown
                Dim fm As New fieldMapper
                fm.TopMost = True
                geDataTable.Clear()
                With fm.Grid
                    Do While Not MyReader.EndOfData
                        Try
                            currentRow = MyReader.ReadFields()
                        Catch ex As FileIO.MalformedLineException
                            ' Lines the parser can't split are skipped rather than stopping the
                            ' import.
                            Continue Do
                        End Try
                        ' A row whose first field is empty ends the import, so a blank line stops
                        ' reading even if more rows follow.
                        If currentRow(0) = "" Then Exit Do

                        ' header1 is 0 only for the first good row. That row fills the mapper grid
                        ' with the raw header (column 0) and its mapped field name, or "N/A"
                        ' (column 1).
                        If header1 = 0 Then
                            For i = 0 To currentRow.Count - 1
                                fm.Grid.Rows.Add()
                                fm.Grid(0, fm.Grid.Rows.Count - 1).Value = UCase(currentRow(i))
                                'populate column 1 fieldname names
                                If fieldNames.ContainsKey(UCase(currentRow(i))) Then
                                    fm.Grid(1, fm.Grid.Rows.Count - 1).Value = UCase(currentRow(i))
                                Else
                                    fm.Grid(1, fm.Grid.Rows.Count - 1).Value = "N/A"
                                End If
                            Next
                            ' Shown modally. Whatever column 1 holds after the dialog closes is
                            ' what decides each column's Case for every later row.
                            fm.ShowDialog()
                            clearForm()
                            Application.DoEvents()

                        End If
                        Try
                            AirResource.Checked = True
                            State.Text = WingID
                            If savedAddress <> "" Then Deliveryinstructions.Text = savedAddress
                            Priority.Text = "Medium"
                            ' Only data rows fill the form. The header row just falls through to
                            ' the header1 increment.
                            If header1 > 0 Then
                                TargetSelector.SelectedIndex = -1
                                Dim fieldno As Integer = 0
                                Dim fieldValue As Integer = 0
                                For Each thisfield In currentRow
                                    ' Fields beyond the number of header columns have no mapping
                                    ' and are dropped.
                                    If fieldno >= fm.Grid.Rows.Count Then Exit For
                                    ' Looks up the grid's field name for this column position in
                                    ' fieldNames to pick the Case.
                                    fieldValue = fieldNames(fm.Grid(1, fieldno).Value)
                                    Select Case fieldValue
                                        Case 0
                                            ' Keeps only ASCII letters, digits, dashes and spaces.
                                            ' For example, "St. Mary's #2" becomes "St Marys 2",
                                            ' so the name can't carry an apostrophe into the query
                                            ' below.
                                            Dim newName As String = ""
                                            For i As Integer = 1 To Len(thisfield)
                                                Dim c As Integer = Asc(Mid(thisfield, i, 1))
                                                If c = 45 Then ' dash
                                                    newName += Mid(thisfield, i, 1)
                                                ElseIf c >= 48 And c <= 57 Then 'number
                                                    newName += Mid(thisfield, i, 1)
                                                ElseIf c >= 65 And c <= 90 Then ' UCase
                                                    newName += Mid(thisfield, i, 1)
                                                ElseIf c >= 97 And c <= 122 Then 'LCase
                                                    newName += Mid(thisfield, i, 1)
                                                ElseIf c = 32 Then ' spaces
                                                    newName += Mid(thisfield, i, 1)
                                                End If
                                            Next
                                            ' Counts existing Photo objects for this incident and
                                            ' wing whose v00 starts with the cleaned name. With 3
                                            ' matches the new target becomes "Name (3)".
                                            Dim dup As Integer = SQLquery("SELECT id FROM SituationObjects WHERE incident='" + fixTic(incident_Number) + "' AND wing='" + fixTic(WingID) + "' AND objType='Photo' AND v00 like '" + newName + "%'").Tables(0).Rows.Count
                                            If dup > 0 Then
                                                newName = newName + " (" + CStr(dup) + ")"
                                            End If

                                            pleaseWait.TextBox1.Text = "Processing: " + newName
                                            pleaseWait.TextBox1.Font = boldFont
                                            pleaseWait.TextBox1.Visible = True
                                            thisfield = newName
                                            TargetSelector.Items.Add(thisfield)
                                            TargetSelector.Text = thisfield
                                        Case 1 'air ground
                                            ' The match is exact and case-sensitive, so only
                                            ' "Ground" selects a ground resource and any other
                                            ' value means air.
                                            If thisfield.ToString = "Ground" Then
                                                GroundResource.Checked = True
                                            Else
                                                AirResource.Checked = True
                                            End If
                                        Case 2 'type
                                            Select Case thisfield
                                                Case "Photo"
                                                    Photo.Checked = True
                                                Case "Transport"
                                                    Transport.Checked = True
                                                Case "SAR"
                                                    SAR.Checked = True
                                                Case "Comm"
                                                    Comm.Checked = True
                                                Case "ImpactAssessment"
                                                    impactAssesssment.Checked = True
                                                ' Unrecognised types fall back to Photo.
                                                Case Else
                                                    Photo.Checked = True
                                            End Select


                                        Case 3 'latitude
                                            latDegrees.Text = convertGeoCoordinate(thisfield, True)
                                        Case 4 'longitude
                                            ' The absolute value is stored because the coordinates
                                            ' text always appends "W" to the longitude.
                                            longDegrees.Text = Math.Abs(convertGeoCoordinate(thisfield, True))
                                        Case 5 'priority
                                            Priority.Text = thisfield
                                        Case 6 'expected
                                            ' For the DEMO incident, every expected time is
                                            ' replaced by the incident date at 18:00. Values that
                                            ' aren't dates leave Desired unchanged.
                                            If incident_Number = "DEMO" Then
                                                thisfield = Format(Incident_Date, "MM/dd/yyyy 18:00")
                                            End If
                                            If Not IsDate(thisfield) Then

                                            Else
                                                Desired.Text = thisfield

                                            End If

                                        Case 7 'customer
                                            ' The typed customer is compared with what the
                                            ' selector reads back after assignment. If they
                                            ' differ, the name is kept in newCustomerName and the
                                            ' selector shows "New ...".
                                            Customerselector.Text = UCase(thisfield)
                                            If Not Customerselector.Text = UCase(thisfield) Then
                                                newCustomerName = thisfield
                                                Customerselector.Text = "New ..."

                                            Else
                                                newCustomerName = ""
                                            End If
                                        Case 8 'remarks
                                            ' Clearing the objective and running the selector
                                            ' handler reloads the template text. The remark is
                                            ' then prefixed, e.g. "Check roof. <template>". A
                                            ' non-empty saved objective replaces this after the
                                            ' row is done.
                                            objective.Text = ""
                                            objectiveSelector_SelectedIndexChanged(Nothing, Nothing)
                                            objective.Text = thisfield + ". " + objective.Text
                                        Case 9 'address
                                            Address.Text = thisfield

                                        Case 10 'city
                                            City.Text = thisfield

                                        Case 11 'state
                                            State.Text = thisfield

                                        Case 12 'sector
                                            Sector.Text = thisfield

                                    End Select
                                    fieldno += 1
                                Next


                                ' Runs the coordinate handler so the imported decimal degrees are
                                ' split into minutes and the coordinates text is built before
                                ' submission.
                                latDegrees_LostFocus(Nothing, Nothing)
                                deliverySelector_SelectedIndexChanged(Nothing, Nothing)

                                ' Pumps the message loop for about one second before submitting,
                                ' so pending UI work for this row runs first.
                                expectedTime = DateAdd(DateInterval.Second, 1, Now)
                                If savedAddress <> "" Then Deliveryinstructions.Text = savedAddress
                                If saveObjective <> "" Then objective.Text = saveObjective
                                While Now < expectedTime
                                    Application.DoEvents()
                                End While
                                ' Submits the filled form as one target request.
                                Button1_Click(Nothing, Nothing, False)
                                Application.DoEvents()
                            End If
                            ' Counts every row that reaches this point, including the header, so
                            ' the next row is treated as data.
                            header1 += 1
                        Catch ex As FileIO.MalformedLineException

                        End Try


                    Loop
                End With

            End Using
            pleaseWait.Dispose()
            boldFont.Dispose()
            TargetselectorLock = False
            Me.Enabled = True
            Me.WindowState = FormWindowState.Normal
            ' The collected message is shown once after all rows. Dismissing it with OK copies it
            ' to the clipboard.
            If photoQualMessage <> "" Then
                If MsgBox(photoQualMessage) = MsgBoxResult.Ok Then Clipboard.SetText(photoQualMessage)
            End If

            If ShowUpdateCSVAtEndToolStripMenuItem.Checked Then
                Dim fileNam As String
                Dim save As New SaveFileDialog
                save.Filter = "csv|*.csv"
                save.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                If save.ShowDialog = DialogResult.OK Then
                    fileNam = save.FileName
                    Try
                        ' Any existing file is deleted first, with failures ignored. The
                        ' StreamWriter below opens in append mode, so if the delete fails the
                        ' sheet is added to the end of the old file.
                        System.IO.File.Delete(fileNam)
                    Catch ex As Exception

                    End Try
                    Dim objWriter As New System.IO.StreamWriter(fileNam, True)
                    objWriter.Write(outputSheet)
                    objWriter.Close()
                    objWriter.Dispose()
                    ' Opens the written CSV with whatever program the system associates with it.
                    Process.Start(fileNam)
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs once per enable: it switches itself off before bringing the form to the front.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Records the focused control's text on entry. Each LostFocus handler compares against it to
    ''' decide whether the user changed the value.
    ''' </summary>
    Private Sub Contact_GotFocus(sender As Object, e As EventArgs) Handles Contact.GotFocus, Phone.GotFocus, eMail.GotFocus, Priority.GotFocus, Customerselector.GotFocus

        ' lastValue is shared by all five controls. It stays correct because only one control
        ' holds focus at a time and each entry overwrites it.
        lastValue = sender.text
    End Sub

    Private Sub Phone_LostFocus(sender As Object, e As EventArgs) Handles Phone.LostFocus

        ' Only a changed value is remembered, so tabbing through the field leaves lastPone as it
        ' was.
        If lastValue <> sender.text Then
            lastPone = sender.text
        End If
        Button1.Enabled = checkForButton1()
    End Sub

    Private Sub contact_LostFocus(sender As Object, e As EventArgs) Handles Contact.LostFocus

        If lastValue <> sender.text Then
            lastContact = sender.text
        End If
        Button1.Enabled = checkForButton1()
    End Sub

    Private Sub email_LostFocus(sender As Object, e As EventArgs) Handles eMail.LostFocus

        If lastValue <> sender.text Then
            lastEmail = sender.text
        End If
        Button1.Enabled = checkForButton1()
    End Sub


    Private Sub Priority_LostFocus(sender As Object, e As EventArgs) Handles Priority.LostFocus

        If lastValue <> sender.text Then
            lastPriority = sender.text
        End If
        Button1.Enabled = checkForButton1()
    End Sub

    Private Sub ClearFormToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearFormToolStripMenuItem.Click
        clearForm()


    End Sub

    Private Sub Customerselector_lostFocus(sender As Object, e As EventArgs) Handles Customerselector.LostFocus
        If lastValue <> sender.text Then
            lastCustomer = sender.text
        End If
        Button1.Enabled = checkForButton1()
    End Sub

    Private Sub SAR_CheckedChanged(sender As Object, e As EventArgs) Handles SAR.CheckedChanged
        ' SAR moves GroupBox7 into GroupBox6's place and shows it, clearing the grid number and
        ' section choices. If a chart is already chosen, its cell numbers are rebuilt before the
        ' "Grid" templates are loaded.
        If SAR.Checked Then
            GroupBox6.Visible = False
            GroupBox7.Left = GroupBox6.Left
            GroupBox7.Top = GroupBox6.Top

            GridNumber.Items.Clear()
            GridSection.SelectedIndex = -1
            If GridChart.Text <> "" Then GridChart_SelectedIndexChanged(Nothing, Nothing)
            GroupBox7.Visible = True
            fillObjectiveTemplates("Grid")
        Else
            GroupBox7.Visible = False
            GroupBox6.Visible = True
            fillObjectiveTemplates("Photo")
        End If

    End Sub

    Private Sub GridChart_SelectedIndexChanged(sender As Object, e As EventArgs) Handles GridChart.SelectedIndexChanged
        Dim x As DataRow
        GridNumber.Items.Clear()
        ' Reads the chart's bounds by ident and takes the first matching row.
        x = SQLquery("SELECT * FROM CHARTS WHERE ident='" + fixTic(GridChart.Text) + "'").Tables(0).Rows(0)
        Dim maxLat, minLat, maxLong, minLong As Double
        Dim MaxNumberWest As Integer
        Dim MaxNumberEast As Integer
        Dim widthEast As Double
        Dim widthWest As Double

        maxLat = x.Item("maxLat")
        minLat = x.Item("MinLat")
        maxLong = x.Item("maxLong")
        minLong = x.Item("minLong")
        ' Cells are a quarter degree on a side, so the count is (longitude span / 0.25) ×
        ' (latitude span / 0.25). For example, 2° by 1° gives 8 × 4 = 32 cells, listed as "001" to
        ' "032". Assigning the quotients to Integer rounds them.
        widthEast = maxLong - minLong
        widthWest = maxLat - minLat

        MaxNumberWest = widthEast / 0.25
        MaxNumberEast = widthWest / 0.25
        Dim MaxNumber As Integer
        MaxNumber = MaxNumberWest * MaxNumberEast

        For i = 1 To MaxNumber
            GridNumber.Items.Add(Format(i, "000"))
        Next
        'convert the chart and Number into a gps location
        If GridNumber.SelectedIndex >= 0 And GridChart.SelectedIndex >= 0 And GridSection.SelectedIndex >= 0 Then

            Dim cgLocation As SystemCommon1.Lat_Long
            cgLocation = SystemCommon1.GetGridLatLong(GridChart.Text + GridNumber.Text)
            latDegrees.Text = cgLocation.latitude
            latDegrees_LostFocus(Nothing, Nothing)
            longDegrees.Text = cgLocation.longitude
            latDegrees_LostFocus(Nothing, Nothing)
        End If


    End Sub

    Private Sub GridNumber_SelectedIndexChanged(sender As Object, e As EventArgs) Handles GridNumber.SelectedIndexChanged
        ' A location is computed only when chart, number and section are all selected. The section
        ' isn't part of the lookup key, which is the chart text followed by the number, e.g. "ABC"
        ' + "012".
        If GridNumber.SelectedIndex >= 0 And GridChart.SelectedIndex >= 0 And GridSection.SelectedIndex >= 0 Then
            Dim cgLocation As SystemCommon1.Lat_Long
            cgLocation = SystemCommon1.GetGridLatLong(GridChart.Text + GridNumber.Text)
            latDegrees.Text = cgLocation.latitude
            ' The coordinate handler runs after the latitude is set and again after the longitude,
            ' so the final coordinates text reflects both new values.
            latDegrees_LostFocus(Nothing, Nothing)
            longDegrees.Text = cgLocation.longitude
            latDegrees_LostFocus(Nothing, Nothing)
        End If
    End Sub

    Private Sub GridSection_SelectedIndexChanged(sender As Object, e As EventArgs) Handles GridSection.SelectedIndexChanged
        ' This does the same as the grid-number handler, so picking the section last still fills
        ' in the location.
        If GridNumber.SelectedIndex >= 0 And GridChart.SelectedIndex >= 0 And GridSection.SelectedIndex >= 0 Then
            Dim UTM As SystemCommon1.Lat_Long

            UTM = GetGridLatLong(GridChart.Text + GridNumber.Text)
            latDegrees.Text = UTM.latitude
            latDegrees_LostFocus(Nothing, Nothing)
            longDegrees.Text = UTM.longitude
            latDegrees_LostFocus(Nothing, Nothing)
        End If

    End Sub

End Class
