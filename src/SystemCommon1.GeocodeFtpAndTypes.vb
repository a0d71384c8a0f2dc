' Sends an address to an HTTP geocoder and reads the JSON reply as plain text to get coordinates.
' It also fills the ICS 209 PDF form from one database row, builds bracketed OR filters for SQL
' queries, moves files to and from an FTP folder, and stamps an image onto the first page of a
' PDF. GetLatLon leaves side results in the module-level fullAddress and photoQuality, so callers
' read those right after the call. All three FTP routines build the URL from the same host and
' folder settings, so a name written by UploadFTPFiles is fetched by that same name with
' DownloadFTPFiles or getImageFromFTP.
Imports System.IO
Imports System.Net
Imports System.Text
Imports iTextSharp.text.pdf
Partial Module SystemCommon1
    Public Structure ID104new
        Public id As String
        Public sortie As String
    End Structure
    ''' <summary>
    ''' Replaces spaces with plus signs and sends the address to the geocoder URL from settings;
    ''' other characters go into the query string as they are. The reply is scanned with InStr
    ''' instead of a JSON parser. A Lat_Long of 0,0 comes back when the status is not OK or the
    ''' reply has no formatted_address. fullAddress is cleared first so a failed lookup never keeps
    ''' the previous address, but photoQuality is only reset after that check and keeps its earlier
    ''' value on those early returns.
    ''' </summary>
    Public Function GetLatLon(ByVal addr As String) As Lat_Long
        fullAddress = ""
        Dim uriString As String = r.GetSetting("ICS Toolbox", "Web", "Geocoder", "http://127.0.0.1:8089/maps/api/geocode/json") + "?address=" + addr.Replace(" ", "+") + "&key=YOUR_GOOGLE_API_KEY"
        Dim myrequest As HttpWebRequest = WebRequest.Create(uriString)
        Dim myResponse As HttpWebResponse = CType(myrequest.GetResponse(), HttpWebResponse)
        ' GetResponse raises a WebException for most error statuses; any other non-OK status ends
        ' here with the zero default.
        If myResponse.StatusCode <> HttpStatusCode.OK Then
            Dim myLatLon As New Lat_Long
            Return (myLatLon)
        End If
        Dim myStream As New System.IO.MemoryStream
        Dim responseStream As Stream = myResponse.GetResponseStream()
        ' A VB array bound of 2048 gives 2049 bytes. The loop copies chunk by chunk until Read
        ' returns 0 at the end of the stream.
        Dim buffer(2048) As [Byte]
        Dim bytesRead As Integer = responseStream.Read(buffer, 0, buffer.Length)
        While (bytesRead > 0)
            myStream.Write(buffer, 0, bytesRead)
            bytesRead = responseStream.Read(buffer, 0, buffer.Length)
        End While
        responseStream.Close()
        ' ToArray still works on a closed MemoryStream, so closing it here does not lose the
        ' buffered reply.
        myStream.Close()

        Dim myBytes() As Byte = myStream.ToArray()
        ' Decoding as ASCII turns any non-ASCII byte into a question mark, and that also shows up
        ' in fullAddress.
        Dim myString As String = New ASCIIEncoding().GetString(myBytes)
        Dim k = InStr(myString, "formatted_address")
        If k = 0 Then Return New Lat_Long
        ' The address text starts three characters past this colon, which skips the colon, a space
        ' and the opening quote. Its length is the distance from the colon to the next line feed
        ' less ten, so it relies on the exact line layout of the reply.
        k = InStr(k, myString, ":")
        Dim L As Integer = InStr(k, myString, vbLf)
        fullAddress = Mid(myString, k + 3, L - k - 10)
        photoQuality = ""
        ' The first match in this order wins over the whole reply, not just the first result. A
        ' reply containing ROOFTOP anywhere gives HIGH even if it also contains APPROXIMATE.
        If InStr(myString, "ROOFTOP") > 0 Then
            photoQuality = "HIGH"
        Else
            If InStr(myString, "GEOMETRIC_CENTER") > 0 Then
                photoQuality = "GEOMETRIC_CENTER"
            Else
                If InStr(myString, "RANGE_INTERPOLATED") > 0 Then
                    photoQuality = "RANGE_INTERPOLATED"
                Else
                    If InStr(myString, "APPROXIMATE") > 0 Then
                        photoQuality = "APPROXIMATE"
                    Else
                        photoQuality = "UNKNOWN"
                    End If
                End If
            End If
        End If
        ' Only the first "lat" key is used. For a line like "lat" : 38.25, k lands on the colon,
        ' the number starts at k+2 and runs to the comma at L, so its length is L-k-2.
        k = InStr(myString, Chr(34) + "lat" + Chr(34))
        k = InStr(k, myString, ":")
        L = InStr(k, myString, ",")
        Dim SouthNorth As String = Mid(myString, k + 2, L - k - 2)
        ' The next colon after the latitude belongs to the longitude. Its value is read the same
        ' way but runs to the line feed rather than to a comma.
        k = InStr(k + 2, myString, ":")
        L = InStr(k, myString, vbLf)
        Dim EastWest As String = Mid(myString, k + 2, L - k - 2)
        Dim xyPos As New Lat_Long
        xyPos.latitude = Convert.ToDouble(SouthNorth)
        xyPos.longitude = Convert.ToDouble(EastWest)
        Return (xyPos)
    End Function
    ''' <summary>
    ''' Loads the ICS209 row with the given id and maps its columns and a few module settings to the
    ''' named fields of the template in the startup folder. It hands the map and template to
    ''' FillinForm.Main1 with a target path under the incident's PDF folder. With showprint the
    ''' finished file is opened through the shell with its associated program.
    ''' </summary>
    Public Sub printICS209(ByVal index As Integer, ByVal showprint As Boolean)
        Dim ics209Hash As New Hashtable
        Dim targetName As String   ' target path and file name
        Dim ff As New FillinForm
        Dim ds As DataSet = SQLquery("SELECT * FROM ICS209 WHERE id=" + index.ToString)
        If dataEOF(ds) Then
            MsgBox("The ICS209 does not exist for this time period.")
            Exit Sub
        End If
        Dim dr As DataRow = ds.Tables(0).Rows(0)
        targetName = BuildTargetPDFfolder(dr.Item("IncidentDate"))
        targetName = targetName & "\ICS209_" & dr.Item("reportNumber") & ".pdf"
        ' Any earlier PDF for the same report number is removed first, so each call writes the
        ' file afresh.
        If File.Exists(targetName) Then
            File.Delete(targetName)
        End If
        ' as of September 2019 the check boxes on initial, update, final must be "ON" to flag them
        Select Case dr.Item("reportVersion")
            Case "Initial"
                ics209Hash.Add("Initial", "On")
            Case "Update"
                ics209Hash.Add("Update", "On")
            Case "Final"
                ics209Hash.Add("Final", "On")
        End Select
        ' Hashtable.Add throws on a repeated key, so each form field name is added only once. A
        ' reportVersion other than the three cases above ticks no box.
        ics209Hash.Add("ReportNumber", dr.Item("reportNumber"))
        ics209Hash.Add("25 Short Location Or Area Description list all affected areas Or a reference point", dr.Item("box25"))
        ics209Hash.Add("26 UTM Coordinates", dr.Item("box26"))
        ics209Hash.Add("27 Note any electronic geospatial data included or attached indicate data format content and collection time information and labels", dr.Item("box27"))
        ics209Hash.Add("28 Significant Events For the Time Period Reported summarize significant progress made evacuations incident growth etc", dr.Item("box28"))
        ics209Hash.Add("29 Primary Materials Or Hazards Involved hazardous chemicals fuel types infectious agents radiation etc", dr.Item("box29"))
        ics209Hash.Add("30 Damage Assessment Information summarize damage andor restriction Of use Or availability To residential Or commercial Property natural resources critical infrastructure And key resources etc", dr.Item("box30"))
        ics209Hash.Add("33 Life Safety And Health StatusThreat Remarks", dr.Item("box33"))
        ' Keys must match the template's field names exactly, including odd ones such as Text1 for
        ' box36 and undefined_34 for box53.
        ics209Hash.Add("Text1", dr.Item("box36"))
        ics209Hash.Add("37 Strategic Objectives define planned endstate For incident", dr.Item("box37"))
        ics209Hash.Add("Box40", dr.Item("box40"))
        ics209Hash.Add("41 Planned Actions For Next Operational Period", dr.Item("box41"))
        ics209Hash.Add("undefined_34", dr.Item("box53"))
        ' The incident name comes from saved settings rather than from the row, and falls back to
        ' UNKNOWN.
        ics209Hash.Add("1 Incident Name", r.GetSetting("Settings", "Initial", "missionName", "UNKNOWN"))
        ics209Hash.Add("2 Incident Number", incident_Number)
        ics209Hash.Add("4 Incident Commanders  Agenc y or Organization", dr.Item("box4"))
        ics209Hash.Add("5 Incident Management Organization", myOrganization)
        ' The time zone is always written as GMT, whatever the stored times are.
        ics209Hash.Add("Time Zone", "GMT")
        ics209Hash.Add("From DateTime", dr.Item("incidentDate"))
        ics209Hash.Add("To DateTime", dr.Item("opperiodend"))
        ics209Hash.Add("Print Name", dr.Item("preparedby").ToString)
        ics209Hash.Add("ICS Position", dr.Item("icsPosition").ToString)
        ics209Hash.Add("DateTime Prepared", dr.Item("timeCreated"))
        ff.Main1(ics209Hash, Application.StartupPath + "\ics form 209.pdf", targetName)
        If showprint Then
            System.Diagnostics.Process.Start(targetName)
        End If
    End Sub
    ''' <summary>
    ''' Eight 16-bit fields in the order of the Win32 SYSTEMTIME layout, from year first to
    ''' milliseconds last.
    ''' </summary>
    Public Structure SYSTEMTIME
        Dim wYear As UInt16
        Dim wMonth As UInt16
        Dim wDayOfWeek As UInt16
        Dim wDay As UInt16
        Dim wHour As UInt16
        Dim wMinute As UInt16
        Dim wSecond As UInt16
        Dim wMilliseconds As UInt16
    End Structure

    ''' <summary>
    ''' Returns a condition matching the staging area and the facilities up to three levels below
    ''' it, linked through nextLevel within the current incident, with one query per facility. For
    ''' staging area A with one child B and the default column name, the result is (stagingArea='A'
    ''' OR stagingArea='B' ). Facilities deeper than great-grandchildren are not included.
    ''' </summary>
    Function facilityFilter(ByVal myStagingArea As String, Optional ByVal stagingName As String = "stagingArea") As String
        ' build a filter to include only child units of the staging area
        Dim myList As New List(Of String)       ' list of facilities to look for
        Dim myDS As DataSet = Nothing      ' dataset fpr eacn loop
        myList.Add(myStagingArea)
        myDS = SQLquery("SELECT facilityname FROM Facilities WHERE incident='" + fixTic(myMissionName) + "' AND nextLevel='" + fixTic(myStagingArea) + "'")
        If Not dataEOF(myDS) Then
            For Each dr In myDS.Tables(0).Rows
                myList.Add(dr("facilityName"))
                Dim childDS As DataSet = SQLquery("SELECT facilityname FROM Facilities WHERE incident='" + fixTic(myMissionName) + "' AND nextLevel='" + fixTic(dr("facilityName")) + "'")
                If Not dataEOF(childDS) Then
                    For Each dr1 In childDS.Tables(0).Rows
                        myList.Add(dr1("facilityName"))
                        Dim grandchildDS As DataSet = SQLquery("SELECT facilityname FROM Facilities WHERE incident='" + fixTic(myMissionName) + "' AND nextLevel='" + fixTic(dr1("facilityName")) + "'")
                        If Not dataEOF(grandchildDS) Then
                            For Each dr2 In grandchildDS.Tables(0).Rows
                                myList.Add(dr2("facilityName"))
                            Next
                        End If
                    Next
                End If
            Next
        End If
        ' Each name is prefixed with OR, and the Replace then removes the OR that follows the
        ' opening bracket. myList always holds at least the staging area, so the result is never
        ' empty brackets.
        facilityFilter = "("
        For ii As Integer = 0 To myList.Count - 1
            facilityFilter += " OR " + stagingName + "='" + fixTic(myList.Item(ii)) + "' "
        Next
        facilityFilter += ")"
        facilityFilter = facilityFilter.Replace("( OR ", "(")
        Return facilityFilter
    End Function
    ''' <summary>
    ''' Turns any value CDate accepts into 24-hour text ordered year, month, day, hour, minute,
    ''' second. Values CDate cannot convert, such as DBNull, throw.
    ''' </summary>
    Function MYSQLdate(ByVal dateData As Object) As String
        Return Format(CDate(dateData), "yyyy-MM-dd HH:mm:ss")

    End Function
    ''' <summary>
    ''' Reads the whole local file into memory and writes it as one block to the FTP folder from
    ''' settings, under targetFileName. Unless deletePhoto is False, the local file is then deleted,
    ''' and a failed delete is ignored.
    ''' </summary>
    Sub UploadFTPFiles(ByVal fileToUpload As String, ByVal targetFileName As String, Optional ByVal deletePhoto As Boolean = True)
        Dim ftpName As String = r.GetSetting("ICS Toolbox", "FTP", "Host", "127.0.0.1:2121")
        Dim ftpUser As String = r.GetSetting("ICS Toolbox", "FTP", "User", "toolbox")
        Dim ftpPwd As String = r.GetSetting("ICS Toolbox", "FTP", "Password", "toolbox")
        Dim request As System.Net.FtpWebRequest = DirectCast(System.Net.WebRequest.Create(New Uri("ftp://" & ftpName & r.GetSetting("ICS Toolbox", "FTP", "Folder", "/Toolbox/") & targetFileName)), System.Net.FtpWebRequest)
        request.Credentials = New System.Net.NetworkCredential(ftpUser, ftpPwd)
        request.Method = System.Net.WebRequestMethods.Ftp.UploadFile
        Dim fileContent() As Byte = File.ReadAllBytes(fileToUpload)
        Dim writer As Stream = request.GetRequestStream()
        ' Closing the request stream in Finally ends the write even when Write throws.
        Try
            writer.Write(fileContent, 0, fileContent.Length)
        Finally
            writer.Close()
            writer.Dispose()
        End Try
        If deletePhoto Then
            Try
                File.Delete(fileToUpload)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Downloads from the same host and folder URL that UploadFTPFiles writes to, and saves under
    ''' the given local name.
    ''' </summary>
    Sub DownloadFTPFiles(ByVal FTPfileName As String, ByVal taregtFileName As String)
        My.Computer.Network.DownloadFile(
    "ftp://" & r.GetSetting("ICS Toolbox", "FTP", "Host", "127.0.0.1:2121") & r.GetSetting("ICS Toolbox", "FTP", "Folder", "/Toolbox/") & FTPfileName,
    taregtFileName,
    r.GetSetting("ICS Toolbox", "FTP", "User", "toolbox"), r.GetSetting("ICS Toolbox", "FTP", "Password", "toolbox"))
    End Sub
    ''' <summary>
    ''' Returns the open FTP response stream rather than a copy, so the caller owns it and must
    ''' close it to release the connection.
    ''' </summary>
    Function getImageFromFTP(fileName As String) As Stream
        Dim ftpName As String = r.GetSetting("ICS Toolbox", "FTP", "Host", "127.0.0.1:2121")
        Dim ftpUser As String = r.GetSetting("ICS Toolbox", "FTP", "User", "toolbox")
        Dim ftpPwd As String = r.GetSetting("ICS Toolbox", "FTP", "Password", "toolbox")
        Dim request As System.Net.FtpWebRequest = DirectCast(System.Net.WebRequest.Create("ftp://" & ftpName & r.GetSetting("ICS Toolbox", "FTP", "Folder", "/Toolbox/") & fileName), System.Net.FtpWebRequest)
        request.Method = System.Net.WebRequestMethods.Ftp.DownloadFile
        request.Credentials = New System.Net.NetworkCredential(ftpUser, ftpPwd)
        Dim response As System.Net.FtpWebResponse = DirectCast(request.GetResponse(), System.Net.FtpWebResponse)
        Return response.GetResponseStream

    End Function
    ''' <summary>
    ''' Builds an OR condition over every incident in the complex named by the current mission. For
    ''' example, with fieldName incident it gives (incident='X' OR incident='Y'). With no matching
    ''' rows it returns ().
    ''' </summary>
    Function fixIncidentNumbers(ByVal fieldName As String) As String
        Dim ds As DataSet = Nothing
        Dim dr As DataRow = Nothing
        Dim newText As String = ""
        ds = SQLquery("SELECT incident FROM IncidentComplex WHERE name='" + fixTic(myMissionName) + "'")
        If Not dataEOF(ds) Then
            For Each dr In ds.Tables(0).Rows
                If newText = "" Then
                    newText = newText & fieldName & "='" & fixTic(dr.Item("incident")) & "'"
                Else
                    newText = newText & " OR " & fieldName & "='" & fixTic(dr.Item("incident")) & "'"
                End If
            Next
        End If
        newText = "(" + newText + ")"
        Return newText
    End Function
    ''' <summary>
    ''' Stamps one image over the first page of inputPDF and writes the result to outputPDF. xpos
    ''' and yPos set the lower-left corner in PDF points, y sets the height and x the width, so the
    ''' defaults place a 400 wide by 590 tall image at 65, 250. outputPDF must differ from inputPDF,
    ''' because the input stays open for reading while the output is created without sharing.
    ''' </summary>
    Public Sub AddImageToPDF1(ByVal inputPDF As String, ByVal imagePath As String, ByVal outputPDF As String, Optional ByVal xpos As Integer = 65, Optional ByVal yPos As Integer = 250, Optional ByVal y As Integer = 590, Optional ByVal x As Integer = 400)
        Dim fsIn As New System.IO.FileStream(inputPDF, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
        Using fsIn
            Dim fsImage As New System.IO.FileStream(imagePath, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
            Using fsImage
                Dim fsOUT As New System.IO.FileStream(outputPDF, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.None)
                Using fsOUT
                    Dim reader As New iTextSharp.text.pdf.PdfReader(fsIn)
                    Dim stamper As New iTextSharp.text.pdf.PdfStamper(reader, fsOUT)
                    Dim cb As PdfContentByte = stamper.GetOverContent(1)
                    Dim img As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(fsImage)
                    img.SetAbsolutePosition(xpos, yPos)
                    img.ScaleAbsoluteHeight(y)
                    img.ScaleAbsoluteWidth(x)
                    cb.AddImage(img)
                    ' Closing the stamper writes the finished PDF and must happen before the Using
                    ' blocks dispose the output stream.
                    stamper.Close()
                End Using
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' ToString returns m_text, so a list or combo box shows that text while m_item carries the
    ''' value.
    ''' </summary>
    Public Class myCombo
        Public m_text As String
        Public m_item As String
        Public Sub New(ByVal showText As String, ByVal showItem As String)
            m_text = showText
            m_item = showItem
        End Sub
        Public Overrides Function ToString() As String
            Return m_text
        End Function
    End Class

    ''' <summary>
    ''' The flag values go straight to the winmm PlaySound function and are combined with Or. For
    ''' example, SND_FILENAME Or SND_ASYNC gives &amp;H20001, which plays a file without waiting.
    ''' The byte-array overload is the one to pair with SND_MEMORY.
    ''' </summary>
    Public Class Sound
        Public Const SND_SYNC As Integer = &H0
        Public Const SND_ASYNC As Integer = &H1
        Public Const SND_MEMORY As Integer = &H4
        Public Const SND_ALIAS As Integer = &H10000
        Public Const SND_NODEFAULT As Integer = &H2
        Public Const SND_FILENAME As Integer = &H20000
        Public Const SND_RESOURCE As Integer = &H40004
        Public Declare Auto Function PlaySound Lib "winmm.dll" (ByVal name As String, ByVal hmod As Integer, ByVal flags As Integer) As Integer
        Public Declare Auto Function PlaySound Lib "winmm.dll" (ByVal name() As Byte, ByVal hmod As Integer, ByVal flags As Integer) As Integer
    End Class

    Public Structure AChomes
        Public tail As String
        Public AptID As String
        Public model As String
    End Structure

    Public Structure AssetArray
        Public type As String
        Public ID As String
        Public latitude As Double
        Public longitude As Double
        Public timeStamp As DateTime
        Public status As String
        Public AptID As String
        Public model As String
        Public course As Integer
        Public Altitude As Integer
    End Structure

    Public Structure Assetstructure
        Public speed As Double
        Public endurance As Double
        Public altitude As Double
        Public SegStart As Integer
        Public segEnd As Integer
        Public segLength As Integer
        Public numTracks As Integer
        Public segLat0 As Double
        Public segLong0 As Double
        Public segLat1 As Double
        Public segLong1 As Double
        Public Tasking As String
        Public Sortie As String
        Public POS As Integer
        Public Width As Integer
        Public tracks As String
        Public spacing As Double
        Public incidentDate As DateTime
        Public POD As Integer
    End Structure

    Public Delegate Sub CancelledEventHandler()

    Public Structure GridInfo
        Public Grid As String
        Public Section As String
        Public pattern As String
        Public tracks As String
        Public spacing As String
        Public alt As String
        Public airspeed As String
        Public terrain As String
    End Structure

    Public Enum HTTPMethod As Short
        HTTP_GET = 0
        HTTP_POST = 1
    End Enum

    ''' <summary>
    ''' GetLatLon returns this with both fields at zero when a lookup fails, so 0,0 also marks a
    ''' failed lookup.
    ''' </summary>
    Public Structure Lat_Long
        Public latitude As Single
        Public longitude As Single
    End Structure

    Public Structure OperationalPeriod
        Public lastPeriod As String
        Public currentPeriod As String
        Public nextPeriod As String
    End Structure

    Public Structure PODinfo
        Public chart As String
        Public POD As Double
        Public status As Integer
    End Structure

    Public Structure PilotObj
        Public name As String
        Public capid As Integer
    End Structure

    Public Structure Sectionals
        Public chart As String
        Public ident As String
        Public w_limit As Double
        Public e_limit As Double
        Public n_limit As Double
        Public s_limit As Double
    End Structure

    Public Structure SortieData
        Public sortieNumber As Integer
        Public sortieID As String
    End Structure

    Public Structure WMIRSfields
        Public fieldName As String
        Public fieldData As String
        Public elementName As HtmlElement
        Public fieldType As String
        Public fieldValue As String
        Public index As Integer
    End Structure

    Public Structure adsbData
        Public tailNo As String
        Public callSign As String
        Public latitude As Double
        Public Longitude As Double
    End Structure

    Public Structure aircraftAlias
        Public callsign As String
        Public aliasTail As String
        Public deltaLat As Double
        Public deltaLong As Double
    End Structure

    Public Structure aircraftKML
        Public tail As String
        Public type As String
        Public callSign As String
        Public sortie As String
        Public assignment As String
        Public status As String
        Public lastTime As String
        Public latitude As Double
        Public longitude As Double
        Public showNew As Boolean
        Public fid As String
    End Structure

    Public Structure gFiles
        Public fileName As String
        Public dateModified As String
    End Structure

    Public Structure hoursMinutes
        Public hours As String
        Public minutes As String
    End Structure

    Public Structure segmentStructure
        Public IDfrom As String
        Public IDto As String
        Public x0 As Double
        Public y0 As Double
        Public x1 As Double
        Public y1 As Double
        Public length As Double
        Public terrain As Integer
        Public LNP As Boolean
        Public Dest As Boolean
        Public visbility As Double
        Public ACcount As Integer
    End Structure

End Module
