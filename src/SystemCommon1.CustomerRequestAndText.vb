' Produces printable documents and converts text fragments for the SystemCommon1 module.
' printCustomerRequest loads one Requests row into a hashtable keyed by form field name. It passes
' the hashtable, a template PDF and an output path to FillinForm.Main1, and can then open the
' result. taskingOrder loads one Taskings row and runs its multiline fields through text2html. It
' builds an HTML page, writes it into a folder per wing, incident and date, and returns the file
' path. The remaining functions pull numbers or marked-off pieces out of free text.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Partial Module SystemCommon1

    ' =============================================================================
    ' FORM GENERATING
    ' -----------------------------------------
    Function printCustomerRequest(ByVal eventName As String, seq As Integer, _
                                  Optional ByVal showPDF As Boolean = True) As String
        Dim myForm As New FillinForm
        Dim mySet As DataSet
        Dim myRow As DataRow

        ' The keys are the field names used by FillinForm.Main1. A column that is null adds no
        ' key, so the matching form field is left unfilled.
        Dim myHash As New Hashtable

        ' fixTic escapes the event name before it goes into the query. seq is numeric and is
        ' joined in directly.
        mySet = SQLquery("SELECT * FROM Requests WHERE eventName='" & fixTic(eventName) & "' AND sequence=" & seq)
        If dataEOF(mySet) = False Then
            ' Only the first matching row is used. If no row matches, the hashtable stays empty
            ' and an almost blank form is still produced.
            myRow = mySet.Tables(0).Rows(0)
            Dim incidentID = myRow("sequence").ToString
            If checkNull(myRow("customer")) = False Then myHash.Add("customerName", myRow("customer"))
            If checkNull(myRow("contact")) = False Then myHash.Add("customerContact", myRow("contact"))
            If checkNull(myRow("contactPhone")) = False Then myHash.Add("customerPhone", myRow("contactphone"))
            If checkNull(myRow("contactTitle")) = False Then myHash.Add("customerTitle", myRow("contactTitle"))
            If checkNull(myRow("contactEmail")) = False Then myHash.Add("customerEmail", myRow("contactEmail"))
            If checkNull(myRow("contactAvail")) = False Then myHash.Add("customerAvail", myRow("contactAvail"))

            ' Date columns are formatted as two-digit month/day/year plus 24-hour time. Other
            ' columns are passed as the raw column value.
            If checkNull(myRow("dateReceived")) = False Then myHash.Add("received", Format(myRow("dateReceived"), "MM/dd/yy HH:mm"))
            If checkNull(myRow("loName")) = False Then myHash.Add("LOname", myRow("loName"))
            If checkNull(myRow("request")) = False Then myHash.Add("request", myRow("request"))
            If checkNull(myRow("startTime")) = False Then myHash.Add("startTime", myRow("startTime"))
            If checkNull(myRow("location")) = False Then myHash.Add("location", myRow("location"))
            If checkNull(myRow("endTime")) = False Then myHash.Add("resultDue", Format(myRow("endTime"), "MM/dd/yy HH:mm"))
            If checkNull(myRow("resultFormat")) = False Then myHash.Add("resultFormat", myRow("resultFormat"))
            If checkNull(myRow("resultXmit")) = False Then myHash.Add("resultMethod", myRow("resultXmit"))
            If checkNull(myRow("priority")) = False Then myHash.Add("priority", myRow("priority"))
            If checkNull(myRow("mou")) = False Then myHash.Add("mou", myRow("mou"))
            If checkNull(myRow("altDates")) = False Then myHash.Add("altDate", myRow("altDates"))
            If checkNull(myRow("relPriority")) = False Then myHash.Add("relPriority", myRow("relPriority"))
            If checkNull(myRow("planning")) = False Then myHash.Add("submitDate", Format(myRow("planning"), "MM/dd/yy HH:mm"))
            ' The incident text gets the sequence number appended after two spaces. For sequence 7
            ' it ends in "  Seq - 7". This combined value also names the output file.
            If checkNull(myRow("incident")) = False Then myHash.Add("incident", expandIncident(myRow("incident")) _
                & "  Seq - " & myRow("sequence").ToString)
            If checkNull(myRow("msnSymbol")) = False Then myHash.Add("MissionSymbol", myRow("msnSymbol"))
            If checkNull(myRow("deliverables")) = False Then myHash.Add("deliverables", myRow("deliverables"))


        End If


        Dim subdir As String = BuildTargetPDFfolder("Generic")
        ' A missing "incident" key makes the Hashtable lookup return Nothing, so the file is named
        ' "CustRequest - .pdf".
        subdir = subdir & "\CustRequest - " & myHash("incident") & ".pdf"
        ' Any earlier output at the same path is removed first, so Main1 writes a fresh file for
        ' this request.
        If File.Exists(subdir) Then File.Delete(subdir)
        myForm.Main1(myHash, Application.StartupPath & "\CAPcustomerTaskingRequest.pdf", subdir)

        If showPDF = True Then Process.Start(subdir)

        ' The path is returned even when the PDF is not opened, so callers can attach or open it
        ' later.
        Return subdir
    End Function


    Function taskingOrder(ByVal shortname As String, ByVal sortie As String, ByVal incident As String, _
                         ByVal mydate As Date) As String
        Dim mySet As DataSet
        Dim myRow As DataRow

        Dim fid As String, myHTML As String = ""
        ' Each section defaults to "&nbsp;" so that an empty or null field still renders as a
        ' visible paragraph.
        Dim myDescription As String = "&nbsp;"
        Dim myCommunications As String = "&nbsp;"
        Dim myDeliverables As String = "&nbsp;"
        Dim myHazards As String = "&nbsp;"
        Dim myContingencies As String = "&nbsp;"
        ' Stays "NOT APPROVED" when no tasking row matches or the safety column is null.
        Dim safety As String = "NOT APPROVED"

        mySet = SQLquery("SELECT * FROM Taskings WHERE incident='" & fixTic(incident) & "' AND shortDesc='" & fixTic(shortname) & "'")
        If dataEOF(mySet) = False Then
            ' Only the first row matching both incident and short description is read.
            myRow = mySet.Tables(0).Rows(0)
            fid = myRow("fid")
            If checkNull(myRow("description")) = False Then myDescription = myRow("description")
            If checkNull(myRow("communications")) = False Then myCommunications = myRow("communications")
            If checkNull(myRow("deliverables")) = False Then myDeliverables = myRow("deliverables")
            If checkNull(myRow("hazards")) = False Then myHazards = myRow("hazards")
            If checkNull(myRow("contingencies")) = False Then myContingencies = myRow("contingencies")
            If checkNull(myRow("safety")) = False Then safety = myRow("safety")
        End If

        'replace carriage returns with <br> for html readability
        myDescription = text2html(myDescription)
        ' This conversion must happen before the sections are joined into the page. Otherwise line
        ' breaks in the database text would collapse when the HTML is shown.
        myCommunications = text2html(myCommunications)
        myDeliverables = text2html(myDeliverables)
        myHazards = text2html(myHazards)
        myContingencies = text2html(myContingencies)

        ' Create the html formatted text
        myHTML = myHTML & "<HTML>"
        myHTML = myHTML & "<HEAD>"
        myHTML = myHTML & "<META NAME='GENERATOR' Content='Microsoft Visual Studio 6.0'>"
        myHTML = myHTML & "<TITLE></TITLE>"
        myHTML = myHTML & "</HEAD>"
        myHTML = myHTML & "<BODY>"
        ' WingID is trimmed here and again in the folder path. Padding in it would otherwise show
        ' up in the heading and in the directory name.
        myHTML = myHTML & "<P align=center><FONT face=Arial size=5><STRONG>" & Trim(WingID) & " Wing "
        myHTML = myHTML & "Tasking Order</STRONG></FONT></P>"
        myHTML = myHTML & "<P><FONT face=Arial><STRONG><U><FONT size=4>Task "
        myHTML = myHTML & "Identification</FONT></U></STRONG> - <FONT size=4>" & expandIncident(incident) & " "
        myHTML = myHTML & shortname & "</FONT></FONT></P>"
        myHTML = myHTML & "<TABLE cellSpacing=1 cellPadding=1 width='80%' border=0> "
        myHTML = myHTML & "<TR>"
        myHTML = myHTML & "<TD><STRONG><U><FONT size=4>Task Description</FONT></U></STRONG></TD>"
        myHTML = myHTML & "<TD align=right><STRONG><FONT size=4>Safety Check: " & safety & "</FONT></STRONG></TD></TABLE>"
        myHTML = myHTML & "<BLOCKQUOTE dir=ltr style='MARGIN-RIGHT: 120px'>"
        myHTML = myHTML & "  <P><FONT face=Arial size=4>" & myDescription & "</FONT></P></BLOCKQUOTE>"
        myHTML = myHTML & "<P><FONT face=Arial size=4><STRONG><U>Communications</U></STRONG></FONT></P>"
        myHTML = myHTML & "<BLOCKQUOTE dir=ltr style='MARGIN-RIGHT: 120px'>"
        myHTML = myHTML & "  <P><FONT face=Arial size=4>" & myCommunications & "</FONT></P></BLOCKQUOTE>"
        myHTML = myHTML & "<P><FONT face=Arial size=4><STRONG><U>Deliverables</U></STRONG></FONT></P>"
        myHTML = myHTML & "<BLOCKQUOTE dir=ltr style='MARGIN-RIGHT: 120px'>"
        myHTML = myHTML & "  <P><FONT face=Arial size=4>" & myDeliverables & "</FONT></P></BLOCKQUOTE>"
        myHTML = myHTML & "<P><FONT face=Arial size=4><STRONG><U>Hazards</U></STRONG></FONT></P>"
        myHTML = myHTML & "<BLOCKQUOTE dir=ltr style='MARGIN-RIGHT: 120px'>"
        myHTML = myHTML & "  <P><FONT face=Arial size=4>" & myHazards & "</FONT></P></BLOCKQUOTE>"
        myHTML = myHTML & "<P><FONT face=Arial size=4><STRONG><U>Contingencies</U></STRONG></FONT></P>"
        myHTML = myHTML & "<BLOCKQUOTE dir=ltr style='MARGIN-RIGHT: 120px'>"
        myHTML = myHTML & "  <P><FONT face=Arial size=4>" & myContingencies & "</FONT></P></BLOCKQUOTE>"
        myHTML = myHTML & "<P><FONT face=Arial size=2>A copy of this tasking order shall be attached to the "
        myHTML = myHTML & "CAPF104/109 given to the crew prior to departure.</FONT></P>"
        myHTML = myHTML & "</BODY>"
        myHTML = myHTML & "</HTML>"

        ' No separator is inserted between IMUdbPath and the wing ID. The folder nests wing,
        ' stripped incident and a day-abbreviated-month-two-digit-year folder, and is created if
        ' missing.
        Dim folder = (IMUdbPath & Trim(WingID) & "\" & stripIncident(incident) & "\" & Format(mydate, "dd MMM yy"))
        If Directory.Exists(folder) = False Then Directory.CreateDirectory(folder)
        ' The file name starts with a yyMMdd date, so files sort by date. Creating the same sortie
        ' again on the same date reuses the name.
        Dim filename As String = folder & "\" & Format(mydate, "yyMMdd") & "DOS Tasking-" & sortie & " " & stripIncident(incident) & ".htm"

        ' save the htm formatted text to a file
        Dim writer As New System.IO.StreamWriter(filename)
        ' StreamWriter created from a path replaces any existing file with that name.
        writer.WriteLine(myHTML)
        writer.Close()

        taskingOrder = filename

    End Function


    ''' <summary>
    ''' Converts numeric text to an integer string, so "3.7" gives "3". Int rounds down, so "-3.7"
    ''' gives "-4".
    ''' </summary>
    Public Function Zero1(ByVal rawText As String) As String
        ' In VB a string compared with Nothing is also equal when empty, so both null and ""
        ' return "0".
        If rawText = Nothing Then
            Zero1 = "0"
        Else
            Zero1 = Int(rawText).ToString
        End If
    End Function


    ''' <summary>
    ''' Returns the text before the first " /". For "ABC /DEF" the position is 4, Mid takes "ABC ",
    ''' and Trim gives "ABC".
    ''' </summary>
    Function readToSlash(ByVal rawtext As String) As String
        Dim result As String = "", myPosn As Integer
        myPosn = InStr(rawtext, " /")
        If myPosn > 0 Then
            result = Trim(Mid(rawtext, 1, myPosn))
            ' Any slashes earlier in the kept part are also removed, so "A/B /C" gives "AB".
            result = result.Replace("/", "")
        Else
            ' With no " /" the whole input comes back unchanged.
            result = rawtext
        End If
        Return result
    End Function


    ''' <summary>
    ''' Keeps everything up to and including the first "]" and then strips all square brackets.
    ''' "[X1] rest" gives "X1", and "ab[c]" gives "abc". With no "]" the result is an empty string.
    ''' </summary>
    Function readBrackets(ByVal rawtext As String) As String
        Dim result As String = "", myPosn As Integer
        myPosn = InStr(rawtext, "]")
        If myPosn > 0 Then
            result = Trim(Mid(rawtext, 1, myPosn))
            result = result.Replace("[", "")
            result = result.Replace("]", "")
        End If
        Return result
    End Function

    ''' <summary>
    ''' Extracts the text between the first "(" and the first ")". For "Alpha (B12) x" the positions
    ''' are 7 and 11, so Mid takes "(B12)" and the result is "B12".
    ''' </summary>
    Function readParens(ByVal rawtext As String) As String
        Dim result As String = "", myPosn1 As Integer, myPosn2 As Integer
        myPosn1 = InStr(rawtext, "(")
        myPosn2 = InStr(rawtext, ")")
        ' With no "(" the slice starts at the first character, so "B12) x" still gives "B12".
        If myPosn1 = 0 Then myPosn1 = 1
        If myPosn2 > 0 Then
            result = Trim(Mid(rawtext, myPosn1, myPosn2 - myPosn1 + 1))
            result = result.Replace("(", "")
            result = result.Replace(")", "")
        End If
        Return Trim(result)
    End Function


    ''' <summary>
    ''' Each CR and each LF becomes "&lt;BR&gt;" on its own, so a CRLF pair gives two breaks. A tab
    ''' becomes five non-breaking spaces. All other characters are copied unchanged.
    ''' </summary>
    Public Function text2html(ByVal rawText As String) As String
        Dim resultText As String = ""
        ' Len of Nothing is 0, so null input skips the loop and returns an empty string.
        For i = 1 To Len(rawText)
            Select Case Mid(rawText, i, 1)
                Case vbLf
                    resultText = resultText & "<BR>"
                Case vbCr
                    resultText = resultText & "<BR>"
                Case vbTab
                    resultText = resultText & "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;"
                Case Else
                    resultText = resultText & Mid(rawText, i, 1)
            End Select
        Next
        Return resultText
    End Function




End Module
