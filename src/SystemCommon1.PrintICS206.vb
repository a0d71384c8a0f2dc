' Fills the ICS206 PDF form for one base. printICS206 reads the first ICS206 table row whose
' baseName matches and turns each mapped, non-blank column into a form field value or an "X"
' checkbox mark in a Hashtable. It then adds the operational period and preparation details, and
' clears checkbox marks on form rows that have no name. FillinForm.Main1 writes the filled form to
' a scratch file, ICS206A.pdf, which is copied to a per-base file in the same folder and then
' deleted. The per-base path is returned and, unless showPDF is False, opened.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Collections.Generic
Imports iTextSharp.text.pdf
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Data.Common
Imports System.Linq

Partial Module SystemCommon1

    Function printICS206(opsPeriod As String, BaseName As String, Optional opsEnding As String = "", Optional ByVal SafetyOfficer As String = "", Optional ByVal showPDF As Boolean = True)
        Dim ds As DataSet
        Dim dr As DataRow
        Dim ht As Hashtable = New Hashtable
        Dim f As FillinForm = New FillinForm
        Dim opsStart As Date
        Dim PDFfile As String
        Dim PDFkeep As String
        Dim theString As String
        Dim sql As String

        ' CDate throws InvalidCastException when opsPeriod is not a date, so a bad period fails
        ' before any database or file work.
        opsStart = CDate(opsPeriod)

        ht.Clear()
        ht.Add("IncidentName", myMissionName & "   (" & BaseName & ")")

        ' Doubling single quotes keeps a name like O'Hare inside the literal as 'O''Hare'.
        sql = "SELECT * FROM ICS206 WHERE baseName='" & Replace(BaseName, "'", "''") & "'"

        PDFkeep = BuildTargetPDFfolder("Generic")

        ' The scratch name is fixed, but the kept name carries the base, so BaseName "North" gives
        ' "...\ICS206 - North.pdf".
        PDFfile = PDFkeep & "\ICS206A.pdf"
        PDFkeep = PDFkeep & "\ICS206 - " & BaseName & ".pdf"

        ' Clearing an old scratch file means that, if Main1 writes none, File.Copy below throws
        ' instead of copying stale output.
        If IO.File.Exists(PDFfile) Then
            IO.File.Delete(PDFfile)
        End If

        ds = Module1.SQLquery(sql)
        ' With no matching row, the form still gets the incident name, the period, the preparation
        ' time and the base name.
        If Not Module1.dataEOF(ds) Then
            ' Only the first matching row is read; any further rows for the same base are ignored.
            dr = ds.Tables(0).Rows(0)
            Dim gotOSH As Boolean = True
            If dr("HosBurn1").ToString <> "1" Then gotOSH = False

            ' FileNames maps a column name to a form name. The Select Case matches the mapped
            ' name, while the value is read by column name.
            For i As Integer = 0 To ds.Tables(0).Columns.Count - 1
                Dim cname As String = ds.Tables(0).Columns.Item(i).ColumnName
                If FileNames.ContainsKey(cname) Then 'if this field is used on the form ...
                    If Not checkNull(dr(cname)) Then 'if the field is not blank ...
                        ' Hashtable.Add throws ArgumentException on a key already present, so each
                        ' form key must be produced by at most one column.
                        Select Case FileNames.Item(cname)
                            Case "AidName1" : ht.Add("AidName1", dr(cname))
                            Case "AidName2" : ht.Add("AidName2", dr(cname))
                            Case "AidName3" : ht.Add("AidName3", dr(cname))
                            Case "AidLoc1" : ht.Add("AidLoc1", dr(cname))
                            Case "AidLoc2" : ht.Add("AidLoc2", dr(cname))
                            Case "AidLoc3" : ht.Add("AidLoc3", dr(cname))
                            Case "AidContact1" : ht.Add("AidContact1", dr(cname))
                            Case "AidContact2" : ht.Add("AidContact2", dr(cname))
                            Case "AidContact3" : ht.Add("AidContact3", dr(cname))
                            ' Aid rows are Yes/No pairs: the text "True" marks the Yes box, and
                            ' any other non-blank value marks the No box.
                            Case "AidPara1" : If dr(cname).ToString = "True" Then ht.Add("AidPara1", "X") Else ht.Add("AidParaNo1", "X")
                            Case "AidPara2" : If dr(cname).ToString = "True" Then ht.Add("AidPara2", "X") Else ht.Add("AidParaNo2", "X")
                            Case "AidPara3" : If dr(cname).ToString = "True" Then ht.Add("AidPara3", "X") Else ht.Add("AidParaNo3", "X")
                            Case "TransName1" : ht.Add("TransName1", dr(cname))
                            Case "TransName2" : ht.Add("TransName2", dr(cname))
                            Case "TransLoc1" : ht.Add("TransLoc1", dr(cname))
                            Case "TransLoc2" : ht.Add("TransLoc2", dr(cname))
                            Case "TransContact1" : ht.Add("TransContact1", dr(cname))
                            Case "TransContact2" : ht.Add("TransContact2", dr(cname))
                            ' ALS and BLS each have a single box, ticked only for "-1". Any other
                            ' value leaves it unticked, and there is no No box.
                            Case "ALS1" : If dr("ALS1").ToString = "-1" Then ht.Add("ALS1", "X")
                            Case "ALS2" : If dr(cname).ToString = "-1" Then ht.Add("ALS2", "X")
                            Case "BLS1" : If dr(cname).ToString = "-1" Then ht.Add("BLS1", "X")
                            Case "BLS2" : If dr(cname).ToString = "-1" Then ht.Add("BLS2", "X")
                            Case "HosName1" : ht.Add("HosName1", dr(cname))
                            Case "HosName2" : ht.Add("HosName2", dr(cname))
                            Case "HosName3" : ht.Add("HosName3", dr(cname))
                            Case "HosName4" : ht.Add("HosName4", dr(cname))
                            Case "HosLoc1" : ht.Add("HosLoc1", dr(cname))
                            Case "HosLoc2" : ht.Add("HosLoc2", dr(cname))
                            Case "HosLoc3" : ht.Add("HosLoc3", dr(cname))
                            Case "HosLoc4" : ht.Add("HosLoc4", dr(cname))
                            Case "HosContact1" : ht.Add("HosContact1", dr(cname))
                            Case "HosContact2" : ht.Add("HosContact2", dr(cname))
                            Case "HosContact3" : ht.Add("HosContact3", dr(cname))
                            Case "HosContact4" : ht.Add("HosContact4", dr(cname))
                            Case "HosAir1" : ht.Add("HosAir1", dr(cname))
                            Case "HosAir2" : ht.Add("HosAir2", dr(cname))
                            Case "HosAir3" : ht.Add("HosAir3", dr(cname))
                            Case "HosAir4" : ht.Add("HosAir4", dr(cname))
                            Case "HosGnd1" : ht.Add("HosGnd1", dr(cname))
                            Case "HosGnd2" : ht.Add("HosGnd2", dr(cname))
                            Case "HosGnd3" : ht.Add("HosGnd3", dr(cname))
                            Case "HosGnd4" : ht.Add("HosGnd4", dr(cname))

                            ' Any non-blank level also ticks the trauma-center box for the same
                            ' hospital row.
                            Case "HosLevel1" : ht.Add("HosLevel1", dr(cname)) : ht.Add("HosTrauma1", "X")
                            Case "HosLevel2" : ht.Add("HosLevel2", dr(cname)) : ht.Add("HosTrauma2", "X")
                            Case "HosLevel3" : ht.Add("HosLevel3", dr(cname)) : ht.Add("HosTrauma3", "X")
                            Case "HosLevel4" : ht.Add("HosLevel4", dr(cname)) : ht.Add("HosTrauma4", "X")
                            ' Burn and helipad pairs test for "1", not "-1" or "True". Row 4
                            ' spells its No keys with the digit first ("HosBurn4No"), and the
                            ' clean-up below removes the same spellings.
                            Case "HosBurn1" : If dr("HosBurn1").ToString = "1" Then ht.Add("HosBurn1", "X") Else ht.Add("HosBurnNo1", "X")
                            Case "HosBurn2" : If dr(cname).ToString = "1" Then ht.Add("HosBurn2", "X") Else ht.Add("HosBurnNo2", "X")
                            Case "HosBurn3" : If dr(cname).ToString = "1" Then ht.Add("HosBurn3", "X") Else ht.Add("HosBurnNo3", "X")
                            Case "HosBurn4" : If dr(cname).ToString = "1" Then ht.Add("HosBurn4", "X") Else ht.Add("HosBurn4No", "X")
                            Case "HosHelo1" : If dr(cname).ToString = "1" Then ht.Add("HosHelo1", "X") Else ht.Add("HosHeloNo1", "X")
                            Case "HosHelo2" : If dr(cname).ToString = "1" Then ht.Add("HosHelo2", "X") Else ht.Add("HosHeloNo2", "X")
                            Case "HosHelo3" : If dr(cname).ToString = "1" Then ht.Add("HosHelo3", "X") Else ht.Add("HosHeloNo3", "X")
                            Case "HosHelo4" : If dr(cname).ToString = "1" Then ht.Add("HosHelo4", "X") Else ht.Add("HosHelo4No", "X")

                            Case "Procedures"
                                theString = dr(cname)
                                ' Collapsing each CRLF to a lone CR turns "A" & vbCrLf & "B" into
                                ' "A" & vbCr & "B" in the field.
                                theString = theString.Replace(vbCrLf, vbCr)
                                ht.Add("Procedures", theString)

                            Case "PreparedBy"
                                ht.Add("PreparedBy", dr(cname))
                        End Select
                    End If
                End If
            Next
        End If

        ' The default opsEnding of "" fails IsDate, so the period fields stay empty. SafetyOfficer
        ' is used only when a valid end is given.
        If IsDate(opsEnding) Then
            ht.Add("DateFrom", Format(opsStart, "MM/dd/yyyy"))
            ht.Add("TimeFrom", Format(opsStart, "HH:mm"))
            ht.Add("DateTo", Format(CDate(opsEnding), "MM/dd/yyyy"))
            ht.Add("TimeTo", Format(CDate(opsEnding), "HH:mm"))
            'ApprovedBy
            If SafetyOfficer <> "" Then ht.Add("ApprovedBy", SafetyOfficer)
        End If

        ' A missing key reads as Nothing, which compares equal to "" under Option Strict Off, so
        ' an absent or blank name drops that row's marks. Hashtable.Remove on an absent key does
        ' nothing. For example, HosBurn2 = 0 with no HosName2 first adds HosBurnNo2 and then
        ' removes it here.
        If ht("AidName1") = "" Then
            ht.Remove("AidPara1")
            ht.Remove("AidParaNo1")
        End If
        If ht("AidName2") = "" Then
            ht.Remove("AidPara2")
            ht.Remove("AidParaNo2")
        End If
        If ht("AidName3") = "" Then
            ht.Remove("AidPara3")
            ht.Remove("AidParaNo3")
        End If

        If ht("TransName1") = "" Then
            ht.Remove("ALS1")
            ht.Remove("BLS1")
        End If
        If ht("TransName2") = "" Then
            ht.Remove("ALS2")
            ht.Remove("BLS2")
        End If

        If ht("HosName1") = "" Then
            ht.Remove("HosBurn1")
            ht.Remove("HosHelo1")
            ht.Remove("HosBurnNo1")
            ht.Remove("HosHeloNo1")
        End If
        If ht("HosName2") = "" Then
            ht.Remove("HosBurn2")
            ht.Remove("HosHelo2")
            ht.Remove("HosBurnNo2")
            ht.Remove("HosHeloNo2")
        End If
        If ht("HosName3") = "" Then
            ht.Remove("HosBurn3")
            ht.Remove("HosHelo3")
            ht.Remove("HosBurnNo3")
            ht.Remove("HosHeloNo3")
        End If

        If ht("HosName4") = "" Then
            ht.Remove("HosBurn4")
            ht.Remove("HosHelo4")
            ht.Remove("HosBurn4No")
            ht.Remove("HosHelo4No")
        End If

        ' Now() goes in as a Date value, not as formatted text, unlike the period fields above.
        ht.Add("DateTimePrepared", Now())

        ht.Add("BaseName", "Facility: " & BaseName)

        ' The blank template comes from the application folder, and the copy below reads PDFfile,
        ' so Main1 must leave its output there.
        f.Main1(ht, Application.StartupPath & "\ICS206.pdf", PDFfile)

        ' A failed delete is ignored. File.Copy with overwrite True then replaces the file and
        ' throws if it cannot.
        If IO.File.Exists(PDFkeep) Then
            Try
                IO.File.Delete(PDFkeep)
            Catch ex As Exception

            End Try
        End If
        IO.File.Copy(PDFfile, PDFkeep, True)
        IO.File.Delete(PDFfile)

        ' Process.Start on a file path opens it with the program registered for PDF files.
        If showPDF Then Process.Start(PDFkeep)

        ' With no As clause, the function returns Object, here the path of the kept PDF.
        Return PDFkeep
    End Function

End Module
