' Builds a filled ICS 302 lead form for a single lead. PrintICS302L reads the lead's row from the
' leads table and copies each non-null column into a Hashtable keyed by PDF field name. It then
' passes that table, the blank ICS302L.pdf from the application folder and an output path to
' FillinForm.Main1. Text values use V-numbered keys, while checkboxes use their field names with
' the value "On". The result is written as ICS302L-<id>.pdf in the folder returned by
' BuildTargetPDFfolder and is opened when showPDF is True.
Imports MySql.Data.MySqlClient
Imports System.Net.Mail
Imports FlightRadar
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO
Imports System.Math

Partial Module SystemCommon1

#Region "FORMS"
    ''' <summary>
    ''' Only the first row matched by fid is used. A field is filled only when its column is
    ''' non-null, so a null column leaves that PDF field as the template has it. Hashtable.Add
    ''' throws on a duplicate key, so each key must be added at most once; a repeated key outside
    ''' the inner Try blocks would abort the whole form through the outer handler.
    ''' </summary>
    Public Function PrintICS302L(fid As String, incident As String, Optional showPDF As Boolean = True) As String
        Dim rsCAP As DataSet, sqlOP As String
        Dim ICS302Location As String
        Dim IncidentFolder As String
        Dim sPath As String = ""
        ' F1 is the blank form in the application's startup folder, and every generated PDF starts
        ' from it.
        Dim F1 As String = Application.StartupPath & "\ICS302L.pdf"
        ' results collects field-name-to-value pairs for FillinForm: text values go under keys
        ' V001 to V053, and checked boxes are stored as "On" under the box's field name.
        Dim results As New Hashtable()
        Dim strs(150) As String

        Try
            ' Backslashes are doubled because MySQL treats a backslash as an escape inside a
            ' string literal, and single quotes are doubled so they stay inside the literal; for
            ' example, fid a\'b becomes a\\''b in the query.
            sqlOP = "SELECT * FROM leads WHERE fid='" & Replace(Replace(fid, "\", "\\"), "'", "''") & "'"
            rsCAP = SQLquery(sqlOP)
            ' With no matching lead nothing is built, no PDF is written, and sPath stays "", which
            ' is what the function returns.
            If dataEOF(rsCAP) = False Then
                With rsCAP.Tables(0).Rows(0)
                    ICS302Location = BuildTargetPDFfolder("")
                    results.Add("V001", expandIncident(.Item("incident")))
                    results.Add("V002", .Item("id").ToString)
                    ' When the lead has no intDate, the form falls back to Incident_Date; both
                    ' branches print 24-hour time followed by month/day/two-digit year.
                    If checkNull(.Item("intDate")) Then
                        results.Add("V003", Format(Incident_Date, "HH:mm MM/dd/yy"))
                    Else
                        results.Add("V003", Format(CDate(.Item("intDate")), "HH:mm MM/dd/yy"))
                    End If
                    If checkNull(.Item("reportedBy")) = False Then
                        results.Add("V004", .Item("reportedBy"))
                    End If

                    If checkNull(.Item("lastName")) = False Then
                        results.Add("V005", .Item("lastName"))
                    End If

                    If checkNull(.Item("contactAddr")) = False Then
                        results.Add("V006", .Item("contactAddr"))
                    End If

                    If checkNull(.Item("contactCity")) = False Then
                        results.Add("V007", .Item("contactCity"))
                    End If

                    If checkNull(.Item("contactState")) = False Then
                        results.Add("V008", .Item("contactState"))
                    End If

                    If checkNull(.Item("contactZIP")) = False Then
                        results.Add("V009", .Item("contactZIP"))
                    End If

                    If checkNull(.Item("contactPhone")) = False Then
                        results.Add("V010", .Item("contactPhone"))
                    End If

                    If checkNull(.Item("contactWork")) = False Then
                        results.Add("V011", .Item("contactWork"))
                    End If

                    If checkNull(.Item("contactCell")) = False Then
                        results.Add("V012", .Item("contactCell"))
                    End If

                    If checkNull(.Item("contactAlt")) = False Then
                        results.Add("V013", .Item("contactAlt"))
                    End If

                    If checkNull(.Item("sightEvent")) = False Then
                        results.Add("V014", .Item("sightEvent"))
                    End If

                    If checkNull(.Item("contactAge")) = False Then
                        results.Add("V015", .Item("contactAge"))
                    End If

                    If checkNull(.Item("description")) = False Then
                        results.Add("V016", .Item("description"))
                    End If

                    If checkNull(.Item("sighting")) = False Then
                        results.Add("V017", .Item("sighting"))
                    End If

                    If checkNull(.Item("latitude")) = False Then
                        ' Coordinates are passed through toDegrees before they go on the form,
                        ' instead of being printed as raw column values.
                        results.Add("V018", toDegrees(.Item("latitude"), 1))
                    End If

                    If checkNull(.Item("longitude")) = False Then
                        results.Add("V019", toDegrees(.Item("longitude"), 1))
                    End If

                    If checkNull(.Item("gndAlt")) = False Then
                        results.Add("V020", .Item("gndAlt"))
                    End If

                    If checkNull(.Item("gndColor")) = False Then
                        results.Add("V021", .Item("gndColor"))
                    End If

                    If checkNull(.Item("sightColor")) = False Then
                        results.Add("V022", .Item("sightColor"))
                    End If


                    If checkNull(.Item("sightAlt")) = False Then
                        results.Add("V023", .Item("sightAlt"))
                    End If

                    If checkNull(.Item("sightMark")) = False Then
                        results.Add("V024", .Item("sightMark"))
                    End If

                    If checkNull(.Item("sightHdng")) = False Then
                        results.Add("V025", .Item("sightHdng"))
                    End If

                    If checkNull(.Item("sightSpeed")) = False Then
                        results.Add("V026", .Item("sightSpeed"))
                    End If

                    If checkNull(.Item("intRec")) = False Then
                        results.Add("V027", .Item("intRec"))
                    End If

                    If checkNull(.Item("sightCity")) = False Then
                        results.Add("V028", .Item("sightCity"))
                    End If

                    If checkNull(.Item("sightState")) = False Then
                        results.Add("V029", .Item("sightState"))
                    End If

                    If checkNull(.Item("sightDist")) = False Then
                        results.Add("V030", .Item("sightDist"))
                    End If

                    ' The informant's coordinates have their own Try block, so a conversion
                    ' failure here is swallowed: V031 may be filled while V032 is not, and the
                    ' rest of the form is still built.
                    Try
                        If checkNull(.Item("infLat")) = False Then
                            results.Add("V031", toDegrees(.Item("infLat"), 1))
                        End If
                        If checkNull(.Item("infLong")) = False Then
                            results.Add("V032", toDegrees(.Item("infLong"), 1))
                        End If
                    Catch ex As Exception

                    End Try

                    If checkNull(.Item("informAlt")) = False Then
                        results.Add("V033", .Item("informAlt"))
                    End If

                    ' One sightTime value fills two fields, time in V034 and date in V035; if
                    ' CDate cannot parse it, the exception reaches the outer handler and no form
                    ' is produced.
                    If checkNull(.Item("sightTime")) = False Then
                        results.Add("V034", Format(CDate(.Item("sightTime")), "HH:mm"))
                        results.Add("V035", Format(CDate(.Item("sightTime")), "MM/dd/yy"))
                    End If
                    If checkNull(.Item("wxVis")) = False Then
                        results.Add("V036", .Item("wxVis"))
                    End If
                    If checkNull(.Item("sightRemarks")) = False Then
                        results.Add("V037", .Item("sightRemarks"))
                    End If
                    If checkNull(.Item("resolution")) = False Then
                        results.Add("V038", .Item("resolution"))
                    End If
                    ' leadClosed is split into time and date the same way as sightTime and has the
                    ' same failure behaviour.
                    If checkNull(.Item("leadClosed")) = False Then
                        results.Add("V039", Format(CDate(.Item("leadClosed")), "HH:mm"))
                        results.Add("V040", Format(CDate(.Item("leadClosed")), "MM/dd/yy"))
                    End If
                    If checkNull(.Item("intName")) = False Then
                        results.Add("V041", .Item("intName"))
                    End If
                    If checkNull(.Item("intHome")) = False Then
                        results.Add("V043", .Item("intHome"))
                    End If
                    If checkNull(.Item("intCell")) = False Then
                        results.Add("V044", .Item("intCell"))
                    End If
                    If checkNull(.Item("intWork")) = False Then
                        results.Add("V047", .Item("intWork"))
                    End If
                    If checkNull(.Item("intAlt")) = False Then
                        results.Add("V048", .Item("intAlt"))
                    End If
                    If checkNull(.Item("inteMail")) = False Then
                        results.Add("V051", .Item("inteMail"))
                    End If
                    ' V042 is added after V051; the order of Add calls does not matter in a
                    ' Hashtable, only the key that names the field.
                    If checkNull(.Item("intAddr")) = False Then
                        results.Add("V042", .Item("intAddr"))
                    End If
                    If checkNull(.Item("invHome")) = False Then
                        results.Add("V045", .Item("invHome"))
                    End If
                    If checkNull(.Item("invCell")) = False Then
                        results.Add("V046", .Item("invCell"))
                    End If
                    If checkNull(.Item("invWork")) = False Then
                        results.Add("V049", .Item("invWork"))
                    End If
                    If checkNull(.Item("invAlt")) = False Then
                        results.Add("V050", .Item("invAlt"))
                    End If
                    If checkNull(.Item("invMail")) = False Then
                        results.Add("V052", .Item("invMail"))
                    End If
                    If checkNull(.Item("sightEng")) = False Then
                        results.Add("V053", .Item("sightEng"))
                    End If
                    ' This Try block covers the qualification, role, wing, gear and sound
                    ' checkboxes; an exception skips the remaining checks inside this block only,
                    ' and the form is still produced.
                    Try
                        If checkNull(.Item("contactQual")) = False Then
                            Dim sTemp As String = .Item("contactQual")
                            ' "None" starts out checked and is cleared as soon as any
                            ' qualification code is found. InStr is a case-sensitive substring
                            ' test, so contactQual "GA IFR" clears None and checks GA Pilot and
                            ' IFR, while "ga" or "XYZ" leaves only None checked.
                            results.Add("None", "On")
                            If InStr(sTemp, "SP") > 0 Then
                                results.Item("None") = ""
                                results.Add("Sport Pilot", "On")
                            End If
                            If InStr(sTemp, "GA") > 0 Then
                                results.Item("None") = ""
                                results.Add("GA Pilot", "On")
                            End If
                            If InStr(sTemp, "CM") > 0 Then
                                results.Item("None") = ""
                                results.Add("Commercial Pilot", "On")
                            End If
                            If InStr(sTemp, "IFR") > 0 Then
                                results.Item("None") = ""
                                results.Add("IFR", "On")
                            End If
                            If InStr(sTemp, "CFI") > 0 Then
                                results.Item("None") = ""
                                results.Add("CFI", "On")
                            End If
                            ' The code CF2 checks the CFII box; a value that contains both CFI and
                            ' CF2 checks both boxes.
                            If InStr(sTemp, "CF2") > 0 Then
                                results.Item("None") = ""
                                results.Add("CFII", "On")
                            End If
                            If InStr(sTemp, "MIL") > 0 Then
                                results.Item("None") = ""
                                results.Add("Military", "On")
                            End If
                        End If
                        If checkNull(.Item("intNameFirst")) = False Then
                            Dim sTemp As String = .Item("intNameFirst")
                            ' None_2 works like None for the person's role: it stays checked when
                            ' intNameFirst contains neither RP nor RL, and it is also checked when
                            ' the column is null.
                            results.Add("None_2", "On")
                            If InStr(sTemp, "RP") > 0 Then
                                results.Item("None_2") = ""
                                results.Add("Pilot", "On")
                            End If
                            If InStr(sTemp, "RL") > 0 Then
                                results.Item("None_2") = ""
                                results.Add("Passenger", "On")
                            End If
                        Else
                            results.Add("None_2", "On")
                        End If
                        If checkNull(.Item("sightWing")) = False Then
                            ' Only the exact values "High" and "Low" check a box; any other wing
                            ' value checks neither.
                            Select Case .Item("sightWing")
                                Case "High"
                                    results.Add("High", "On")
                                Case "Low"
                                    results.Add("Low", "On")

                            End Select
                        End If
                        If checkNull(.Item("sightGear")) = False Then
                            ' Gear follows the same rule: only exactly "Up" or "Down" checks a
                            ' landing-gear box.
                            Select Case .Item("sightGear")
                                Case "Up"
                                    results.Add("Landing Gear Up", "On")
                                Case "Down"
                                    results.Add("Landing Gear Down", "On")

                            End Select
                        End If
                        ' The sound codes are independent substring tests, so MIS and SMK can both
                        ' be checked for one lead.
                        If checkNull(.Item("sightSound")) = False Then
                            Dim sTemp As String = .Item("sightSound")
                            If InStr(sTemp, "MIS") > 0 Then
                                results.Add("Engine Misfiring", "On")
                            End If
                            If InStr(sTemp, "SMK") > 0 Then
                                results.Add("Smoking", "On")
                            End If
                        End If
                    Catch ex As Exception

                    End Try

                    Try
                        ' LCase makes the type match case-insensitive, and any unlisted type,
                        ' including an empty one, checks Other. If the value cannot be converted
                        ' to text, the failure is swallowed and no type box is checked.
                        Select Case LCase(.Item("type"))
                            Case "sighting"
                                results.Add("Sighting", "On")
                            Case "sound"
                                results.Add("Sound", "On")
                            Case "elt"
                                ' The elt type checks the field V094 instead of a field named
                                ' after the type.
                                results.Add("V094", "On")
                            Case "smoke"
                                ' The lead-type box is "Smoke", while the weather code SMK checks
                                ' "Smoke_2", so both boxes can be set without a duplicate-key
                                ' error.
                                results.Add("Smoke", "On")
                            Case "ntap"
                                results.Add("NTAP", "On")
                            Case "interview"
                                results.Add("Interview", "On")
                            Case "wreckage"
                                results.Add("Wreckage", "On")
                            Case "signal"
                                results.Add("Signal", "On")
                            Case "bkn trees"
                                results.Add("Bkn Trees", "On")
                            Case "burn area"
                                results.Add("Burn Area", "On")
                            Case "pilot info"
                                results.Add("Pilot Info", "On")
                            Case "psngr info"
                                results.Add("Psngr Info", "On")
                            Case "aircraft info"
                                results.Add("aircraft Info", "On")
                            Case "overdue"
                                results.Add("Overdue", "On")
                            Case Else
                                results.Add("Other", "On")
                        End Select

                    Catch ex As Exception

                    End Try
                    'wxDesc
                    If checkNull(.Item("wxDesc")) = False Then
                        ' Each weather code is tested separately, so one wxDesc such as "DAY CLR
                        ' WIN" checks Daytime, Clear and Windy together.
                        Dim sTemp As String = .Item("wxDesc")
                        If InStr(sTemp, "DAY") > 0 Then
                            results.Add("Daytime", "On")
                        End If
                        If InStr(sTemp, "NIT") > 0 Then
                            results.Add("Night time", "On")
                        End If
                        If InStr(sTemp, "CLR") > 0 Then
                            results.Add("Clear", "On")
                        End If
                        If InStr(sTemp, "OVR") > 0 Then
                            results.Add("Overcast", "On")
                        End If
                        If InStr(sTemp, "FOG") > 0 Then
                            results.Add("Fog", "On")
                        End If
                        If InStr(sTemp, "RAN") > 0 Then
                            results.Add("Rain", "On")
                        End If
                        If InStr(sTemp, "DRZ") > 0 Then
                            results.Add("Drizzle", "On")
                        End If
                        If InStr(sTemp, "SNO") > 0 Then
                            results.Add("Snow", "On")
                        End If
                        If InStr(sTemp, "DAW") > 0 Then
                            results.Add("Dawn", "On")
                        End If
                        If InStr(sTemp, "DSK") > 0 Then
                            results.Add("Dusk", "On")
                        End If
                        If InStr(sTemp, "CLD") > 0 Then
                            results.Add("Cloudy", "On")
                        End If
                        If InStr(sTemp, "SMK") > 0 Then
                            results.Add("Smoke_2", "On")
                        End If
                        If InStr(sTemp, "SLT") > 0 Then
                            results.Add("Sleet", "On")
                        End If
                        If InStr(sTemp, "HAL") > 0 Then
                            results.Add("Hail", "On")
                        End If
                        If InStr(sTemp, "WIN") > 0 Then
                            results.Add("Windy", "On")
                        End If
                    End If
                    'intCity - used as closeout checkboxes.
                    If checkNull(.Item("intCity")) = False Then
                        ' intCity stores closeout flags rather than a city; the matches are
                        ' case-sensitive, so "nothing found" in lower case checks nothing.
                        Dim sTemp As String = .Item("intCity")
                        If InStr(sTemp, "ClosedNR") > 0 Then
                            results.Add("Closed Not Relevant", "On")
                        End If
                        If InStr(sTemp, "Nothing Found") > 0 Then
                            results.Add("ClosedNF", "On")
                        End If

                    End If


                    ' The output file is named after the lead's id, so printing the same lead
                    ' again targets the same path; any earlier copy is deleted so the fill writes
                    ' a fresh file.
                    sPath = ICS302Location & "\ICS302L-" & .Item("id") & ".pdf"
                    If File.Exists(sPath) Then File.Delete(sPath)
                    Dim FF As New FillinForm
                    If File.Exists(sPath) Then File.Delete(sPath)
                    ' Main1 receives the collected values, the blank template and the destination
                    ' path; sPath is only opened or returned after this call finishes without
                    ' throwing.
                    FF.Main1(results, F1, sPath)

                    ' Process.Start hands the finished PDF to whatever program the system
                    ' associates with PDF files.
                    If showPDF Then Process.Start(sPath)
                End With
            End If
        Catch ex As Exception
            IncidentFolder = 1
            sPath = ""
            ' The failure is shown to the user, and it replaces the result with "", so callers
            ' must check for an empty path.
            MsgBox("Unable to create the ICS 302 form: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        ' Returns "" when no lead matches fid or when any failure occurs while building or
        ' writing the form; a failure is also reported in a message box.
        Return sPath
    End Function
#End Region

End Module
