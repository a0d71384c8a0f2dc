' Builds a filled-in ICS 201 incident briefing PDF for one facility and operational period, and
' offers helpers that stamp an image onto the first page of a PDF. printICS201 turns ICS201 rows
' for the mission, facility and shifted period time into a Hashtable of form values, which
' FillinForm.Main1 writes into a copy of the ICS_201_CG.pdf template. When a sketch row supplied
' an image, AddImageToPDF lays it over page 1 to give ICS201.pdf; otherwise the filled file is
' renamed to that name. AddgoogleToPDF scales an image to fit a fixed box before stamping it.
Imports System.IO
Imports MySql.Data.MySqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Drawing.Printing
Imports System.Security.Cryptography

Partial Module SystemCommon1

    ''' <summary>
    ''' Returns no value; its result is ICS201.pdf in the period's target folder, opened in the
    ''' default viewer when showPDF is True.
    ''' </summary>
    Public Function printICS201(ByVal facility As String, ByVal opsPeriod As String, Optional ByVal showPDF As Boolean = True)

        Dim parms As New Hashtable
        Dim ipdf As New FillinForm
        Dim rec As DataRow
        Dim PDFfn As String
        Dim ds As DataSet
        Dim dt As DateTime
        Dim sql As String
        Dim tmpFN As String
        Dim sourcePDFpath As String
        Dim targetPDFpath As String
        Dim AddressPicture As System.Drawing.Image
        Dim OrgExtension As String

        workingPeriod = opsPeriod
        ' The stored eventtime is the period shifted by ICPoffset hours, so an offset of 5 turns
        ' 08:00 into 13:00 for the lookup.
        dt = DateAdd(DateInterval.Hour, ICPoffset, CDate(opsPeriod))

        parms.Clear()
        parms.Add("IncidentName", myMissionName & "  (" & facility & ")")

        ' Only rows with a fid are read; incident and facility pass through fixTic before being
        ' quoted into the SQL text.
        sql = "SELECT type, value1, fid FROM ICS201 WHERE fid is not null AND " &
                    "incident=" & "'" & fixTic(myMissionName) & "'" &
                    " AND facility=" & "'" & fixTic(facility) & "'" &
                    " AND eventtime=" & "'" & MYSQLdate(dt) & "'"

        tmpFN = BuildTargetPDFfolder(opsPeriod)
        sourcePDFpath = tmpFN & "\ICS201A.pdf"
        targetPDFpath = tmpFN & "\ICS201.pdf"

        ' Old outputs are removed first, because the rename below cannot replace an existing
        ' ICS201.pdf.
        If File.Exists(sourcePDFpath) = True Then File.Delete(sourcePDFpath)
        If File.Exists(targetPDFpath) = True Then File.Delete(targetPDFpath)

        ds = SQLquery(sql)
        ' With no rows, parms holds only IncidentName, so the template is filled with just the
        ' title and no prepared date.
        If dataEOF(ds) = False Then
            ' Collects one CRLF-ended line per extended role, e.g. "AOBD (name)", for a single
            ' OrgExtension field.
            OrgExtension = ""
            ' Each type may appear only once in the result, since Hashtable.Add throws on a
            ' repeated key.
            For Each rec In ds.Tables(0).Rows
                Select Case LCase(rec.Item("type"))
                    Case "sketch"
                        If checkNull(rec.Item("value1")) = False Then
                            tmpFN = rec.Item("value1")
                            Try
                                ' Any saved copy of the sketch under the dt-based folder is
                                ' deleted, ignoring failures; the picture itself is read from the
                                ' FTP stream, not from that file.
                                File.Delete(BuildTargetPDFfolder(dt) & "\" & rec.Item("value1"))
                            Catch ex As Exception

                            End Try
                            AddressPicture = System.Drawing.Image.FromStream(getImageFromFTP(rec.Item("fid")))
                            ' imageURL is set in the same branch that loads AddressPicture, so the
                            ' stamping step later only runs with a loaded image.
                            parms.Add("imageURL", BuildTargetPDFfolder(dt) & "\" & rec.Item("value1"))
                        End If
                    Case "situation"
                        parms.Add("CurrentSituation", rec.Item("value1"))
                    Case "author"
                        parms.Add("PreparedBy", rec.Item("value1"))
                    Case "actions"
                        parms.Add("ActionsRow", rec.Item("value1"))
                    Case "ic"
                        parms.Add("Org1", rec.Item("value1"))
                    Case "dic"
                        parms.Add("Org2", rec.Item("value1"))
                    Case "lo"
                        parms.Add("Org7", rec.Item("value1"))
                    Case "mc"
                        parms.Add("Org5", rec.Item("value1"))
                    Case "mso"
                        parms.Add("Org6", rec.Item("value1"))
                    Case "io"
                        parms.Add("Org8", rec.Item("value1"))
                    Case "osc"
                        parms.Add("OrgOSC", rec.Item("value1"))
                    Case "psc"
                        parms.Add("OrgPSC", rec.Item("value1"))
                    Case "lsc"
                        parms.Add("OrgLSC", rec.Item("value1"))
                    Case "fasc"
                        parms.Add("OrgFASC", rec.Item("value1"))

                    Case "aobd"
                        OrgExtension = OrgExtension & "AOBD (" & rec.Item("value1") & ")" & Chr(13) & Chr(10)
                        parms.Add("OrgAOBD", rec.Item("value1"))
                    Case "cul"
                        OrgExtension = OrgExtension & "CUL (" & rec.Item("value1") & ")" & Chr(13) & Chr(10)
                        parms.Add("OrgCUL", rec.Item("value1"))
                    Case "gbd"
                        OrgExtension = OrgExtension & "GBD (" & rec.Item("value1") & ")" & Chr(13) & Chr(10)
                        parms.Add("OrgGBD", rec.Item("value1"))
                    Case "flm"
                        OrgExtension = OrgExtension & "FLM (" & rec.Item("value1") & ")" & Chr(13) & Chr(10)
                        parms.Add("OrgFLM", rec.Item("value1"))
                    Case "sbm"
                        OrgExtension = OrgExtension & "Staging Area Mgr (" & rec.Item("value1") & ")" & Chr(13) & Chr(10)
                        parms.Add("OrgSBM", rec.Item("value1"))
                    Case "prepared"
                        parms.Add("DatePrepared", Format(CDate(rec.Item("value1")), "MM/dd/yyyy"))
                        parms.Add("TimePrepared", Format(CDate(rec.Item("value1")), "HH:mm"))
                    Case Else
                        If LCase(rec.Item("type")) Like "resc_l*" Then
                            ' Row and column come from fixed character positions: "resc_l03c2"
                            ' gives Mid(,7,2)="03" and Mid(,10,1)="2", producing key
                            ' ResourcesRow4Col3.
                            parms.Add("ResourcesRow" & CInt(Int(Mid(rec.Item("type"), 7, 2)) + 1) & "Col" & CInt(Int(Mid(rec.Item("type"), 10, 1)) + 1), rec.Item("value1"))
                        End If
                End Select
            Next
            Try
                ' A missing key yields Nothing, which VB treats as equal to "", so the period
                ' start is used as the prepared date and time.
                If CStr(parms.Item("DatePrepared")) = Nothing Then
                    parms.Add("DatePrepared", Format(CDate(opsPeriod), "MM/dd/yyyy"))
                    parms.Add("TimePrepared", Format(CDate(opsPeriod), "HH:mm"))
                End If
            Catch ex As Exception
                parms.Add("DatePrepared", Format(CDate(opsPeriod), "MM/dd/yyyy"))
                parms.Add("TimePrepared", Format(CDate(opsPeriod), "HH:mm"))
            End Try
            If OrgExtension <> "" Then
                parms.Add("OrgExtension", OrgExtension)
            End If
        End If

        ' The collected values, the template beside the executable and the intermediate
        ' ICS201A.pdf path are handed to Main1, which must produce sourcePDFpath for the steps
        ' below.
        ipdf.Main1(parms, (Application.StartupPath & "\ICS_201_CG.pdf"), sourcePDFpath)


        ' A missing imageURL key returns Nothing, and Nothing <> "" is False in VB, so forms
        ' without a sketch take the rename branch.
        If parms.Item("imageURL") <> "" Then
            ' Places the sketch at (65,250) with height 300 and width 500, passed in the y and x
            ' parameters.
            AddImageToPDF(sourcePDFpath, AddressPicture, targetPDFpath, 65, 250, 300, 500)
            File.Delete(sourcePDFpath)
        Else
            My.Computer.FileSystem.RenameFile(sourcePDFpath, "ICS201.pdf")
        End If

        Try
            ' After the rename or delete above the file is normally gone; any error here is
            ' ignored.
            File.Delete(sourcePDFpath)
        Catch ex As Exception

        End Try

        If showPDF = True Then Process.Start(targetPDFpath)

    End Function
    ''' <summary>
    ''' The image disposal at the Using below means the caller's image cannot be used after this
    ''' call.
    ''' </summary>
    Public Sub AddImageToPDF(ByVal inputPDF As String, ByVal MyImage As System.Drawing.Image,
                             ByVal outputPDF As String, Optional ByVal xpos As Integer = 65,
                             Optional ByVal yPos As Integer = 250,
                             Optional ByVal y As Integer = 590,
                             Optional ByVal x As Integer = 400)
        Dim reader As PdfReader
        Dim stamper As PdfStamper
        Dim Overlay As Object
        Dim gimage As iTextSharp.text.Image

        Using fsInput As New FileStream(inputPDF, FileMode.Open, FileAccess.Read, FileShare.Read)
            Using MyImage
                Using fsOutput As New FileStream(outputPDF, FileMode.Create, FileAccess.Write, FileShare.None)

                    reader = New PdfReader(fsInput)
                    stamper = New PdfStamper(reader, fsOutput)
                    Overlay = stamper.GetOverContent(1)

                    ' The image is re-encoded as JPEG bytes before iTextSharp loads it.
                    gimage = iTextSharp.text.Image.GetInstance(ImageBytes(MyImage, System.Drawing.Imaging.ImageFormat.Jpeg))
                    gimage.SetAbsolutePosition(xpos, yPos)
                    ' Parameter y sets the height and x the width; the position is in PDF points
                    ' from the page's lower-left corner.
                    gimage.ScaleAbsoluteHeight(y)
                    gimage.ScaleAbsoluteWidth(x)
                    Overlay.AddImage(gimage)
                    ' Closing the stamper writes the output PDF and must run before the output
                    ' stream's Using block ends.
                    stamper.Close()
                End Using
            End Using
        End Using

    End Sub


    ''' <summary>
    ''' Fits the image into a box 500 points wide and 285 tall at (65,65) on page 1; the max names
    ''' are used crosswise, maxWidth capping height and maxHeight capping width.
    ''' </summary>
    Public Sub AddgoogleToPDF(ByVal inputPdf As String, ByVal ms As System.Drawing.Image, ByRef outputPDF As String)
        Using fsInput As New FileStream(inputPdf, FileMode.Open, FileAccess.Read, FileShare.Read)
            Using fsOutput As New FileStream(outputPDF, FileMode.Create, FileAccess.Write, FileShare.None)

                Dim maxWidth As Single = 285
                Dim maxHeight As Single = 500
                Dim offsetX As Single = 0
                Dim scale As Single

                Dim reader = New PdfReader(fsInput)
                Dim stamper = New PdfStamper(reader, fsOutput)
                Dim Overlay As Object = stamper.GetOverContent(1)

                Dim gimage = iTextSharp.text.Image.GetInstance(ImageBytes(ms, System.Drawing.Imaging.ImageFormat.Jpeg))

                ' For a 400x300 image scale is 0.75; 0.75*500=375 exceeds 285, so height becomes
                ' 285, width 380 and offsetX (500-380)/2=60.
                scale = gimage.Height / gimage.Width
                If scale * maxHeight > maxWidth Then
                    gimage.ScaleAbsoluteHeight(maxWidth)
                    gimage.ScaleAbsoluteWidth(maxWidth / scale)
                    offsetX = (maxHeight - maxWidth / scale) / 2.0
                Else
                    ' A wide image such as 1000x200 (scale 0.2, 100 is not over 285) fills the
                    ' full 500 width at height 100, with no offset.
                    gimage.ScaleAbsoluteWidth(maxHeight)
                    gimage.ScaleAbsoluteHeight(maxHeight * scale)
                    offsetX = 0
                End If

                ' offsetX centres a height-limited image horizontally within the 500-point box.
                gimage.SetAbsolutePosition(65 + offsetX, 65)
                Overlay.AddImage(gimage)
                stamper.Close()
            End Using
        End Using

    End Sub


End Module
