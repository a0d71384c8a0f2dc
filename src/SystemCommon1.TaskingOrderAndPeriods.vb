' Builds mission paperwork and keeps mission data consistent. It fills a tasking-order PDF from a
' Taskings row, the latest ICS procedures and a CAPF104 row, renames an incident across many
' tables, and works out operational-period boundaries from a reference time. It also holds small
' helpers that convert bit and checkbox values, clean file names and format exception text.
' Several routines read shared module state instead of their arguments, including Incident_Date,
' opPeriodHours, WingID, incident_Number, myMissionName and thisBaseName.
Imports System.IO
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.ComponentModel
Imports System.Data.SqlTypes
Imports FlightRadar


Partial Module SystemCommon1

    ''' <summary>
    ''' Collects form values into a Hashtable keyed by PDF field name, first from Taskings, then
    ''' from CAPF104, then hands that table, the template in the startup folder and the target path
    ''' to FillinForm.Main1. If neither query finds a row, the table is empty and the form is still
    ''' written. Hashtable.Add throws on a repeated key, so each key is added at most once per
    ''' source.
    ''' </summary>
    Public Function PrintPDFTaskingOrder(shortname As String, incident As String, Optional showPDF As Boolean = True) As String
        Dim rst As DataSet
        Dim rec As DataRow
        Dim myValue As String
        Dim outputFields As New Collections.Hashtable

        'First, get from Taskings
        rst = SQLquery("SELECT instructions, description, deliverables, hazards, contingencies, safety, dueDate, contact, incident, shortDesc, taskType, sortie, planner, COMPLETED FROM Taskings WHERE shortDesc='" & fixTic(shortname) & "' AND incident='" & fixTic(incident) & "'")


        If dataEOF(rst) = False Then
            rec = rst.Tables(0).Rows(0)

            outputFields.Add("MissionNumber", expandIncident(rec("incident")))

            outputFields.Add("TaskIdentification", UCase(rec("shortDesc")))

            ' Only a taskType of exactly "Aircrew" marks the air checkbox. Any other value,
            ' including empty, marks the ground one.
            If rec("taskType").ToString = "Aircrew" Then outputFields.Add("AirSortie", "On") Else outputFields.Add("GroundSortie", "On")

            If rec("safety").ToString() <> "" Then
                outputFields.Add("ApprovedbySafety", "On")
            End If

            outputFields.Add("PlannerName", UCase(rec("planner").ToString))

            ' The IsDate guard leaves TimeRequired out for null or unparsable due dates instead of
            ' failing in CDate.
            If IsDate(rec("dueDate")) Then
                outputFields.Add("TimeRequired", Format(CDate(rec("dueDate")), "ddd HH:mm MM/dd/yy"))
            End If

            outputFields.Add("SortieDescription", UCase(rec("description").ToString))

            outputFields.Add("SortieDeliverables", UCase(rec("deliverables").ToString))

            ' Instructions start the Specialinstructions text, and communications and find
            ' procedures are appended below them.
            myValue = rec("instructions").ToString

            ' Add communications and find procedures to Tasking Order data
            Dim proceduresRS As DataSet
            Dim proceduresRow As DataRow
            Dim myComms As String
            Dim myFind As String
            myComms = ""
            myFind = ""
            ' The procedure window comes from module-level Incident_Date, opPeriodHours, WingID
            ' and incident_Number, not from the incident argument. It takes rows that start on or
            ' after Incident_Date and end before Incident_Date plus opPeriodHours.
            proceduresRS = SQLquery("SELECT * FROM ICSprocedures WHERE startTime>='" & Incident_Date & "' AND endTime<'" & DateAdd(DateInterval.Hour, opPeriodHours, Incident_Date) & "' AND wing='" & fixTic(Trim(WingID)) & "' AND incident='" & fixTic(incident_Number) & "' ORDER BY endTime DESC")
            If dataEOF(proceduresRS) = False Then
                ' Rows arrive newest endTime first and every non-empty value overwrites the last
                ' one. The value kept is therefore the one from the row with the earliest endTime
                ' whose field is not empty. The task type decides whether the air or ground
                ' columns are read.
                For Each proceduresRow In proceduresRS.Tables(0).Rows
                    If rec("taskType").ToString = "Aircrew" Then
                        If proceduresRow("AirCom").ToString <> "" Then
                            myComms = proceduresRow("AirCom")
                        End If
                        If proceduresRow("AirFind").ToString <> "" Then
                            myFind = proceduresRow("AirFind")
                        End If
                    Else
                        If proceduresRow("GndCom").ToString <> "" Then
                            myComms = proceduresRow("GndCom")
                        End If
                        If proceduresRow("GndFind").ToString <> "" Then
                            myFind = proceduresRow("GndFind")
                        End If
                    End If
                Next
            End If

            ' Two carriage returns separate a procedure from text already present. When the text
            ' is still empty, nothing is put before the label, so the field never begins with
            ' blank lines.
            If myComms <> "" Then
                If myValue <> "" Then
                    myValue = myValue & vbCr & vbCr & "Communications Procedure: " & myComms
                Else
                    myValue = myValue & "Communications Procedure: " & myComms
                End If
            End If
            If myFind <> "" Then
                If myValue <> "" Then
                    myValue = myValue & vbCr & vbCr & "Find Procedure: " & myFind
                Else
                    myValue = myValue & "Find Procedure: " & myFind
                End If
            End If
            ' The whole combined text is upper-cased, labels included.
            outputFields.Add("Specialinstructions", UCase(myValue))

            If rec("sortie").ToString() <> "" Then
                outputFields.Add("WMIRSsortie", rec("sortie"))
            End If

            If IsDate(rec("completed")) Then
                outputFields.Add("TimeDateExecuted", Format(CDate(rec("completed")), "HH:mm MM/dd/yyyy"))
            End If

        End If

        ' CAPF104 is matched on task and the stripped incident, while Taskings used the incident
        ' as passed in.
        rst = SQLquery("SELECT briefer, wmirsSortie, status, atd FROM CAPF104 WHERE task='" & fixTic(shortname) & "' AND incident='" & fixTic(stripIncident(incident)) & "'")


        If dataEOF(rst) = False Then
            rec = rst.Tables(0).Rows(0)
            outputFields.Add("BrieferName", rec("briefer").ToString)

            If IsDate(rec("atd")) Then
                ' The indexer sets the value whether or not the key exists. The actual time of
                ' departure therefore replaces any completion time taken from Taskings.
                outputFields("TimeDateExecuted") = Format(CDate(rec("atd")), "HH:mm MM/dd/yyyy")
            End If

            If rec("status").ToString = "Completed" Then
                outputFields.Add("Successful", 1)
            End If

            ' Numeric sortie numbers are left-padded to three digits and prefixed with "A": "7"
            ' becomes "A007", and "1234" stays four digits as "A1234". This key differs from the
            ' Taskings one only by case, and the default Hashtable compares keys case-sensitively,
            ' so both entries are kept.
            If IsNumeric(rec("wmirsSortie").ToString()) Then
                myValue = rec("wmirsSortie").ToString()
                While Len(myValue) < 3
                    myValue = "0" & myValue
                End While
                myValue = "A" & myValue
                outputFields.Add("WMIRSSortie", (myValue))
            End If

        End If


        Dim FileName As String
        ' The output is named Tasking-<shortname>.pdf inside the folder that BuildTargetPDFfolder
        ' returns.
        FileName = BuildTargetPDFfolder("") & "\Tasking-"
        FileName = FileName & shortname & ".pdf"

        Dim myForm As New FillinForm
        myForm.Main1(outputFields, Application.StartupPath & "\Mission Tasking Order.pdf", FileName)
        ' Opens the finished PDF with the system's default handler.
        If showPDF Then Process.Start(FileName)
    End Function

    ''' <summary>
    ''' Both names go through stripIncident and then fixTic before being put in the SQL, so every
    ''' table is matched on the same stripped, quote-escaped form. Tables name the column
    ''' differently (incident, mission, eventName, incidentNumber), so each statement names its own
    ''' column. A table added later that refers to the incident needs its own statement here.
    ''' </summary>
    Public Sub changeMissionName(oldNOC As String, newNOC As String)
        oldNOC = fixTic(stripIncident(oldNOC))
        newNOC = fixTic(stripIncident(newNOC))

        SQLexecute("UPDATE APRS SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE CAPF104 SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE CAPF105 SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE CAPF109 SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE capf109_manifest SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE CAPF109_vehicles SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE CAPF110 SET mission='" & newNOC & "' WHERE mission='" & oldNOC & "'")
        SQLexecute("UPDATE CAPF122 SET mission='" & newNOC & "' WHERE mission='" & oldNOC & "'")
        SQLexecute("UPDATE CAPF99 SET mission='" & newNOC & "' WHERE mission='" & oldNOC & "'")
        SQLexecute("UPDATE Events SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE Events SET eventName='" & newNOC & "' WHERE eventName='" & oldNOC & "'")
        SQLexecute("UPDATE Grid SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE ICS201 SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE ICS202 SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE ICS203 SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE ICS203 SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE ICS205 SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE ICS205detail SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE ICS207 SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE ICS211 SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE ics213 SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE ICS214 SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE ics215 SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE ICS218 SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE leads SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE MissionLog SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE phoneLog SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE Requests SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE RouteAssets SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE routeSegments SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE SituationObjects SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE sortieContacts SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE Taskings SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE Teams SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE waypoints SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE fmbWxHistory SET mission='" & newNOC & "' WHERE mission='" & oldNOC & "'")
        SQLexecute("UPDATE fmbWxHistory SET mission='" & newNOC & "' WHERE mission='" & oldNOC & "'")
        SQLexecute("UPDATE fmbWxHistory SET mission='" & newNOC & "' WHERE mission='" & oldNOC & "'")
        SQLexecute("UPDATE fsarwxhistory SET mission='" & newNOC & "' WHERE mission='" & oldNOC & "'")
        SQLexecute("UPDATE ic SET mission='" & newNOC & "' WHERE mission='" & oldNOC & "'")
        SQLexecute("UPDATE mission_info SET mission='" & newNOC & "' WHERE mission='" & oldNOC & "'")
        SQLexecute("UPDATE Personnel SET mission='" & newNOC & "' WHERE mission='" & oldNOC & "'")
        SQLexecute("UPDATE Requests SET eventName='" & newNOC & "' WHERE eventName='" & oldNOC & "'")
        SQLexecute("UPDATE Facilities SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE IMUparameters SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE ledger SET incident='" & newNOC & "' WHERE incident='" & oldNOC & "'")
        SQLexecute("UPDATE photos SET incidentNumber='" & newNOC & "' WHERE incidentNumber='" & oldNOC & "'")
    End Sub


    ''' <summary>
    ''' Anchors periods on refTime's own clock time. It starts two days earlier at the same HH:mm,
    ''' with seconds dropped, and steps forward by whole opPeriodHours until it passes refTime. With
    ''' 12 hours and refTime at 14:30, the steps land on refTime at 14:30 and stop at 02:30 next
    ''' day. Current is then 14:30, next 02:30 and last 02:30 of the day before. With 10 hours, the
    ''' step from -8h goes to +2h, so current is refTime-8h.
    ''' </summary>
    Public Function GetOperationalPeriod(refTime As Date) As OperationalPeriod
        Dim curStartTime As Date
        Dim curHHMM As String
        Dim chosenPeriod As Date
        Dim oneHourBlocks As Integer

        'Never use a period shorter than 2 days
        curStartTime = DateAdd(DateInterval.Day, -2, refTime)

        'Switch to date time
        curHHMM = Format(refTime, "HH:mm")
        oneHourBlocks = CInt(HRS2Decimal(CDate(curHHMM))) * 60

        'get date time for next period
        curStartTime = CDate(Format(curStartTime, "MM/dd/yyyy " & curHHMM))
        Dim loopRequired As Boolean
        loopRequired = False
        ' The flag makes this a do-while: each pass that is still at or before refTime advances
        ' one period. Int(opPeriodHours) must be at least 1 for the loop to move past refTime. Int
        ' also drops any fractional hours.
        While loopRequired = False
            loopRequired = True
            If curStartTime <= refTime Then
                loopRequired = False
                curStartTime = DateAdd(DateInterval.Hour, Int(opPeriodHours), curStartTime)
            End If
        End While

        'Output values
        GetOperationalPeriod.currentPeriod = Format(DateAdd(DateInterval.Hour, -Int(opPeriodHours), curStartTime), "yyyy-MM-dd HHmm")
        ' Each period is returned as text in the form "yyyy-MM-dd HHmm", which curPeriod2Date
        ' converts back.
        GetOperationalPeriod.nextPeriod = Format(curStartTime, "yyyy-MM-dd HHmm")
        GetOperationalPeriod.lastPeriod = Format(DateAdd(DateInterval.Hour, -2 * Int(opPeriodHours), curStartTime), "yyyy-MM-dd HHmm")

    End Function

    ''' <summary>
    ''' Turns dashes into slashes and inserts a colon at index 13, between hours and minutes of the
    ''' "HHmm" part, so 1430 becomes 14:30. It then reformats the result with time first.
    ''' </summary>
    Public Function curPeriod2Date(opsPeriod As String) As String
        curPeriod2Date = Format(CDate(opsPeriod.Replace("-", "/").Insert(13, ":")), "HH:mm MM/dd/yyyy")
    End Function

    ''' <summary>
    ''' Derives the PDF name by cutting the file name at the first ".htm", ".pdf" or ".rtf" and
    ''' appending ".pdf". For example, report.html and report.htm both map to report.pdf.
    ''' </summary>
    Public Sub PrintPDF(FileName As String, orientation As Integer, margins As Single, Optional showReport As Boolean = True)
        'Not currently used but results are excellent!!
        Dim lPos As Integer
        Dim rdfFileName As String
        Dim pdfFileName As String
        If FileName = "" Then Exit Sub

        ' Extract the file name.
        If InStr(FileName, ".htm") > 0 Then
            'we have a valid file
            lPos = InStr(LCase(FileName), ".htm")
            If lPos = 0 Then
                lPos = InStr(LCase(FileName), ".htm")
            End If
            pdfFileName = Mid$(FileName, 1, lPos - 1) + ".pdf"
        ElseIf InStr(FileName, ".pdf") > 0 Then
            'we have a valid file
            lPos = InStr(LCase(FileName), ".pdf")
            If lPos = 0 Then
                lPos = InStr(LCase(FileName), ".pdf")
            End If
            pdfFileName = Mid$(FileName, 1, lPos - 1) + ".pdf"
        Else
            'we have a valid file
            lPos = InStr(LCase(FileName), ".rtf")
            If lPos = 0 Then
                lPos = InStr(LCase(FileName), ".rtf")
            End If
            pdfFileName = Mid$(FileName, 1, lPos - 1) + ".pdf"
        End If

        'Now print the pdf file to screen or printer
        Try
            ' The source file is removed before the PDF is opened, unless it is the PDF itself.
            ' Failures from either step are shown in a message box, not raised.
            If pdfFileName <> FileName Then File.Delete(FileName)
            ' Opens the PDF with the system's default handler.
            If showReport Then Process.Start(pdfFileName)
        Catch EX As Exception
            MsgBox(EX.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Strips quotes, path separators, wildcards and other listed symbols, so "A/B:1?" becomes
    ''' "AB1". Spaces and dots are kept.
    ''' </summary>
    Public Function validFileName(rawName As String) As String
        Return rawName.Replace("'", "").Replace("%", "").Replace("&", "").Replace("{", "").Replace("}", "").Replace("\", "").Replace("<", "").Replace(">", "").Replace("*", "").Replace("?", "").Replace("/", "").Replace("$", "").Replace("'", "").Replace("""", "").Replace(":", "").Replace("@", "").Replace("+", "").Replace("|", "").Replace("=", "")
    End Function

    ''' <summary>
    ''' Returns 1 when checkNull reports a value and that value is not zero, and 0 otherwise. For
    ''' example, -1 and 5 both give 1.
    ''' </summary>
    Function fixBit(rawValue) As Integer
        fixBit = 0
        If checkNull(rawValue) = False AndAlso rawValue <> 0 Then fixBit = 1
    End Function

    ''' <summary>
    ''' Only "true" in any letter case gives 1. "1", "yes" and empty all give 0.
    ''' </summary>
    Public Function checkedValue(rawValue As String) As Integer
        checkedValue = 0
        If LCase(rawValue) = "true" Then checkedValue = 1
    End Function

    ''' <summary>
    ''' Only exactly 1 maps to "True". Any other number, such as -1 or 2, gives "False". This
    ''' matches the 0/1 values produced by fixBit and checkedValue.
    ''' </summary>
    Public Function binary2Boolean(binaryvalue As Integer) As String
        binary2Boolean = "False"
        If binaryvalue = 1 Then binary2Boolean = "True"
    End Function


    ''' <summary>
    ''' Appends only the first inner exception's message. Deeper nested causes are not included.
    ''' </summary>
    Public Function GetErrorText(ex As Exception) As String
        Dim errMsg As String
        errMsg = ex.Message
        If ex.InnerException IsNot Nothing Then
            errMsg = errMsg & " - More details: " & ex.InnerException.Message
        End If
        GetErrorText = errMsg
    End Function

    ''' <summary>
    ''' Rebuilds the combo list from the current mission's facility names followed by its staging
    ''' areas, then restores the text that was shown before. The argument is overwritten by
    ''' myMissionName, so callers cannot pick another incident. localCombo is late-bound, so any
    ''' control with text and Items members works.
    ''' </summary>
    Public Sub FillFacilities(ByRef localCombo As Object, Optional myIncident As String = "")
        'Can't trust the passed value...
        myIncident = myMissionName

        'Shared for several incident handling subroutines
        Dim rst As DataSet
        Dim rec As DataRow
        Dim selectionCriteria As String
        selectionCriteria = "incident='" & fixTic(myIncident) & "'"
        Dim myValue As String
        ' The current text is saved before Items.Clear, because clearing the list can change what
        ' the combo displays.
        myValue = localCombo.text()
        Dim myValues As New Hashtable

        'Add new facilities
        localCombo.items.clear()
        rst = SQLquery("SELECT facilityName FROM Facilities WHERE " & selectionCriteria & " GROUP BY facilityName ORDER BY facilityName")
        If dataEOF(rst) = False Then
            ' GROUP BY makes each facility name unique here, and recording it in myValues lets the
            ' staging loop skip the same name.
            For Each rec In rst.Tables(0).Rows
                localCombo.Items.Add(rec("facilityName"))
                myValues.Add(rec("facilityName"), 1)
            Next
        End If

        'Add new staging area names
        rst = SQLquery("SELECT stagingarea from ICS211 WHERE " & selectionCriteria & "  GROUP by stagingArea ORDER by stagingArea")
        If dataEOF(rst) = False Then
            For Each rec In rst.Tables(0).Rows
                Try
                    ' Adding to myValues before the combo means a staging area that repeats a
                    ' facility name throws on the Hashtable. The empty Catch then skips it, so no
                    ' duplicate ever reaches the list.
                    myValues.Add(rec("stagingArea"), 1)
                    localCombo.Items.Add(rec("stagingArea"))
                Catch ex As Exception
                End Try
            Next

        End If
        ' With nothing typed before the refresh, the combo falls back to thisBaseName.
        If myValue <> "" Then
            localCombo.text() = myValue
        Else
            localCombo.text() = thisBaseName
        End If

    End Sub

End Module
