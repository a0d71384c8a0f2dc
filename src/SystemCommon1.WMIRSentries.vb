' Looks up one sortie row in CAPF104 by its fid, then pulls related values from the Taskings,
' ICS218 and ICS211 tables, keyed by that row's task, tail number, capid, incident date and the
' first incident number. From the sortie it derives a digits-only flight number, ETE in decimal
' hours, UTC departure minutes from time2fifteen and time2five, and VFR/IFR flight rules. cap2cell
' separately turns a CAP grid string into a seven-character cell when the UseCellSystem setting is
' "TRUE".
Partial Module SystemCommon1
    Public Sub BuildWMIRSentriesTable(sortieLocator)
        Dim setT As DataSet

        ' Backslashes are doubled before quotes are doubled, so each escape survives MySQL
        ' string-literal parsing. When no CAPF104 row matches, the routine exits before any other
        ' query.
        setT = SQLquery("SELECT * FROM CAPF104 WHERE fid='" & Replace(Replace(CStr(sortieLocator), "\", "\\"), "'", "''") & "'")
        If dataEOF(setT) Then
            Exit Sub
        End If

        Dim datT As DataRow
        ' Only the first matching row is used, even if several rows share the fid.
        datT = setT.Tables(0).Rows(0)

        Dim setA As DataSet
        Dim datA As DataRow
        Dim opArea As String
        Dim prDesc As String

        ' prDesc and opArea stay Nothing when no tasking row matches or the column is null.
        setA = SQLquery("SELECT description, areaOfOperations FROM Taskings WHERE shortDesc='" & Replace(Replace(datT("task").ToString, "\", "\\"), "'", "''") & "'")
        If Not dataEOF(setA) Then
            datA = setA.Tables(0).Rows(0)
            If Not checkNull(datA("description")) Then prDesc = datA("description")
            If Not checkNull(datA("areaofoperations")) Then opArea = datA("areaofoperations")
        End If

        Dim set218 As DataSet
        ' aircraft<>0 limits the match to aircraft rows for this tail number, incident date and
        ' the first entry of incident_Numbers.
        set218 = SQLquery("SELECT wmirsWing FROM ICS218 WHERE aircraft<>0 AND number='" & Replace(Replace(datT("tail").ToString, "\", "\\"), "'", "''") & "' AND incidentDate='" & MYSQLdate(datT("incidentDate")) & "' AND incident='" & Replace(Replace(incident_Numbers(0), "\", "\\"), "'", "''") & "'")
        If Not dataEOF(set218) Then
            Dim dat As DataRow = set218.Tables(0).Rows(0)
            Dim wingName As String
            wingName = dat("wmirsWing")
        End If
        Dim capNumber As String
        Dim capFlightNumber As String
        Dim wing As String
        Dim sortieType As String

        ' wing and aircraftWing both start from the trimmed WingID. aircraftWing is replaced only
        ' when the ICS211 query below finds a row.
        wing = Trim(WingID)
        Dim aircraftWing As String = Trim(WingID)

        ' capid is concatenated without quotes, so it is only inserted when IsNumeric accepts it.
        If IsNumeric(datT("capid")) Then
            set218 = SQLquery("SELECT wmirsWing FROM ICS211 WHERE wmirsWing IS NOT NULL AND capid=" & datT("capid") & " AND incidentDate='" & MYSQLdate(datT("incidentDate")) & "' AND incident='" & Replace(Replace(incident_Numbers(0), "\", "\\"), "'", "''") & "'")

            If Not dataEOF(set218) Then
                Dim dat As DataRow = set218.Tables(0).Rows(0)
                aircraftWing = dat("wmirsWing")
            End If
        End If

        ' A nonzero wingPay sets wing to "0". The 23rd character of effectiveness, counting from
        ' 1, is read only when the string has at least 23 characters.
        If Not checkNull(datT("wingPay")) Then
            If Not datT("wingpay") = 0 Then
                wing = "0"
                If Not checkNull(datT("effectiveness")) Then
                    If Len(datT("effectiveness")) >= 23 Then
                        If Not checkNull(datT("effectiveness")) Then
                            If Len(datT("effectiveness")) >= 23 Then
                                Dim chkEff As String = Mid(datT("effectiveness"), 23, 1)
                                If chkEff = "0" Then
                                ElseIf chkEff = "1" Then
                                ElseIf chkEff = "2" Then
                                ElseIf chkEff = "3" Then
                                ElseIf chkEff = "4" Then
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        Dim pos As Integer
        Dim strX As String
        Dim myLat As String
        Dim myLong As String
        Dim str As String

        Dim flight As String = fixNull(datT("capflight"))
        capFlightNumber = ""
        ' Keeps only the digit characters, so "CAP 12-3" gives "123" and capNumber "CAP123". If no
        ' digits are found, capNumber stays Nothing.
        For pos = 1 To Len(flight)
            If IsNumeric(Mid(flight, pos, 1)) Then
                capFlightNumber = capFlightNumber & Mid(flight, pos, 1)
            End If
        Next
        If capFlightNumber <> "" Then
            capNumber = "CAP" & capFlightNumber
        End If

        Dim s As String
        Dim sts As String
        sts = datT("status")
        ' Status is lowercased, so matching ignores case.
        Select Case LCase(sts)
            Case "unsuccessful"
            Case "cancel-wx"
            Case "cancel-maint"
            Case "cancel-cust"
            Case "cancel-other"
            Case "cancelled"
            Case "crew non-availability"
            Case "lea coord failed"
            Case "not required"
            Case Else
        End Select

        If Not checkNull(datT("ete")) Then
            ' Hours plus minutes over 60, so an ETE of 1:30 gives "1.5". A null ETE gives "0".
            s = FormatNumber(FormatNumber(Hour(CDate(datT("ete"))) + (Minute(CDate(datT("ete"))) / 60), 1), 1)
        Else
            s = "0"
        End If

        Select Case LCase(sts)
            Case "unsuccessful"
            Case "cancel-wx"
            Case "cancel-maint"
            Case "cancel-cust"
            Case "cancel-other"
            Case "cancelled"
            Case "not required"
            Case "briefing"
            Case "planning"
            Case "enroute"
            Case "in assigned area"
            Case "returning to base"
            Case "debriefing"
            Case Else
        End Select

        Dim missionCode As String
        Dim missionType As String
        If datT("sortieType").ToString = "" Then
        Else

        End If

        ' flight is reused to hold the two-digit day of the incident plus the sortie, for example
        ' day 7 and sortie 3 give "07-3".
        flight = Format(CDate(datT("incidentDate")), "dd") & "-" & datT("sortie")
        Dim etd As String

        If Not checkNull(datT("etd")) Then
            Dim tiz As DateTime
            ' ETD is converted to UTC before its HH:mm text goes to time2fifteen, and only the
            ' minutes part of the result is kept. A null ETD gives "00".
            tiz = CDate(datT("etd")).ToUniversalTime
            time2fifteen(Format(tiz, "HH:mm"))
            etd = time2fifteen(Format(tiz, "HH:mm")).minutes
        Else
            etd = "00"
        End If
        Dim timeEDR As String
        If Not checkNull(datT("atd")) Then
            Dim tiz As DateTime
            ' Same pattern for ATD, using time2five.
            tiz = CDate(datT("atd")).ToUniversalTime
            time2five(Format(tiz, "HH:mm"))
            timeEDR = time2five(Format(tiz, "HH:mm")).minutes
        Else
            timeEDR = "00"
        End If


        Dim rules As String
        ' rules is set only when FAA is nonzero, and VFR takes precedence over IFR. Otherwise
        ' rules stays Nothing.
        If datT("FAA") <> 0 Then
            If datT("VFR") <> 0 Then
                rules = "VFR"
            Else
                If datT("IFR") <> 0 Then
                    rules = "IFR"
                End If
            End If

        End If
        ' Pads single-digit minutes, so "5" becomes "05".
        If Len(etd) < 2 Then etd = "0" & etd
        If Len(timeEDR) < 2 Then timeEDR = "0" & timeEDR


        pos = 0
    End Sub
    Public Function cap2cell(capGrid As String) As String
        Dim cellresult As String = capGrid
        ' The input comes back unchanged if it contains ";" or if the setting is not exactly
        ' "TRUE" in uppercase.
        If InStr(capGrid, ";") = 0 Then
            If r.GetSetting("IMU3", "Parameters", "UseCellSystem", "FALSE") = "TRUE" Then
                Dim pt As Lat_Long = GetGridLatLong(cellresult)
                ' The grid is converted to a point, then passed to PrimaryGrid longitude first,
                ' and only the first seven characters are kept.
                cellresult = Mid(PrimaryGrid(pt.longitude, pt.latitude), 1, 7)
            End If
        End If
        Return cellresult
    End Function
End Module
