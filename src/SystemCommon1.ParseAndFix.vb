#Region "Imports"

Imports System.Data
Imports System.Data.OleDb
Imports System.Reflection
Imports System.Math
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.xml

#End Region

Partial Module SystemCommon1


    ''' <summary>
    ''' Calculates a ground team from GPS Latitude and Longitude
    ''' </summary>
    ''' <param name="cur_x">GPS Longitude in WGS84 projection</param>
    ''' <param name="cur_y">GPS Latitude in WGS84 projection</param>
    ''' <returns>string containing Ground Team AAnn format</returns>
    Public Function Grid_ident(ByVal cur_x As Single, ByVal cur_y As Single) As String
        'identify a ground team designator for a GPS message coordinate set
        Dim s As String
        Dim curRow As Integer
        ' This placeholder is returned when no grid row contains the point. It keeps the same
        ' space-separated shape as a real result, with an empty letter part.
        s = "N/A 000  "

        ' Rows 0 to 36 of sGrid are checked in order, and the first row whose bounds contain the
        ' point wins. Overlapping rows therefore resolve to the lower index.
        For curRow = 0 To 36
            ' The bounds are inclusive, and w_limit must be the larger x value and n_limit the
            ' larger y value. A row stored the other way round never matches.
            If (sGrid(curRow).w_limit >= cur_x And cur_x >= sGrid(curRow).e_limit) Then
                If (sGrid(curRow).n_limit >= cur_y And cur_y >= sGrid(curRow).s_limit) Then
                    ' Each row is cut into quarter-unit cells numbered from 1, counted from
                    ' w_limit across and then from n_limit down. Example: w_limit 88, e_limit 87,
                    ' n_limit 40, cur_x 87.625 and cur_y 39.8125 give 4 cells per row, xCount
                    ' Fix(1.5) = 1 and cell row Fix(0.75) = 0, so cellInSector is 0*4 + 1 + 1 = 2.
                    Dim cellsPerRow As Integer = (sGrid(curRow).w_limit - sGrid(curRow).e_limit) * 4
                    Dim xCount As Integer = CInt(Fix((sGrid(curRow).w_limit - cur_x) * 4))

                    Dim cellInSector As Integer = CInt(Fix((sGrid(curRow).n_limit - cur_y) * 4)) * cellsPerRow + xCount + 1
                    ' Each quarter cell is split again into a 4 by 4 grid of sixteenth-unit
                    ' squares. In the example, Fix(0.375*16) = 6 Mod 4 gives xOffset 2 and
                    ' Fix(0.1875*16) = 3 gives yOffset 3, so par is 2 + 4*3 = 14.
                    Dim xOffset As Integer = (Fix((sGrid(curRow).w_limit - cur_x) * 16)) Mod 4
                    Dim yOffset As Integer = (Fix((sGrid(curRow).n_limit - cur_y) * 16)) Mod 4
                    Dim par As Integer = xOffset + 4 * yOffset
                    s = Format(xOffset, "'0") & " " & Format(yOffset, "'0")

                    Dim g As String

                    ' The sixteen squares form four 2 by 2 blocks. The first letter picks the
                    ' block: A is nearest both w_limit and n_limit, B lies toward e_limit, C
                    ' toward s_limit and D toward both. The second letter picks the square inside
                    ' the block in the same pattern, so par 14 gives DC.
                    Select Case par
                        Case 0
                            g = "AA"
                        Case 1
                            g = "AB"
                        Case 2
                            g = "BA"
                        Case 3
                            g = "BB"
                        Case 4
                            g = "AC"
                        Case 5
                            g = "AD"
                        Case 6
                            g = "BC"
                        Case 7
                            g = "BD"
                        Case 8
                            g = "CA"
                        Case 9
                            g = "CB"
                        Case 10
                            g = "DA"
                        Case 11
                            g = "DB"
                        Case 12
                            g = "CC"
                        Case 13
                            g = "CD"
                        Case 14
                            g = "DC"
                        Case 15
                            g = "DD"
                        Case Else
                            g = ""
                    End Select

                    ' For the example the result is the row ident followed by " 002 DC".
                    s = sGrid(curRow).ident & " " & Format(cellInSector, "000") & " " & g
                    Exit For
                End If
            End If
        Next
        ' When no row matched, the loop runs out and leaves curRow at 37.
        If (curRow > 36) Then
            s = "N/A 000  "
        End If

        Return (s)
    End Function

    Public Function getSequence(ByVal rawText As String) As String
        Dim foundStart As Integer
        Dim foundEnd As Integer
        Dim rVal As String = rawText

        ' Returns the text between the first "[" and the next "]" after it, so "Team [GT-12] out"
        ' gives "GT-12". If either bracket is missing the input comes back unchanged, and "[]"
        ' gives an empty string.
        foundStart = InStr(rawText, "[")
        foundEnd = InStr(foundStart + 1, rawText, "]")
        If foundStart > 0 AndAlso foundEnd > 0 Then
            rVal = Mid(rawText, foundStart + 1, foundEnd - foundStart - 1)
        End If
        Return rVal
    End Function

    Public Sub MIMSupdateMember(ByVal startTime As Date, ByVal capid As Integer)
        Dim queryString As String
        Dim dr As DataRow
        Dim cntFields As Integer ' number of fields
        Dim fieldCnt As Integer 'index counter
        Dim columnsCsvString As String 'CSV string of column names from the recordset
        Dim valueCsvString As String 'CSV string of values of the column names from the Recordset
        Dim rs As DataSet
        Dim fieldName As String
        Dim fieldValue As String
        Dim fieldType As String
        Dim skipColumn As String = "SSN"

        ' A start time of 1/1/1900 means a full reload, so every member row is removed first. The
        ' per-row delete below is skipped because its test needs a later date.
        If startTime = CDate("1/1/1900") Then
            queryString = "delete FROM member"
            If Distribution Then
                SQLexecute((queryString))
            Else
                SQLexecute((queryString))
            End If
        End If

        ' A capid of 0 pulls every member of the current wing changed since startTime. Any other
        ' capid pulls only that member, with no wing filter.
        If Int(capid) = 0 Then
            queryString = "SELECT DISTINCT capid, namelast, namefirst, namemiddle, namesuffix, dob,wing, unit, rank, expiration, type, region FROM natMember WHERE wing='" & fixTic(Trim(WingID)) & "' and dateMod>'" & startTime & "'"
        Else
            queryString = "SELECT capid, namelast, namefirst, namemiddle, namesuffix, dob,wing, unit, rank, expiration, type, region FROM natMember WHERE dateMod>'" & startTime & "' AND capid=" & capid
        End If
        rs = SQLquery(queryString)
        If Not dataEOF(rs) Then
            ' updateMax and updateCnt track progress across the rows. DoEvents at the end of each
            ' pass lets the window repaint during a long import.
            updateMax = rs.Tables(0).Rows.Count
            For Each dr In rs.Tables(0).Rows
                ' For an incremental update, the member's current row is deleted before it is
                ' inserted again, so a changed member ends up with one row, not two.
                If startTime > ("1/2/1900") Then
                    queryString = "delete FROM member WHERE capid=" & dr("capid")
                    If Distribution Then
                        SQLexecute(queryString)
                    Else
                        SQLexecute(queryString)
                    End If
                End If
                columnsCsvString = ""
                valueCsvString = ""
                ' Each column of the source row becomes a column and value pair. Null columns and
                ' the SSN column are left out of both lists, so the INSERT names only columns that
                ' carry a value.
                For fieldCnt = 0 To dr.ItemArray.GetLength(0) - 1
                    fieldName = rs.Tables(0).Columns(fieldCnt).ColumnName
                    If Not checkNull(dr(fieldCnt)) Then
                        fieldValue = dr(fieldCnt)
                    Else
                        fieldValue = ""
                    End If
                    fieldType = dr.ItemArray.GetValue(fieldCnt).GetType().Name
                    If LCase(fieldType) <> "dbnull" And LCase(fieldName) <> LCase(skipColumn) Then
                        columnsCsvString = columnsCsvString & " [" & fieldName & "],"
                        ' Values are formatted by the field's runtime type. Strings are quoted
                        ' with apostrophes doubled, dates are quoted as their default text,
                        ' numbers are written bare and booleans become TRUE or FALSE. A column
                        ' named oldwing gets the current WingID in upper case instead of its own
                        ' value.
                        Select Case LCase(fieldName)
                            Case "oldwing"
                                valueCsvString = valueCsvString & " '" & UCase(fixTic(Trim(WingID))) & "',"
                            Case Else
                                Select Case LCase(fieldType)
                                    Case "string"
                                        valueCsvString = valueCsvString & " '" & fixTic((fieldValue)) & "',"
                                    Case "datetime"
                                        valueCsvString = valueCsvString & " '" & (fieldValue) & "',"
                                    Case "dbnull"
                                        'nop
                                    Case "int32"
                                        valueCsvString = valueCsvString & " " & (fieldValue) & ","
                                    Case "boolean"
                                        If LCase(fieldValue) = "false" Then
                                            valueCsvString &= " FALSE,"
                                        Else
                                            valueCsvString &= " TRUE,"
                                        End If
                                    Case "double"
                                        valueCsvString = valueCsvString & " " & (fieldValue) & ","
                                    Case "decimal"
                                        valueCsvString = valueCsvString & " " & (fieldValue) & ","
                                    Case "single"
                                        valueCsvString = valueCsvString & " " & (fieldValue) & ","
                                    Case "int16"
                                        valueCsvString = valueCsvString & " " & (fieldValue) & ","
                                    Case Else
                                End Select
                        End Select
                    End If
                Next fieldCnt
                ' Each pair was appended with a trailing comma, which is dropped here before the
                ' INSERT is built.
                If columnsCsvString <> "" Then
                    columnsCsvString = Trim(Mid(columnsCsvString, 1, Len(columnsCsvString) - 1))
                End If
                If valueCsvString <> "" Then
                    valueCsvString = Trim(Mid(valueCsvString, 1, Len(valueCsvString) - 1))
                End If
                queryString = "INSERT INTO member (" & columnsCsvString & ") VALUES (" & valueCsvString & ")"
                If Distribution Then
                    SQLexecute((queryString))
                Else
                    SQLexecute((queryString))
                End If
                updateCnt += 1
                Application.DoEvents()
            Next
        End If
    End Sub

    Public Function GetDistance(Lat0 As Double, Long0 As Double, Lat1 As Double, Long1 As Double) As Double
        Dim phi1, theta0, theta1 As Double
        Dim _cItem As Double
        Dim rVal As Double
        phi1 = (Lat1 * pi) / 180
        theta0 = (Lat0 * pi) / 180
        theta1 = (Long0 * pi) / 180
        ' _cItem is sin lat0 sin lat1 + cos lat0 cos lat1 cos(long0 - long1), the spherical law of
        ' cosines for the angle between the two points.
        _cItem = Sin(theta0) * Sin(phi1) + Cos(theta0) * Cos(phi1) * Cos(theta1 - (Long1 * pi) / 180)
        ' Atan(-x/Sqrt(1-x*x)) + 2*Atan(1) equals the arccosine of x. The angle is then multiplied
        ' by 180/pi and by 60, rounded to one decimal through FormatNumber and converted back to
        ' Double.
        rVal = FormatNumber(CSng((Atan((-_cItem) / Math.Sqrt(-_cItem * _cItem + 1)) + 2 * Atan(1)) * 180 / pi * 60), 1)
        Return (rVal)
    End Function

    Public Function parseIncident(ByVal fullString As String) As String
        Dim rVal As String = ""

        ' Keeps only the text before the first "(", so "12-M-0034 (Search)" becomes "12-M-0034".
        ' Input without a bracket is only trimmed, and both paths return upper case.
        If InStr(fullString, "(") Then
            rVal = Trim(Mid(fullString, 1, InStr(fullString, "(") - 1))
        Else
            rVal = UCase(Trim(fullString))
        End If

        Return UCase(rVal)
    End Function

    Public Function AddAdate(ByVal dateString As String) As String
        Dim rVal As String
        Dim ttm As Date

        ' Text that is not a date returns an empty string.
        If Not IsDate(dateString) Then
            Return ""
        End If
        ttm = dateString
        ' A value before 1950 is taken as a bare time of day and given a date from Incident_Date.
        ' If its hour is earlier than the current hour, the next day is used. At 22:00, "01:30"
        ' gets Incident_Date plus one day, while "23:15" stays on Incident_Date. Later values are
        ' returned exactly as passed in.
        If ttm < "1/1/1950" Then
            If Hour(ttm) < Hour(Now) Then
                rVal = Format(DateAdd(DateInterval.Day, 1, Incident_Date), "MM/dd/yy") & " " & Format(ttm, "HH:mm")
            Else
                rVal = Format(Incident_Date, "MM/dd/yy") & " " & Format(ttm, "HH:mm")
            End If
        Else
            rVal = dateString
        End If
        Return rVal
    End Function

    Public Function parseSymbol(ByVal fullString As String) As String
        Dim rVal As String = ""
        Dim start As Integer
        ' The cut falls at the first "-" unless a comma follows it. In that case it moves to the
        ' first "-" after the comma, or no cut is made if there is none. So "ABC - note" gives
        ' "ABC", "A-B, C-D" gives "A-B, C" and "A-B, CD" comes back whole. The result is always
        ' trimmed and upper case.
        start = InStr(fullString, "-")
        If start > 0 AndAlso InStr(start + 1, fullString, ",") > 0 Then
            If InStr(InStr(start + 1, fullString, ","), fullString, "-") Then
                start = InStr(InStr(start + 1, fullString, ","), fullString, "-")
            Else
                start = 0
            End If
        End If
        If start > 0 Then
            rVal = Trim(Mid(fullString, 1, start - 1))
        Else
            rVal = UCase(Trim(fullString))
        End If
        Return (Trim(UCase(rVal)))
    End Function

    ''' <summary>
    ''' Scans text string for apostrophes and doubles them to allow MySQL query inserts
    ''' </summary>
    Public Function fixTic(ByVal rawText As String) As String
        Dim rVal As String = ""
        Dim dex As Integer
        ' Builds a new string one character at a time and writes each apostrophe twice, so
        ' "O'Neil" becomes "O''Neil". Empty input returns an empty string.
        For dex = 1 To Len(rawText)
            If (Mid(rawText, dex, 1) = "'") Then
                rVal = rVal & "''"
            Else
                rVal = rVal & Mid(rawText, dex, 1)
            End If
        Next
        Return rVal
    End Function

    Public Function Zero2Null(ByVal rawNum As String) As String
        Dim rVal As String
        rVal = rawNum
        ' Text that parses as numeric zero, such as "0" or "0.00", becomes an empty string.
        ' Non-numeric text and non-zero numbers pass through unchanged.
        If IsNumeric(rawNum) Then If CDbl(rawNum) = 0 Then rVal = ""
        Return rVal
    End Function

    Public Function fixNumber(ByVal rawValue As Object) As Integer
        Dim rVal As Integer = 0
        ' When checkNull reports the value as null, 0 is returned. Otherwise CInt converts it,
        ' rounding halves to the even integer, so 2.5 gives 2 and 3.5 gives 4.
        If Not checkNull(rawValue) Then rVal = CInt(rawValue)
        Return rVal
    End Function

End Module
