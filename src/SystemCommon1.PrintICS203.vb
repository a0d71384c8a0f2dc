' Produces a filled ICS 203 PDF for one facility and operational period and returns the file's
' path. The header fields come from mission-wide globals and the current user. Two queries against
' the ICS203 table then supply the preparer's own position and every leader and branch recorded
' for the period. Each row's mySection code is translated into one or two PDF field names in a
' Hashtable, which FillinForm.Main1 merges into the template stored beside the executable. The
' output path is fixed within the folder chosen from the mission date, so any earlier file there
' is deleted before generation, and the finished file can be opened straight away.
Imports System.IO
Partial Module SystemCommon1
    ''' <summary>
    ''' facility both filters the rows and appears in the incident name. MsnDate picks the output
    ''' folder and is the start of the operational period. With showFlag False the PDF is built
    ''' without being opened, and the path is still returned.
    ''' </summary>
    Public Function printICS203(ByVal facility As String, ByVal MsnDate As Date, ByVal msnNumber As String, Optional ByVal showFlag As Boolean = True) As String
        Dim dt As DataSet
        Dim dr As DataRow
        Dim icsFileName As String
        ' Keys must match the template's form field names exactly, spaces and numbering included.
        ' Hashtable.Add throws ArgumentException when a key is already present, which is why every
        ' row-driven Add below sits in its own Try.
        Dim pp As New Hashtable
        Dim fillin As New FillinForm

        ' The file name is constant, so every call that resolves to the same folder writes to the
        ' same ICS203.pdf path.
        icsFileName = BuildTargetPDFfolder(MsnDate)
        icsFileName &= "\" & "ICS203.pdf"
        ' Removes the previous output so that a stale form is not left at the path that is
        ' returned and opened below.
        If File.Exists(icsFileName) Then File.Delete(icsFileName)

        ' Adding zero hours leaves the value unchanged, so startDate equals MsnDate and keeps its
        ' time of day.
        Dim startDate As Date = DateAdd(DateInterval.Hour, 0, MsnDate)
        ' The period end is the start plus opPeriodHours. For example, a start of 08:00 with 12
        ' hours gives 20:00 the same day, and with 24 hours DateTo falls on the next day at 08:00.
        Dim stopDate As Date = DateAdd(DateInterval.Hour, opPeriodHours, startDate)

        ' Two spaces separate the mission name from the facility in parentheses, so "Flood" and
        ' "North" give "Flood  (North)".
        pp.Add("1 Incident Name", myMissionName & "  (" & facility & ")")
        ' In a .NET custom format the "/" and ":" are replaced by the current culture's date and
        ' time separators. "HH" gives a 24-hour clock.
        pp.Add("DateFrom", Format(startDate, "MM/dd/yyyy"))
        pp.Add("TimeFrom", Format(startDate, "HH:mm"))
        pp.Add("DateTo", Format(stopDate, "MM/dd/yyyy"))
        pp.Add("TimeTo", Format(stopDate, "HH:mm"))
        ' user_name also fills "PreparedBy" further down, so the form shows the preparer in two
        ' fields.
        pp.Add("9 Prepared by Name", user_name)

        ' This query selects only the row whose leader is the current user, to find that user's
        ' own section code. It matches on Incident_Date, whereas the roster query below matches on
        ' startDate. Each string value is passed through fixTic before being placed between single
        ' quotes.
        dt = SQLquery("Select mySection FROM ICS203 WHERE facility='" & fixTic(facility) & "' AND leader='" & fixTic(user_name) & "' AND incident='" & fixTic(myMissionName) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' AND unitType='ICS203'")
        If dataEOF(dt) = False Then
            ' Only the first returned row is used, and Item(0) is the mySection column. The value
            ' goes in as a raw Object. This Add is not wrapped in a Try, but it runs at most once
            ' and its key is not reused elsewhere.
            pp.Add("PositionTitle", dt.Tables(0).Rows(0).Item(0))
        End If

        ' The stamp is the moment of generation, not the period start. The format gives a
        ' two-digit day, the full month name, a four-digit year, four spaces, then 24-hour time.
        pp.Add("DateTime", Format(Now, "dd MMMM yyyy    HH:mm"))
        ' This query returns every leader and branch recorded for the facility, incident and
        ' period start, whoever entered them. It is not limited to the current user.
        dt = SQLquery("SELECT leader, mysection, branch FROM ICS203 WHERE facility='" & fixTic(facility) & "' AND incident='" & fixTic(myMissionName) & "' AND incidentDate='" & MYSQLdate(startDate) & "' AND unitType='ICS203'")
        If dataEOF(dt) = False Then
            ' Rows are handled in the order the query returns them. That order decides which row
            ' wins whenever two rows map to the same field.
            For Each dr In dt.Tables(0).Rows
                ' The section code chooses the target field or fields. A row whose code matches
                ' none of the Case lists adds nothing to the form.
                Select Case dr.Item("mySection").ToString
                    ' Several codes share one key here. Only the first such row fills "ICUCs",
                    ' because later Adds hit the duplicate key and the Catch discards them.
                    Case "IC", "IC3", "IC2", "IC1"
                        ' Each Try makes a failed Add, such as a repeated section code, skip only
                        ' that field while the loop carries on with the next row.
                        Try
                            pp.Add("ICUCs", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    ' Unified-command entries fill two parallel rows: the leader's name on the
                    ' commanders row and the branch text on the matching ICUCs row. UC1 uses row 2
                    ' and row 1, and UC2 uses row 3 and row 2. ToString turns a DBNull column into
                    ' an empty string instead of passing the DBNull object to the form.
                    Case "UC1"
                        Try
                            pp.Add("3 Incident Commanders and Command StaffRow2", dr.Item("leader").ToString)
                        Catch ex As Exception

                        End Try
                        Try
                            pp.Add("ICUCsRow1", dr.Item("branch").ToString)
                        Catch ex As Exception

                        End Try
                    Case "UC2"
                        Try
                            pp.Add("3 Incident Commanders and Command StaffRow3", dr.Item("leader").ToString)
                        Catch ex As Exception

                        End Try
                        Try
                            pp.Add("ICUCsRow2", dr.Item("branch").ToString)
                        Catch ex As Exception

                        End Try
                    Case "ICD"
                        Try
                            pp.Add("Deputy_2", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    ' SO and MSO compete for the single "Safety Officer" field, and whichever row
                    ' comes first is kept.
                    Case "SO", "MSO"
                        Try
                            pp.Add("Safety Officer", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    Case "PIO"
                        Try
                            pp.Add("Public Info Officer", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    Case "LO"
                        Try
                            pp.Add("Liaison Officer", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    ' AR1 to AR6 each fill a numbered pair of fields, the name and the agency or
                    ' organization, with the row number taken from the code's digit.
                    Case "AR1"
                        Try
                            pp.Add("NameRow1", dr.Item("leader").ToString)
                        Catch ex As Exception

                        End Try
                        Try
                            pp.Add("AgencyOrganizationRow1", dr.Item("branch").ToString)
                        Catch ex As Exception

                        End Try
                    Case "AR2"
                        Try
                            pp.Add("NameRow2", dr.Item("leader").ToString)
                        Catch ex As Exception

                        End Try
                        Try
                            pp.Add("AgencyOrganizationRow2", dr.Item("branch").ToString)
                        Catch ex As Exception

                        End Try
                    Case "AR3"
                        Try
                            pp.Add("NameRow3", dr.Item("leader").ToString)
                        Catch ex As Exception

                        End Try
                        Try
                            pp.Add("AgencyOrganizationRow3", dr.Item("branch").ToString)
                        Catch ex As Exception

                        End Try
                    Case "AR4"
                        Try
                            pp.Add("NameRow4", dr.Item("leader").ToString)
                        Catch ex As Exception

                        End Try
                        Try
                            pp.Add("AgencyOrganizationRow4", dr.Item("branch").ToString)
                        Catch ex As Exception

                        End Try
                    Case "AR5"
                        Try
                            pp.Add("NameRow5", dr.Item("leader").ToString)
                        Catch ex As Exception

                        End Try
                        Try
                            pp.Add("AgencyOrganizationRow5", dr.Item("branch").ToString)
                        Catch ex As Exception

                        End Try
                    Case "AR6"
                        Try
                            pp.Add("NameRow6", dr.Item("leader").ToString)
                        Catch ex As Exception

                        End Try
                        Try
                            pp.Add("AgencyOrganizationRow6", dr.Item("branch").ToString)
                        Catch ex As Exception

                        End Try
                    Case "PSC"
                        Try
                            pp.Add("Chief_2", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    Case "DPSC"
                        Try
                            pp.Add("Deputy_5", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    Case "RU"
                        Try
                            pp.Add("Resources Unit", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    Case "SU"
                        Try
                            pp.Add("Situation Unit", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    Case "DU"
                        Try
                            pp.Add("Documentation Unit", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    Case "DMU"
                        Try
                            pp.Add("Demobilization Unit", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    ' TS1 fills only the "Technical Specialists" field with the leader's name. TS2
                    ' to TS4 instead place the leader on Planning Section rows 8 to 10 and the
                    ' branch on Technical Specialists rows 1 to 3.
                    Case "TS1"
                        Try
                            pp.Add("Technical Specialists", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    Case "TS2"
                        Try
                            pp.Add("5 Planning SectionRow8", dr.Item("leader").ToString)
                        Catch ex As Exception

                        End Try
                        Try
                            pp.Add("Technical SpecialistsRow1", dr.Item("branch").ToString)
                        Catch ex As Exception

                        End Try
                    Case "TS3"
                        Try
                            pp.Add("5 Planning SectionRow9", dr.Item("leader").ToString)
                        Catch ex As Exception

                        End Try
                        Try
                            pp.Add("Technical SpecialistsRow2", dr.Item("branch").ToString)
                        Catch ex As Exception

                        End Try
                    Case "TS4"
                        Try
                            pp.Add("5 Planning SectionRow10", dr.Item("leader").ToString)
                        Catch ex As Exception

                        End Try
                        Try
                            pp.Add("Technical SpecialistsRow3", dr.Item("branch").ToString)
                        Catch ex As Exception

                        End Try
                    Case "LSC"
                        Try
                            pp.Add("Chief_3", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    Case "DLSC"
                        Try
                            pp.Add("Deputy_7", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    ' For SB1 the form field takes the branch column, not the leader. This lets
                    ' the branch name act as a label, with the director and units filled by the
                    ' SB1-prefixed codes that follow.
                    Case "SB1"
                        Try
                            pp.Add("Support Branch", dr.Item("branch"))
                        Catch ex As Exception

                        End Try
                    Case "SB1DIR"
                        Try
                            pp.Add("Director", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    Case "SB1SU"
                        Try
                            pp.Add("Supply Unit", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    Case "SB1FU"
                        Try
                            pp.Add("Facilities Unit", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    Case "SB1GU"
                        Try
                            pp.Add("Ground Support Unit", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    ' SB2 follows the same pattern as SB1, with its branch text as the label and
                    ' the SB2-prefixed codes supplying the people.
                    Case "SB2"
                        Try
                            pp.Add("Service Branch", dr.Item("branch"))
                        Catch ex As Exception

                        End Try
                    Case "SB2DIR"
                        Try
                            pp.Add("Director_2", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    ' SB2COM and CUL both target "Communications Unit", so only the first of them
                    ' in row order appears.
                    Case "SB2COM", "CUL"
                        Try
                            pp.Add("Communications Unit", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    Case "SB2MU"
                        Try
                            pp.Add("Medical Unit", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    Case "SB2FU"
                        Try
                            pp.Add("Food Unit", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    Case "OSC"
                        Try
                            pp.Add("6 Logistics Section", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    Case "DOSC"
                        Try
                            pp.Add("Deputy_6", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    ' OSCP1 stores the leader under "OSCP1" and the branch text under
                    ' "OSCP1label", so one row fills both a name field and its caption.
                    Case "OSCP1"
                        Try
                            pp.Add("OSCP1", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                        Try
                            pp.Add("OSCP1label", dr.Item("branch").ToString)
                        Catch ex As Exception

                        End Try
                    Case "STGM"
                        Try
                            pp.Add("STGM", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    ' OPB1 and GBD share the "OPB1" field, and the first row returned wins.
                    Case "OPB1", "GBD"
                        Try
                            pp.Add("OPB1", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    Case "OBD1"
                        Try
                            pp.Add("OBD1", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    ' Each DG code fills a name field with the same key as the code, plus a
                    ' companion field for the branch text. DG1 to DG5 appear in this first group.
                    Case "DG1"
                        Try
                            pp.Add("DG1", dr.Item("leader").ToString)
                        Catch ex As Exception

                        End Try
                        Try
                            pp.Add("DG1label", dr.Item("branch").ToString)
                        Catch ex As Exception

                        End Try
                    Case "DG2"
                        Try
                            pp.Add("DG2", dr.Item("leader").ToString)
                        Catch ex As Exception

                        End Try
                        Try
                            pp.Add("DG2label", dr.Item("branch").ToString)
                        Catch ex As Exception

                        End Try
                    Case "DG3"
                        Try
                            pp.Add("DG3", dr.Item("leader").ToString)
                        Catch ex As Exception

                        End Try
                        Try
                            pp.Add("DG3label", dr.Item("branch").ToString)
                        Catch ex As Exception

                        End Try
                    Case "DG4"
                        Try
                            pp.Add("DG4", dr.Item("leader").ToString)
                        Catch ex As Exception

                        End Try
                        Try
                            pp.Add("DG4abel", dr.Item("branch").ToString)
                        Catch ex As Exception

                        End Try
                    Case "DG5"
                        Try
                            pp.Add("DG5", dr.Item("leader").ToString)
                        Catch ex As Exception

                        End Try
                        Try
                            pp.Add("DG5label", dr.Item("branch").ToString)
                        Catch ex As Exception

                        End Try
                    ' The OPB2, ODB2 and DOBD2 entries, together with DG6 to DG10, repeat the
                    ' single-field and name-plus-label patterns used by the first group.
                    Case "OPB2"
                        Try
                            pp.Add("Branch_2", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    Case "ODB2"
                        Try
                            pp.Add("ODB2", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    Case "DOBD2"
                        Try
                            pp.Add("DOBD2", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    Case "DG6"
                        Try
                            pp.Add("DG6", dr.Item("leader").ToString)
                        Catch ex As Exception

                        End Try
                        Try
                            pp.Add("DG6label", dr.Item("branch").ToString)
                        Catch ex As Exception

                        End Try
                    Case "DG7"
                        Try
                            pp.Add("DG7", dr.Item("leader").ToString)
                        Catch ex As Exception

                        End Try
                        Try
                            pp.Add("DG7label", dr.Item("branch").ToString)
                        Catch ex As Exception

                        End Try
                    Case "DG8"
                        Try
                            pp.Add("DG8", dr.Item("leader").ToString)
                        Catch ex As Exception

                        End Try
                        Try
                            pp.Add("DG8label", dr.Item("branch").ToString)
                        Catch ex As Exception

                        End Try
                    Case "DG9"
                        Try
                            pp.Add("DG9", dr.Item("leader").ToString)
                        Catch ex As Exception

                        End Try
                        Try
                            pp.Add("DG9abel", dr.Item("branch").ToString)
                        Catch ex As Exception

                        End Try
                    Case "DG10"
                        Try
                            pp.Add("DG10", dr.Item("leader").ToString)
                        Catch ex As Exception

                        End Try
                        Try
                            pp.Add("DG10label", dr.Item("branch").ToString)
                        Catch ex As Exception

                        End Try
                    ' The OPB3 block and DG11 to DG15 follow the same arrangement again, writing
                    ' to their own keys.
                    Case "OPB3"
                        Try
                            pp.Add("Branch_3", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    Case "OBD3"
                        Try
                            pp.Add("ODB3", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    Case "DOBD3"
                        Try
                            pp.Add("DOBD3", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    Case "DG11"
                        Try
                            pp.Add("DG11", dr.Item("leader").ToString)
                        Catch ex As Exception

                        End Try
                        Try
                            pp.Add("DG11label", dr.Item("branch").ToString)
                        Catch ex As Exception

                        End Try
                    Case "DG12"
                        Try
                            pp.Add("DG12", dr.Item("leader").ToString)
                        Catch ex As Exception

                        End Try
                        Try
                            pp.Add("DG12label", dr.Item("branch").ToString)
                        Catch ex As Exception

                        End Try
                    Case "DG13"
                        Try
                            pp.Add("DG13", dr.Item("leader").ToString)
                        Catch ex As Exception

                        End Try
                        Try
                            pp.Add("DG13label", dr.Item("branch").ToString)
                        Catch ex As Exception

                        End Try
                    Case "DG14"
                        Try
                            pp.Add("DG14", dr.Item("leader").ToString)
                        Catch ex As Exception

                        End Try
                        Try
                            pp.Add("DG14abel", dr.Item("branch").ToString)
                        Catch ex As Exception

                        End Try
                    Case "DG15"
                        Try
                            pp.Add("DG15", dr.Item("leader").ToString)
                        Catch ex As Exception

                        End Try
                        Try
                            pp.Add("DG15label", dr.Item("branch").ToString)
                        Catch ex As Exception

                        End Try
                    ' AOBD takes only a name. AOBD1 and AOBD2 each take a name plus a label drawn
                    ' from the branch column.
                    Case "AOBD"
                        Try
                            pp.Add("AOBD", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    Case "AOBD1"
                        Try
                            pp.Add("AOBD1", dr.Item("leader").ToString)
                        Catch ex As Exception

                        End Try
                        Try
                            pp.Add("AOBD1label", dr.Item("branch").ToString)
                        Catch ex As Exception

                        End Try
                    Case "AOBD2"
                        Try
                            pp.Add("AOBD2", dr.Item("leader").ToString)
                        Catch ex As Exception

                        End Try
                        Try
                            pp.Add("AOBD2label", dr.Item("branch").ToString)
                        Catch ex As Exception

                        End Try
                    ' The remaining cases each fill a single field with the leader's name.
                    Case "FASC"
                        Try
                            pp.Add("Chief_4", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    Case "DFASC"
                        Try
                            pp.Add("Deputy_8", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    Case "TU"
                        Try
                            pp.Add("Time Unit", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    Case "PU"
                        Try
                            pp.Add("Procurement Unit", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    Case "CCU"
                        Try
                            pp.Add("CompClaims Unit", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                    Case "CU"
                        Try
                            pp.Add("Cost Unit", dr.Item("leader"))
                        Catch ex As Exception

                        End Try
                End Select




            Next
        End If

        ' Added after the loop without a Try. This is safe only as long as no Case above ever
        ' writes the "PreparedBy" key.
        pp.Add("PreparedBy", user_name)
        Dim noTitle As String = ""
        If noTitle <> "" Then
            pp.Add("Title", noTitle)
        End If

        ' Main1 receives the field map, the template that sits in the application's startup
        ' folder, and the output path prepared at the top. The file that is opened and returned is
        ' whatever it writes to icsFileName.
        fillin.Main1(pp, Application.StartupPath & "\ICS203 Template.pdf", icsFileName)
        pp.Clear()
        ' Process.Start is given the PDF path rather than an executable, so the system opens it
        ' with whichever program is associated with PDF files.
        If showFlag Then System.Diagnostics.Process.Start(icsFileName)
        ' The path is returned whether or not the file was opened, so callers can use the
        ' generated form afterwards.
        Return icsFileName
    End Function

End Module
