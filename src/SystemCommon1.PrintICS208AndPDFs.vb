Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Partial Module SystemCommon1

    Public Sub updateGoogleMap(Optional doAll As Boolean = False, Optional SingleObject As String = "")

    End Sub

    ''' <summary>
    ''' Removes a space that sits directly before a comma. The replacement makes a single pass, so
    ''' "A ,B" becomes "A,B", but "A  ,B" only becomes "A ,B".
    ''' </summary>
    Public Function fixComma(WMIRStext As String) As String
        Return WMIRStext.Replace(" ,", ",")
    End Function

    ''' <summary>
    ''' Only the first ICS208 row matching the facility, the mission name and the period date is
    ''' used. If no row matches, nothing is written or opened. The function returns Nothing on every
    ''' path, so callers never get the output path back.
    ''' </summary>
    Public Function printICS208(facility As String, Optional showForm As Boolean = True, Optional myPeriod As Date = #12:00:00 AM#) As Object
        ' get the ICS form from the database THEN make progammatic updates,print and save
        If myPeriod = #12:00:00 AM# Then myPeriod = Incident_Date

        Dim dSet As DataSet = SQLquery("SELECT * FROM ICS208 WHERE facility='" & fixTic(facility) & "' AND incidentNumber='" & fixTic(myMissionName) & "' AND incidentDate='" & MYSQLdate(myPeriod) & "'")

        If Not dataEOF(dSet) Then
            Dim fields As New Hashtable         'PDF field list
            Dim iRow As DataRow = dSet.Tables(0).Rows(0)

            fields.Add("Incident Name", incident_Number)
            ' The period ends opPeriodHours after its start. For example, 18:00 with 12 hours
            ' gives 06:00 on the next day, which is why DateTo is formatted separately from
            ' DateFrom.
            Dim periodEnd As Date = DateAdd(DateInterval.Hour, opPeriodHours, myPeriod)
            fields.Add("DateFrom", Format(myPeriod, "MM/dd/yyyy"))
            fields.Add("DateTo", Format(periodEnd, "MM/dd/yyyy"))
            fields.Add("TimeFrom", Format(myPeriod, "HH:mm"))
            fields.Add("TimeTo", Format(periodEnd, "HH:mm"))

            fields.Add("PreparedBy", iRow("preparedBy").ToString)
            ' timePrepared must hold a value that CDate can convert, or the exception leaves this
            ' function before any file is written.
            fields.Add("DateTime", Format(CDate(iRow("timePrepared")), "MM/dd/yyyy HH:mm"))
            fields.Add("SafetyMessage", iRow("safetyMessage"))

            Dim myReport As New FillinForm()

            ' generate a unique file name and location
            Dim location As String = ""
            ' The folder is built from Incident_Date, not myPeriod. Forms for other periods
            ' therefore get the same folder and the same ICS208.pdf name.
            location = BuildTargetPDFfolder(Incident_Date)
            location &= "\ICS208.pdf"

            ' Main1 reads the blank template from the application's startup folder and writes the
            ' filled copy to location.
            myReport.Main1(fields, Application.StartupPath & "\ICS Form 208.pdf", location)

            ' clean up
            fields.Clear()

            ' if we are supposed to show the user the form then launch it
            If showForm Then Process.Start(location)

        End If

        Return Nothing
    End Function

    Public Sub printICS122(Optional showPrint As Boolean = True)

    End Sub

    ''' <summary>
    ''' Finds the start of the operational period that contains refTime. It steps from Incident_Date
    ''' in whole periods of opPeriodHours until refTime falls in the half-open range from perStart
    ''' up to, but not including, perEnd. opPeriodHours must be above zero, because with zero the
    ''' range is empty and the loop never ends.
    ''' </summary>
    Public Function getIncidentDate(refTime As Date) As Date

        Dim perStart As Date = Incident_Date
        Dim perEnd As Date = DateAdd(DateInterval.Hour, opPeriodHours, perStart)
        Dim countFactor As Integer = opPeriodHours
        If refTime < perStart Then
            ' Times before Incident_Date step backward. For example, with Incident_Date at 08:00
            ' and 12-hour periods, 05:00 on the same day returns 20:00 on the previous day, and
            ' 21:00 returns 20:00 on the same day.
            countFactor = -countFactor
        End If

        While Not (refTime >= perStart And refTime < perEnd)
            perStart = DateAdd(DateInterval.Hour, countFactor, perStart)
            perEnd = DateAdd(DateInterval.Hour, opPeriodHours, perStart)
        End While

        Return perStart
    End Function

    ''' <summary>
    ''' Turns a coordinate string into decimal degrees. Empty text and "0" return Nothing, which
    ''' becomes 0 for a Double.
    ''' </summary>
    Public Function convertGeoCoordinate(geoCoordinate As String, Optional showMinutes As Boolean = False) As Double


        If geoCoordinate = "" Or geoCoordinate = "0" Then
            Return Nothing
        End If

        Dim myResult As Double = 0
        Dim myCoord As String = ""

        For i = 1 To Len(geoCoordinate)
            ' Keeps only digits, spaces and periods. Hemisphere letters and any minus sign are
            ' dropped, so "N44 30.5" becomes "44 30.5" and the result is never negative.
            If IsNumeric(Mid(geoCoordinate, i, 1)) Or Mid(geoCoordinate, i, 1) = " " Or Mid(geoCoordinate, i, 1) = "." Then myCoord &= Mid(geoCoordinate, i, 1)
        Next

        geoCoordinate = myCoord

        ' A plain number such as "44.5" is returned as it stands. Otherwise the text is read as
        ' degrees, a space, then minutes, and the part after the first space must itself convert
        ' to a number.
        If IsNumeric(geoCoordinate) Then
            myResult = geoCoordinate
        Else
            ' split the four coords
            geoCoordinate = Trim(geoCoordinate)
            Dim loc1 As Integer = InStr(geoCoordinate, " ")
            Dim d1 As Double = Mid(geoCoordinate, 1, loc1 - 1)
            ' Minutes become a fraction of a degree. For example, "44 30.5" gives d1 = 44 and m1 =
            ' 30.5 / 60, about 0.50833.
            Dim m1 As Double = CDbl(Mid(geoCoordinate, loc1 + 1, Len(geoCoordinate) - loc1)) / 60

            If showMinutes Then
                ' With showMinutes, the total is rounded to five decimals by Format and converted
                ' back, giving 44.50833 for the example above. Without it, only the whole degrees
                ' (44) are returned.
                myResult = Format(d1 + m1, "00.00000")
            Else
                myResult = d1
            End If
        End If

        Return myResult
    End Function

    ''' <summary>
    ''' Upper-cases the call sign and passes it to commAlias. The upper-cased input is returned if
    ''' that lookup throws or gives Nothing. For a String, "= Nothing" is also true for an empty
    ''' string.
    ''' </summary>
    Public Function checkCommAlias(rawCall As String) As String
        Dim myReturn As String = UCase(rawCall)

        Try
            myReturn = commAlias(UCase(rawCall).ToString)
            If myReturn = Nothing Then
                myReturn = UCase(rawCall)
            End If
        Catch ex As Exception 'intenteionally drop through
        End Try

        Return myReturn
    End Function

    Public Function createSortieList() As DataSet
        Dim myReturn As New DataSet
        Dim myTable As New DataTable

        Return myReturn
    End Function

    Public Sub syncTootlBox()

    End Sub

    ''' <summary>
    ''' Splits a decimal degree at the period in its string form. Whole degrees are returned when
    ''' showMin is False, and the fraction times 60 when it is True. For example, 44.5 gives "44" or
    ''' "30".
    ''' </summary>
    Public Function degree2degMin(decimalDegree As Double, showMin As Boolean) As String

        Dim myReturn As String = decimalDegree.ToString
        Dim dec1 As Integer = InStr(myReturn, ".")
        Dim d1 As Double = 0
        Dim d2 As Double = 0
        If dec1 > 0 Then
            d1 = Int(Mid(myReturn, 1, dec1 - 1))
            ' Mid starts at the period itself, so ".5" converts to 0.5 before it is multiplied by
            ' 60. For a negative input such as -44.5, the minutes still come out positive (30).
            d2 = Mid(myReturn, dec1, Len(myReturn) - dec1 + 1) * 60
        Else
            d1 = decimalDegree
            d2 = 0
        End If

        If showMin = False Then
            myReturn = d1.ToString
        Else
            myReturn = d2.ToString
        End If

        Return myReturn
    End Function

    Public Sub store_pic_Sql(targetname As String, img As Image)

        ' add the image to the SQL database
        Dim connection As SqlConnection = New SqlConnection()

        ' The connection string comes from r.GetSetting, with the literal given as its last
        ' argument.
        connection.ConnectionString = r.GetSetting("ICS Toolbox", "SQL Server", "WingInfo", "Data Source=sqlserver.example,1450;Initial Catalog=16_wingInfo;User Id=<user>;Password=<password>;")
        Dim sql As String = "INSERT INTO targets(targetName, photo) VALUES(@targetName, @photo)"
        Dim command As SqlCommand = New SqlCommand(sql, connection)
        Dim param As SqlParameter = New SqlParameter("@photo", SqlDbType.Image)

        Dim ms As IO.MemoryStream = New IO.MemoryStream
        ' The image is written in its own RawFormat, and the resulting bytes go into the @photo
        ' parameter as an image column value.
        img.Save(ms, img.RawFormat)
        param.SqlValue = ms.ToArray

        command.Parameters.Add(param)
        command.Parameters.AddWithValue("@targetName", targetname)
        connection.Open()
        Try
            command.ExecuteNonQuery()
        Finally
            connection.Close()
        End Try
    End Sub

    Public Function Load_Pic_Sql(id As Integer) As Image

        Dim connection As SqlConnection = New SqlConnection()
        connection.ConnectionString = r.GetSetting("ICS Toolbox", "SQL Server", "LoadTest", "Data Source=datasource;Initial Catalog=LoadTest;Persist Security Info=True;User ID=<user>;Password=<password>")
        ' The integer id is placed directly into the query text.
        Dim sql As String = "select img from picture where id = " & id
        Dim command As SqlCommand = New SqlCommand(sql, connection)
        connection.Open()
        Dim imageData() As Byte = Nothing
        Try
            Using reader As SqlDataReader = command.ExecuteReader
                ' If no picture has this id, Read returns False and GetValue then throws.
                reader.Read()
                imageData = reader.GetValue(0)
            End Using
        Finally
            connection.Close()
        End Try
        ' The MemoryStream is left open, because an Image built with FromStream needs its stream
        ' for as long as the image is used.
        Return Image.FromStream(New IO.MemoryStream(imageData))
    End Function

    ''' <summary>
    ''' Returns the first assetID whose call sign matches within the current organization and wing,
    ''' or "Unknown" when there is none.
    ''' </summary>
    Public Function getTailFromCall(callsign As Integer) As String
        Dim dSet As DataSet
        Dim myReturn As String = "Unknown"

        dSet = SQLquery("SELECT assetID FROM Assets WHERE organization='" & fixTic(myOrganization) & "' AND wing='" & fixTic(WingID) & "' AND assetCallSign='" & callsign & "'")

        If Not dataEOF(dSet) Then

            ' set my return value
            myReturn = dSet.Tables(0).Rows(0)(0)
        End If

        Return myReturn
    End Function

    Public Function getLatLongForSosrtieAirport(dest As Boolean, sortie As String) As String
        Dim dSet As DataSet
        Dim myReturn As String = "0,0"
        Dim airport As String = ""
        Dim myLat As String = ""
        Dim myLong As String = ""

        Dim airportField As String = "departure"
        ' The column name is one of two fixed strings, so only the sortie number and wing come
        ' from data.
        If dest Then airportField = "destination"

        ' get the AP for this sortie
        dSet = SQLquery("SELECT " & airportField & " as airport FROM sorties WHERE wing='" & fixTic(WingID) & "' AND mission='" & fixTic(incident_Numbers(0)) & "' AND sortie='" & fixTic(sortie) & "'")
        If Not dataEOF(dSet) Then
            airport = dSet.Tables(0).Rows(0).Item("airport")
            ' A leading K or k is removed before the airport lookup, so "KDEN" is looked up as
            ' "DEN".
            If UCase(Mid(airport, 1, 1)) = "K" Then
                airport = Mid(airport, 2, Len(airport) - 1)
            End If

            ' now get the lat 
            dSet = SQLquery("SELECT newLat, newLong FROM PUBAPRTS WHERE ident='" & fixTic(airport) & "'")
            If Not dataEOF(dSet) Then
                With dSet.Tables(0).Rows(0)
                    myLat = .Item("newlat")
                    myLong = .Item("newlong")
                End With
            End If
        End If

        ' now send back the appropriate value
        If IsNumeric(myLat) Then
            myReturn = myLat & "," & myLong
        End If

        Return myReturn
    End Function

    ''' <summary>
    ''' Joins the pages of every stream, in list order, into one file. With no target given, it
    ''' writes Combined.pdf in the common application-data folder.
    ''' </summary>
    Public Sub CombinePDFs(ByVal PDFList As List(Of IO.MemoryStream), Optional targetPDF As String = "", Optional showPDF As Boolean = True)

        If targetPDF = "" Then
            targetPDF = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Combined.pdf"
        End If


        ' The loop repeats until the old file is gone. While a viewer holds the file open, each
        ' failed delete shows the message again.
        While IO.File.Exists(targetPDF)
            Try
                IO.File.Delete(targetPDF)
            Catch ex As Exception
                MsgBox("You can only have one Task Request being viewed at a time. Please complete whatever you need with the Task Request you are viewing and then close your viewer to continue.")
            End Try
        End While

        Dim reader As iTextSharp.text.pdf.PdfReader

        Using fs As New IO.FileStream(targetPDF, IO.FileMode.Create)

            Using doc As New iTextSharp.text.Document()

                Using copy As New iTextSharp.text.pdf.PdfSmartCopy(doc, fs)

                    doc.Open()

                    For Each PDF As IO.MemoryStream In PDFList


                        reader = New iTextSharp.text.pdf.PdfReader(PDF)

                        ' PdfReader numbers pages from 1. Each page is imported and added in
                        ' order, and PdfSmartCopy shares resources that are identical across
                        ' pages.
                        For p As Integer = 1 To reader.NumberOfPages
                            copy.AddPage(copy.GetImportedPage(reader, p))
                        Next
                        reader.Close()

                    Next
                    doc.Close()

                End Using

            End Using

        End Using
        If showPDF Then
            ' The viewer starts only after all the Using blocks have closed, when the file has
            ' been completely written.
            Process.Start(targetPDF)
        End If
    End Sub
    ''' <summary>
    ''' Stores a PDF's bytes under the first incident number, the period date and the given path.
    ''' tableName is placed directly into the SQL, so it must be a real table name.
    ''' </summary>
    Public Sub copyPDFtoDatabase(tableName As String, incidentPeriod As Date, PDFpointer As String)
        Using DbConnection As New SqlClient.SqlConnection(r.GetSetting("ICS Toolbox", "SQL Server", "WingInfo", "Data Source=sqlserver.example,1450;Initial Catalog=16_wingInfo;User Id=<user>;Password=<password>;"))
            DbConnection.Open()
            Dim theDoc As String = PDFpointer
            Using command As SqlClient.SqlCommand = New SqlClient.SqlCommand("Insert Into " & tableName & " (incident, incidentDate, docName, value) Values (@incident, @incidentDate, @docName, @value)", DbConnection)
                command.Parameters.AddWithValue("@incident", incident_Numbers(0))
                command.Parameters.AddWithValue("@incidentDate", MYSQLdate(incidentPeriod))
                ' The full path is stored as docName. createPDFfromDatabase must be given the same
                ' string to find the document again.
                command.Parameters.AddWithValue("@docName", theDoc)
                command.Parameters.Add(New SqlClient.SqlParameter("@value", SqlDbType.VarBinary)).Value = IO.File.ReadAllBytes(theDoc)
                command.ExecuteNonQuery()
            End Using
            DbConnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Fetches one stored PDF by incident, period and docName, writes it to a temporary .pdf file,
    ''' and opens that file in the background. A copy is also written to targetName when one is
    ''' given.
    ''' </summary>
    Public Sub createPDFfromDatabase(tableName As String, incidentPeriod As Date, PDFpointer As String, targetName As String)
        Dim fileName As String = targetName
        Dim result As Byte()
        '? Retrieve file
        Using DbConnection As New SqlClient.SqlConnection(r.GetSetting("ICS Toolbox", "SQL Server", "WingInfo", "Data Source=sqlserver.example,1450;Initial Catalog=16_wingInfo;User Id=<user>;Password=<password>;"))
            DbConnection.Open()

            Using command As SqlClient.SqlCommand = New SqlClient.SqlCommand("Select Top 1 value From " & tableName & " WHERE incident=@incident AND incidentDate=@incidentDate AND docName=@docName", DbConnection)
                command.Parameters.AddWithValue("@incident", incident_Numbers(0))
                command.Parameters.AddWithValue("@incidentDate", MYSQLdate(incidentPeriod))
                command.Parameters.AddWithValue("@docName", PDFpointer)
                result = command.ExecuteScalar()
            End Using
            DbConnection.Close()
        End Using

        ' ExecuteScalar returns Nothing when no row matches, and then no file is written or
        ' opened.
        If result Is Nothing Then Exit Sub

        '? Write the file on disk
        fileName = System.IO.Path.GetTempFileName
        ' GetTempFileName creates an empty .tmp file. It is renamed to .pdf so the default handler
        ' recognizes its type.
        System.IO.File.Move(fileName, System.IO.Path.ChangeExtension(fileName, ".pdf"))
        fileName = System.IO.Path.ChangeExtension(fileName, ".pdf")
        Dim dlg As New Action(Of String)(AddressOf OpenPDFFile)
        IO.File.WriteAllBytes(fileName, result)
        If targetName <> "" Then IO.File.WriteAllBytes(targetName, result)
        ' BeginInvoke runs OpenPDFFile on another thread, so this method returns without waiting
        ' for the viewer to close.
        dlg.BeginInvoke(fileName, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Opens a file with its default handler, waits for that process to exit, and then deletes the
    ''' file. A failed delete is ignored.
    ''' </summary>
    Public Sub OpenPDFFile(sFilePath)
        Using myProcess As New Process
            myProcess.StartInfo = New ProcessStartInfo(sFilePath)
            myProcess.Start()
            myProcess.WaitForExit()
            Try
                System.IO.File.Delete(sFilePath)
            Catch
            End Try
        End Using
    End Sub

    Public Sub importComLog()
        ' set the start period properly
        Dim myStart As Date = CDate("5/30/2015 00:00")

        Exit Sub

    End Sub

    Public Sub importICS218()

        Exit Sub

    End Sub

    ''' <summary>
    ''' Combines the date part of myWorkStart with the perstart time stored for the mission. For
    ''' example, 5/30 14:35 with a perstart of 08:00 gives 5/30 08:00.
    ''' </summary>
    Public Function getPeriodStart(myWorkStart As Date) As Date

        Dim myReturn As Date = Format(myWorkStart, "MM/dd/yyyy")

        ' get the op period start time

        Dim dSet As dataSet = SQLquery("SELECT perstart FROM mission_info WHERE wing='" & fixTic(WingID) & "' AND mission='" & fixTic(incident_Numbers(0)) & "'")

        ' A mission_info row must exist, because Rows(0) throws when the query returns nothing.
        myReturn = Format(myReturn, "MM/dd/yyyy ") & Format(CDate(dSet.Tables(0).Rows(0)(0)), "HH:mm")

        Return myReturn
    End Function

    ''' <summary>
    ''' Only the DEMO incident loads resource rows. For any other incident, sortieTable stays
    ''' Nothing and the sub does nothing.
    ''' </summary>
    Public Sub GetResources()
        Dim sortieTable As DataTable = Nothing

        If incident_Number = "DEMO" Then
            Dim dSet As DataSet = SQLquery("SELECT * FROM demoResources WHERE wing='" & fixTic(WingID) & "'")
            ' DoEvents lets the user interface handle pending messages during the load.
            System.Windows.Forms.Application.DoEvents()
            sortieTable = dSet.Tables(0)
        End If

        If Not IsNothing(sortieTable) Then
            If sortieTable.Rows.Count > 0 Then                      ' we found records
                System.Windows.Forms.Application.DoEvents()

                ' now get rid of the old ics 218
                SQLexecute("DELETE FROM ICS218 WHERE wing='" & fixTic(WingID) & "' AND incident='" & fixTic(incident_Numbers(0)) & "' AND incidentdate='" & MYSQLdate(Incident_Date) & "'")

                For Each myRow As DataRow In sortieTable.Rows
                    ' add hte records from Wmirs to the new table
                    Dim fields As String = "incident"
                    Dim values As String = "'" & fixTic(incident_Numbers(0)) & "'"

                    fields &= ", incidentDate" : values &= ", '" & MYSQLdate(Incident_Date) & "'"

                    fields &= ", wing" : values &= ", '" & fixTic(WingID) & "'"
                    fields &= ", aircraft"
                    ' A resource counts as an aircraft only when its type is exactly "aircraft";
                    ' every other type stores 0.
                    If myRow("type") = "aircraft" Then values &= ", 1" Else values &= ", 0"

                    If incident_Number <> "DEMO" Then
                        fields &= ", number" : values &= ", '" & fixTic(myRow("id").ToString) & "'"
                        fields &= ", asset" : values &= ", '" & fixTic(myRow("id").ToString) & "'"
                        fields &= ", model" : values &= ", '" & fixTic(myRow("model").ToString) & "'"
                        fields &= ", radioCall" : values &= ", '" & fixTic(myRow("callSign").ToString) & "'"
                        If myRow("location").ToString <> "" Then
                            fields &= ", homebase" : values &= ", '" & fixTic(myRow("location").ToString) & "'"
                            fields &= ", stagingArea" : values &= ", '" & fixTic(myRow("location").ToString) & "'"
                        End If
                    Else
                        fields &= ", number" : values &= ", '" & fixTic(myRow("tailNo").ToString) & "'"
                        fields &= ", asset" : values &= ", '" & fixTic(myRow("tailNo").ToString) & "'"
                        fields &= ", model" : values &= ", '" & fixTic(myRow("desc").ToString) & "'"
                        fields &= ", radioCall" : values &= ", '" & fixTic(myRow("callSign").ToString) & "'"
                        If myRow("homeBase").ToString <> "" Then
                            fields &= ", homebase" : values &= ", '" & fixTic(myRow("homebase").ToString) & "'"
                            fields &= ", stagingArea" : values &= ", '" & fixTic(myRow("homebase").ToString) & "'"
                        End If
                    End If

                    ' fid is the current time in UTC file-time ticks, which are 100-nanosecond
                    ' intervals since 1601.
                    fields &= ", fid" : values &= ", '" & Now.ToFileTimeUtc().ToString & "'"

                    SQLexecute("INSERT INTO ICS218 (" & fields & ") VALUES (" & values & ")")
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds a member to a section for the current operations period only when the same CAPID is not
    ''' already in that section for that period. capid must convert with CLng, or the call throws.
    ''' </summary>
    Public Sub makeICS203assignment(capid As String, mbrName As String, duty As String)

        If dataEOF(SQLquery("SELECT id FROM ICS203 WHERE incident='" & fixTic(incident_Numbers(0)) & "' AND incidentDate='" & MYSQLdate(opsPeriodStart) & "' AND leaderCAPID=" & CLng(capid).ToString & " AND mySection='" & fixTic(duty) & "'")) Then
            Dim fields As String = "incident"
            Dim values As String = "'" & fixTic(incident_Numbers(0)) & "'"

            fields &= ", incidentDate" : values &= ", '" & MYSQLdate(opsPeriodStart) & "'"
            fields &= ", wing" : values &= ", '" & fixTic(WingID) & "'"
            fields &= ", unitType" : values &= ", 'ICS203'"
            fields &= ", leader" : values &= ", '" & fixTic(mbrName) & "'"
            fields &= ", leaderCAPID" : values &= ", " & CLng(capid).ToString
            fields &= ", mySection" : values &= ", '" & fixTic(duty) & "'"

            fields &= ", fid" : values &= ", '" & Now.ToFileTimeUtc().ToString & "'"
            SQLexecute("INSERT INTO ICS203 (" & fields & ") VALUES (" & values & ")")
        End If
    End Sub

    ''' <summary>
    ''' Clears the DEMO incident's data. Most tables are filtered by wing as well, but targets, task
    ''' requests, CAPF110 and ICS208 are cleared for every wing. ICS203 is cleared only for the
    ''' current Incident_Date.
    ''' </summary>
    Public Sub initializeDemo()

        ' purge the old data
        SQLexecute("DELETE FROM SortieList WHERE incident='DEMO' AND wing='" & fixTic(WingID) & "'")
        SQLexecute("DELETE FROM SituationObjects WHERE incident='DEMO' AND wing='" & fixTic(WingID) & "'")
        SQLexecute("DELETE FROM targets WHERE incident='DEMO'")
        SQLexecute("DELETE FROM TaskRequestNames WHERE incident='DEMO'")
        SQLexecute("DELETE FROM TaskRequests WHERE incident='DEMO'")
        SQLexecute("DELETE FROM CAPF110 WHERE mission='DEMO'")
        SQLexecute("DELETE FROM ICS201 WHERE incident='DEMO' AND wing='" & fixTic(WingID) & "'")
        SQLexecute("DELETE FROM ICS202 WHERE incident='DEMO' AND wing='" & fixTic(WingID) & "'")
        SQLexecute("DELETE FROM ICS203 WHERE incident='DEMO' AND incidentDate='" & MYSQLdate(Incident_Date) & "'")
        SQLexecute("DELETE FROM ICS203 WHERE incident='DEMO' AND incidentDate='" & MYSQLdate(Incident_Date) & "'")

        SQLexecute("DELETE FROM ICS205 WHERE incident='DEMO' AND wing='" & fixTic(WingID) & "'")
        SQLexecute("DELETE FROM ICS207 WHERE incident='DEMO' AND wing='" & fixTic(WingID) & "'")
        SQLexecute("DELETE FROM ICS208 WHERE incidentNumber='DEMO'")
        SQLexecute("DELETE FROM ICS211 WHERE incident='DEMO' AND wing='" & fixTic(WingID) & "'")
        SQLexecute("DELETE FROM ics213 WHERE incident='DEMO' AND wing='" & fixTic(WingID) & "'")
        SQLexecute("DELETE FROM ICS214 WHERE incident='DEMO' AND wing='" & fixTic(WingID) & "'")
        SQLexecute("DELETE FROM ics215 WHERE incident='DEMO' AND wing='" & fixTic(WingID) & "'")
        SQLexecute("DELETE FROM ICS218 WHERE incident='DEMO' AND wing='" & fixTic(WingID) & "'")
        SQLexecute("DELETE FROM linkADSB WHERE incident='DEMO' AND wing='" & fixTic(WingID) & "'")

        demoAlias.Clear()

        Dim path = "C:\ProgramData\ICS Toolbox\cap\DEMO\Mission Common"
        Try
            ' Kill raises an error when no PDF matches, and that error is ignored.
            Kill(path & "\*.pdf")
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Moves the fraction of a degree into the minutes box. For example, "44.5" becomes 44 degrees
    ''' and "30.0000" minutes. Int rounds down, so "-44.5" becomes -45 degrees and 30 minutes.
    ''' </summary>
    Public Sub readDegree(degObj As Object, minObj As Object)
        If InStr(degObj.text, ".") > 0 Then
            minObj.text = Format((CDbl(degObj.text) - Int(degObj.text)) * 60.0, "00.0000")
            degObj.text = Int(degObj.text)
            ' minObj is disabled while pending messages are handled, and then enabled again.
            minObj.enabled = False
            Application.DoEvents()
            minObj.enabled = True
        End If
    End Sub
End Module
