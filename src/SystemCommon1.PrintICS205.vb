' Fills PDF forms from database rows: ICS 205 by fid, and CAPF 109 by incident and sortie. Each
' builder collects header fields, then any child rows, into one Hashtable keyed by PDF field name.
' It passes that table, a blank template from the application folder and an output path to
' FillinForm.Main1. Any existing output file is deleted first, and the result can be opened in the
' default PDF viewer. A small helper turns '|' and '^' back into angle brackets.
Partial Module SystemCommon1

    ''' <summary>
    ''' Returns the output PDF path. The function's own result variable also serves as that path for
    ''' the delete, fill and open steps below. It stays empty when no ICS205 header row matches fid.
    ''' </summary>
    Function PrintICS205(facility As String, myIncident As String, fid As String, Optional showPDF As Boolean = True) As String
        PrintICS205 = ""

        Dim strAppFolder As String = Application.StartupPath
        ' The blank ICS 205 template must sit in the same folder as the executable.
        Dim strFormFolder As String = strAppFolder & "\ics_forms_205.pdf"

        Dim myUTime As Date = Now.ToUniversalTime

        Dim rs As DataSet
        Dim irw As DataRow

        Dim myValues As New Hashtable

        Try
            rs = SQLquery("SELECT * FROM ICS205 WHERE fid='" & fixTic(fid) & "'")
            If dataEOF(rs) = False Then
                irw = rs.Tables(0).Rows(0)
                'initial hashtable

                For Each irw In rs.Tables(0).Rows
                    ' The output path is rebuilt for each header row from that row's periodStart
                    ' folder and facility name, so the last row read decides where the PDF is
                    ' written.
                    PrintICS205 = BuildTargetPDFfolder(irw("periodStart").ToString) & "\ICS205-" & irw("facility") & ".pdf" 'for now
                    myValues.Add("1 Incident Name", irw("incident").ToString)

                    ' The start and end of the operational period are each split into separate
                    ' date and time fields; for example, a periodEnd at 7:30 PM gives "19:30" in
                    ' the "Time To" field.
                    myValues.Add("3 Operational Period Date From Date", Format(CDate(irw("periodStart")), "MM/dd/yyyy"))
                    myValues.Add("3 Operational Period Date From Date To", Format(CDate(irw("periodEnd")), "MM/dd/yyyy"))
                    myValues.Add("3 Operational Period Date From Time From", Format(CDate(irw("periodStart")), "HH:mm"))
                    myValues.Add("3 Operational Period Time To", Format(CDate(irw("periodEnd")), "HH:mm"))

                    ' The prepared date and time use the current UTC clock. "Z" is not a date
                    ' format specifier, so it appears literally, as in "14:05 Z".
                    myValues.Add("2 DateTime Prepared Date", Format(Now.ToUniversalTime, "MM/dd/yyyy"))
                    myValues.Add("2 DateTime Prepared Time", Format(Now.ToUniversalTime, "HH:mm Z"))
                    myValues.Add("Name", irw("author").ToString) 'prepared by

                    ' This entry stores the Date value itself rather than a formatted string,
                    ' unlike the other date fields.
                    myValues.Add("DateTime", Now.ToUniversalTime)
                    myValues.Add("Facility", "Facility: " & irw("facility").ToString)
                    myValues.Add("Special instructions", irw("specialinstructions").ToString)

                Next

            End If
            ' Each detail row fills eight numbered fields. z is incremented before use, so the
            ' first row fills "GeoAreaRow1", "frequency1" and so on, and the third row fills
            ' "...3".
            rs = SQLquery("SELECT * FROM ICS205detail WHERE fid='" & fixTic(fid) & "'")
            If dataEOF(rs) = False Then
                Dim z As Integer = 0
                For Each irw In rs.Tables(0).Rows
                    z += 1
                    myValues.Add("GeoAreaRow" & z, irw("GeoAreaRow").ToString)
                    myValues.Add("FunctionRow" & z, irw("FunctionRow").ToString)
                    myValues.Add("AssignmentRow" & z, irw("AssignmentRow").ToString)
                    myValues.Add("Zone" & z, irw("Zone").ToString)
                    myValues.Add("frequency" & z, irw("frequency").ToString)
                    myValues.Add("Mode" & z, irw("Mode").ToString)
                    myValues.Add("AltNameRow" & z, irw("AltNameRow").ToString)
                    myValues.Add("RemarksRow" & z, irw("RemarksRow").ToString)
                Next
            End If

            Dim myFill As New FillinForm

            ' Any previous PDF at the target path is removed so that the fill writes a fresh file.
            If System.IO.File.Exists(PrintICS205) Then
                System.IO.File.Delete(PrintICS205)
            End If

            myFill.Main1(myValues, strFormFolder, PrintICS205)
            If showPDF = True Then
                ' Process.Start on a .pdf path opens it with the shell's default PDF application.
                Process.Start(PrintICS205)
            End If

        Catch ex As Exception
            ' Any failure in querying, filling or opening is shown in a message box instead of
            ' being thrown. The caller still receives whatever path was set before the failure.
            MsgBox(ex.Message, vbOKOnly, "Print Error")
        End Try

    End Function
    ''' <summary>
    ''' Returns the path of the filled CAPF 109 PDF, or Nothing if an exception occurred before the
    ''' final assignment.
    ''' </summary>
    Function Print109(myMission As String, sortie As String, Optional showPDF As Boolean = True) As String

        'print a 109 form
        Dim filename As String = BuildTargetPDFfolder(Incident_Date) & "\CAPF109_" & sortie & ".pdf"

        Dim rs As DataSet
        Dim irw As DataRow

        Dim values As New Hashtable
        Dim hashFDF As New FillinForm

        Try
            ' Only the first matching header row is used for the single-valued form fields.
            rs = SQLquery("SELECT * FROM CAPF109 WHERE incident='" & fixTic(myMission) & "' AND sortie='" & fixTic(sortie) & "'")
            If dataEOF(rs) = False Then

                irw = rs.Tables(0).Rows(0)
                'initial hashtable
                values.Add("MissionNumber", expandIncident(myMission))
                values.Add("MissionBase", irw("Base").ToString)
                values.Add("LeaderName", irw("name_1").ToString)
                values.Add("Date", Format(CDate(irw("IncidentDate")), "MM/dd/yyyy"))
                values.Add("LeaderCall", irw("radio_call").ToString)
                values.Add("Destination", irw("destination").ToString)
                values.Add("PrimaryAssignment", irw("primaryAssignment").ToString)
                values.Add("VHFFreq", irw("briefCommunications").ToString)
                values.Add("Sortie", sortie)
                values.Add("ShortName", irw("shortDesc").ToString)
                values.Add("BaseCall", irw("MBcall").ToString)
                values.Add("BasePhone", irw("MBphone").ToString)
                values.Add("RestrictedAreas", irw("Restricted").ToString)
                values.Add("aircraftGrid", irw("AC").ToString)
                values.Add("TargetActions", irw("Action").ToString)
                values.Add("OtherAgencies", irw("Agency").ToString)
                values.Add("CurrentWeather", irw("Weather").ToString)
                values.Add("Other", irw("Other").ToString)
                values.Add("GridNumbers", irw("alternateAssignment").ToString)

                ' The empty-string tests skip blank and null columns, because DBNull.ToString
                ' gives "". Filled times are converted to local time and printed time-first, for
                ' example "14:05 06/30/2021" style "HH:mm MM/dd/yyyy".
                If irw("etd").ToString <> "" Then values.Add("ETD", Format(CDate(irw("etd")).ToLocalTime, "HH:mm MM/dd/yyyy"))
                If irw("departure").ToString <> "" Then values.Add("ATD", Format(CDate(irw("departure")).ToLocalTime, "HH:mm MM/dd/yyyy"))
                If irw("eta").ToString <> "" Then values.Add("ETA", Format(CDate(irw("eta")).ToLocalTime, "HH:mm MM/dd/yyyy"))
                If irw("ata").ToString <> "" Then values.Add("ATA", Format(CDate(irw("ata")).ToLocalTime, "HH:mm MM/dd/yyyy"))
                If irw("TimeDebrief").ToString <> "" Then values.Add("DebriefTime", Format(CDate(irw("timeDebrief")).ToLocalTime, "HH:mm MM/dd/yyyy"))

                values.Add("BriefingOfficer", irw("BrieferName").ToString)
                values.Add("Remarks", irw("Remarks").ToString)
                values.Add("Debriefer", irw("debriefer").ToString)

                ' Each Select marks one checkbox-style field with "X" by matching the stored text
                ' exactly. A value that matches no Case leaves every box in that group empty.
                Select Case irw("Clouds").ToString
                    Case "Clear"
                        values.Add("Clear", "X")
                    Case "Scattered"
                        values.Add("Scattered", "X")
                    Case "Broken"
                        values.Add("Broken", "X")
                    Case "Overcast"
                        values.Add("Overcast", "X")
                End Select

                ' The precipitation "Scattered" box uses the key "Scattered_2" because the cloud
                ' group may already have added "Scattered", and Hashtable.Add throws on a key that
                ' is already present.
                Select Case irw("Precipation").ToString
                    Case "None"
                        values.Add("None", "X")
                    Case "Rain"
                        values.Add("Rain", "X")
                    Case "Scattered"
                        values.Add("Scattered_2", "X")
                    Case "Snow"
                        values.Add("Snow", "X")
                End Select

                Select Case irw("LightConditions").ToString
                    Case "Bright"
                        values.Add("Bright", "X")
                    Case "Dull"
                        values.Add("Dull", "X")
                    Case "Near Dark"
                        ' For "Near Dark" and "Night", the mark also carries the Moon column's
                        ' text, for example "X  -  " followed by the moon value.
                        values.Add("NearDark", "X  -  " & irw("Moon"))
                    Case "Night"
                        values.Add("Moon", "X  -  " & irw("Moon"))
                End Select

                Select Case irw("Visibility").ToString
                    Case "> 10 Miles"
                        values.Add("10mile", "X")
                    Case "> 5 Miles"
                        values.Add("5mile", "X")
                    Case "< 1 Mile"
                        values.Add("1mile", "X")
                End Select

                Select Case irw("terrain").ToString
                    Case "Flat"
                        values.Add("Flat", "X")
                    Case "Rolling Hills"
                        values.Add("RollingHills", "X")
                    Case "Rugged Hills"
                        values.Add("RuggedHills", "X")
                    Case "Mountains"
                        values.Add("Mtns", "X")
                End Select


                Select Case irw("GroundCover").ToString
                    Case "Open"
                        values.Add("Open", "X")
                    Case "Moderate"
                        values.Add("Moderate", "X")
                    Case "Heavy"
                        values.Add("Heavy", "X")
                    Case "Other"
                        values.Add("OtherCover", "X")
                End Select

                Select Case irw("WindSpeed").ToString
                    Case "Calm"
                        values.Add("Calm", "X")
                    Case "< 10 MPH"
                        values.Add("10mph", "X")
                    Case "< 20 MPH"
                        values.Add("20mph", "X")
                    Case "< 30 MPH"
                        values.Add("30mph", "X")
                End Select

            End If
            ' Every vehicle row is merged into one multi-line text per column, one line per
            ' vehicle, so each column fills a single form field.
            rs = SQLquery("SELECT * FROM CAPF109_vehicles WHERE incident='" & fixTic(myMission) & "' AND sortie='" & fixTic(sortie) & "'")
            If dataEOF(rs) = False Then
                Dim myMake As String = ""
                Dim myModel As String = ""
                Dim myLicense As String = ""
                Dim myStart As String = ""
                Dim myEnd As String = ""
                Dim myIDs As String = ""
                For Each irw In rs.Tables(0).Rows
                    If irw("make").ToString <> "" Then
                        If myMake = "" Then
                            myMake = irw("make").ToString
                        Else
                            myMake &= vbCrLf & irw("make").ToString
                        End If
                    Else
                        myMake &= vbCrLf
                    End If
                    If irw("model").ToString <> "" Then
                        If myModel = "" Then
                            myModel = irw("model").ToString
                        Else
                            myModel &= vbCrLf & irw("model").ToString
                        End If
                    Else
                        myModel &= vbCrLf
                    End If
                    If irw("vehCAP").ToString <> "" Then
                        If myLicense = "" Then
                            myLicense = irw("vehCAP").ToString
                        Else
                            myLicense &= vbCrLf & irw("vehCAP").ToString
                        End If
                    Else
                        myLicense &= vbCrLf
                    End If
                    If irw("vehID").ToString <> "" Then
                        If myIDs = "" Then
                            myIDs = irw("vehID").ToString
                        Else
                            myIDs &= ", " & irw("vehID").ToString
                        End If
                    Else
                        ' Vehicle IDs are joined with ", " on one line rather than with line
                        ' breaks.
                        myIDs &= ", "
                    End If
                    If irw("startingOdometer").ToString <> "" Then
                        If myStart = "" Then
                            myStart = irw("startingOdometer").ToString
                        Else
                            myStart &= vbCrLf & irw("startingOdometer").ToString
                        End If
                    Else
                        myStart &= vbCrLf
                    End If
                    If irw("endingOdometer").ToString <> "" Then
                        If myEnd = "" Then
                            myEnd = irw("endingOdometer").ToString
                        Else
                            myEnd &= vbCrLf & irw("endingOdometer").ToString
                        End If
                    Else
                        myEnd &= vbCrLf
                    End If

                Next
                values.Add("Make", myMake)
                values.Add("Type", myModel)
                values.Add("License", myLicense)
                values.Add("StartMileage", myStart)
                values.Add("EndingMileage", myEnd)
                values.Add("VehID", myIDs)
            End If
            'members
            rs = SQLquery("SELECT * FROM capf109_manifest WHERE incident='" & fixTic(myMission) & "' AND sortie='" & fixTic(sortie) & "'")
            ' Each manifest row fills "MemberRow" and "QualRow" fields numbered from 1 in row
            ' order.
            If dataEOF(rs) = False Then
                Dim z As Integer = 1
                For Each irw In rs.Tables(0).Rows
                    values.Add("MemberRow" & z, irw("MbrName").ToString)
                    values.Add("QualRow" & z, irw("MbrDuty").ToString)
                    ' A member with duty "GTL" replaces the header's leader name, and the last GTL
                    ' row wins. ContainsKey is checked because the header row may be missing, and
                    ' Add would throw if the key already existed.
                    If irw("MbrDuty").ToString = "GTL" Then
                        If values.ContainsKey("LeaderName") = False Then
                            values.Add("LeaderName", irw("mbrName").ToString)
                        Else
                            values("LeaderName") = irw("mbrName").ToString
                        End If
                    End If
                    z += 1
                Next
            End If
            ' The output path is rebuilt from the form's formatted "Date" value rather than from
            ' the earlier filename variable, so the header row's IncidentDate decides the folder.
            Dim myFile As String = BuildTargetPDFfolder(values("Date")) & "\CAPF109_" & sortie & ".pdf"
            If System.IO.File.Exists(myFile) Then
                System.IO.File.Delete(myFile)
            End If
            ' The blank CAPF 109 template is read from the executable's folder.
            hashFDF.Main1(values, Application.StartupPath & "\CAPF109.pdf", myFile)

            If showPDF = True Then
                Process.Start(myFile)
            End If
            ' This is reached only after filling and any launch have succeeded.
            Print109 = myFile
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly, "Print Error")
        End Try

    End Function
    Function UnfixXML(xString As String) As String

        ' Every '|' becomes '<' and every '^' becomes '>', so "|tag^" becomes "<tag>". Other
        ' characters pass through unchanged.
        UnfixXML = xString.Replace("|", "<").Replace("^", ">")

    End Function
End Module
