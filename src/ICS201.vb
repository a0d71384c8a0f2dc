Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.TimeZoneInfo
Imports System.TimeZone
Imports System.IO
Imports System.IO.Directory
Imports System.Linq
Imports System.Data
Imports GE_Interaction
Imports WMIRS_Interaction


''' <summary>
''' Edits the ICS 201 briefing for one facility, incident and operational period. Each field is
''' stored as its own row in the ICS201 table, keyed by facility, incident, eventTime and an
''' upper-case type code, with the text in value1. Choosing a period in PeriodSelector sets
''' thisEventTime, clears the form and lets showForm read every row back into the control that
''' matches its lower-cased type. Each editable control saves itself: a GotFocus handler records
''' lastValue, and the LostFocus or CellValidating handler compares against it, then deletes the row
''' when the text is empty, updates the first matching fid, or inserts a new row. Sketch images are
''' copied into a per-period folder, recorded as a SKETCH row, and moved to and from remote storage
''' by fid.
''' </summary>
Public Class ICS201
    Private Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)
    ''' <summary>
    ''' One operational period: a number and a half-open time window, where Load treats a time t as
    ''' inside when StartTime &lt;= t &lt; EndTime.
    ''' </summary>
    Public Structure OpsPeriodDef
        Public OpsPeriod As Integer
        Public StartTime As Date
        Public EndTime As Date
    End Structure
    Dim pageNo, m_currentPage As Integer

    Dim sketchImage As String = ""
    Dim IC, SO, LO, IO, MC, PSC, OSC, LSC, FCUL As String
    Public Structure BDG
        Dim type, name, boss As String
    End Structure
    Dim BR1, BR2, BR3, BR4, BR5 As BDG
    Structure Resource
        Dim name, ident, eta, onScene, assignment As String
    End Structure
    Dim RS(10) As Resource
    Dim dataChanged As Boolean = False
    ''' <summary>
    ''' Text the focused control held when it gained focus; each save handler writes to the database
    ''' only when the current text differs from it, so callers that must force a save set it to an
    ''' empty string first.
    ''' </summary>
    Dim lastValue As String
    ''' <summary>
    ''' Event time of the selected period after the ICPoffset shift; every query and write uses it,
    ''' formatted by MYSQLdate, as part of the row key, and it holds the load moment until a period
    ''' is chosen.
    ''' </summary>
    Public thisEventTime As Date = Now()
    Public selPeriod As Integer = -1
    ''' <summary>
    ''' Known operational periods that Load searches to map stored event times to selector entries.
    ''' </summary>
    Public OpsPeriods() As OpsPeriodDef

    ''' <summary>
    ''' Start of the chosen period, taken from the selector text before " to ".
    ''' </summary>
    Public localWorkstationWindowStart As String = ""
    ''' <summary>
    ''' True only while clearForm blanks Situation and ImageURL.
    ''' </summary>
    Dim clearLock As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Structure OSVERSIONINFO
        Dim wOSVersionInfoSize As Long
        Dim dwMajorVersion As Long
        Dim dwMinorVersion As Long
        Dim dwBuildNumber As Long
        Dim dwPlatformId As Long
        <VBFixedString(128)> Dim szCSDVersion As String
    End Structure
    Private Declare Function GetVersionExA Lib "kernel32" (ByVal lpVersionInformation As OSVERSIONINFO) As Integer

    ''' <summary>
    ''' Fills the defaults and the period list, then leaves the tabs disabled until a period is
    ''' chosen; PreparedDate defaults to today's UTC date.
    ''' </summary>
    Private Sub ICS201_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PreparedBy.Text = user_name
        PreparedDate.Text = Now().ToUniversalTime.ToShortDateString
        FillPeriodSelector(PeriodSelector)
        Dim eventDate As String = ""
        Dim eventPeriod As Integer
        ' Distinct stored event times for this incident, newest first; each one is matched below
        ' to the operational period that contains it.
        Dim ds As DataSet = SQLquery("SELECT eventTime FROM ICS201 WHERE incident='" & fixTic(stripIncident(incident_Number)) & "' GROUP BY eventtime ORDER BY eventtime DESC")
        Dim k As Integer = 0
        If Not dataEOF(ds) Then
            For Each dRow As DataRow In ds.Tables(0).Rows
                Dim index As Integer = -1
                ' Searches the first k operational periods for one whose window holds this event
                ' time.
                For i = 0 To k - 1
                    If CDate(dRow("eventTime")) >= OpsPeriods(i).StartTime And CDate(dRow("eventTime")) < OpsPeriods(i).EndTime Then
                        index = i
                        Exit For
                    End If
                Next
                If index > -1 Then
                    ' Selector text has the layout "HH:mm MM/dd/yyyy to HH:mm MM/dd/yyyy", which
                    ' showForm and the selector handler parse back.
                    eventDate = Format(OpsPeriods(index).StartTime, "HH:mm MM/dd/yyyy") & " to " & Format(OpsPeriods(index).EndTime, "HH:mm MM/dd/yyyy")
                    index = -1
                    ' Duplicate check: several event times in one period give the same text, and
                    ' only the first is added.
                    For i = 0 To PeriodSelector.Items.Count - 1
                        If PeriodSelector.Items(i) = eventDate Then
                            index = i
                        End If
                    Next
                    If index = -1 Then
                        PeriodSelector.Items.Add(eventDate)
                    End If
                End If
            Next
        End If
        ' Editing stays disabled until showForm runs for a chosen period and re-enables the tabs.
        TabControl1.Enabled = False
        clearForm()
        ' FillFacilities keeps ICPname's text if it is set and otherwise falls back to
        ' thisBaseName; that facility is part of every row key.
        FillFacilities()
    End Sub
    ''' <summary>
    ''' Blanks every control so that a newly chosen period shows only its own stored values.
    ''' </summary>
    Sub clearForm()
        clearLock = True
        Situation.Text = ""
        ImageURL.Text = ""
        clearLock = False
        ' The grid is rebuilt with 37 empty rows, indices 0 to 36, which fit the two-digit row
        ' numbers in RESC_L type codes.
        ResourceGrid.Rows.Clear()
        For i = 1 To 37
            ResourceGrid.Rows.Add()
        Next
        ICname.Text = ""
        DICname.Text = ""
        LOname.Text = ""
        MCname.Text = ""
        MSOname.Text = ""
        IOname.Text = ""
        OSCname.Text = ""
        PSCname.Text = ""
        LSCname.Text = ""
        FASCname.Text = ""
        AOBDname.Text = ""
        CULname.Text = ""
        GBDname.Text = ""
        FLMname.Text = ""
        SBMname.Text = ""

        Objectives.Text = ""
        pictureBox1.Image = Nothing
    End Sub
    ''' <summary>
    ''' Loads the stored rows for the current facility, incident and thisEventTime into the form.
    ''' </summary>
    Sub showForm()
        Dim useValue As String
        Dim dateString As String
        Dim startDate As Date
        Dim endDate As Date

        dateString = PeriodSelector.Text
        ' Assumes the " to " separator is present; the selector handler calls this only after
        ' finding it, because with k = 0 the start substring would be empty.
        Dim k As Integer = InStr(dateString, " to ")
        startDate = CDate(Mid(dateString, 1, k))
        endDate = CDate(Mid(dateString, k + 3, 17))

        ' Rows come back in no set order, and each lands in its own control, so order matters only
        ' when a type repeats, in which case the last row wins.
        Dim ds As DataSet = SQLquery("SELECT * FROM ICS201 WHERE facility='" & fixTic(ICPname.Text) & "' AND eventTime='" & MYSQLdate(thisEventTime) & "' AND incident='" & fixTic(myMissionName) & "'")
        If Not dataEOF(ds) Then
            For Each dRow As DataRow In ds.Tables(0).Rows
                Select Case LCase(dRow("type"))
                    Case "sketch"
                        If Not checkNull(dRow("value1")) Then
                            ImageURL.Text = dRow("value1")
                            ' Resolves the stored file name inside the folder for thisEventTime; a
                            ' name that resolves outside the folder gives Nothing, and the image
                            ' is skipped.
                            Dim sketchPath As String = SketchLocalPath(BuildTargetPDFfolder(thisEventTime), ImageURL.Text)
                            If sketchPath IsNot Nothing Then
                                Try
                                    ' Removes any stale local copy, ignoring errors such as a
                                    ' missing file, before the stored file is fetched by fid.
                                    System.IO.File.Delete(sketchPath)
                                Catch ex As Exception

                                End Try
                                DownloadFTPFiles(dRow("fid"), sketchPath)
                                pictureBox1.ImageLocation = sketchPath
                            End If
                        End If
                    Case "situation"
                        Situation.Text = dRow("value1")
                    Case "author"
                        PreparedBy.Text = dRow("value1")
                    Case "actions"
                        Objectives.Text = dRow("value1")
                    Case "ic"
                        ICname.Text = dRow("value1")
                    Case "dic"
                        DICname.Text = dRow("value1")
                    Case "lo"
                        LOname.Text = dRow("value1")
                    Case "mc"
                        MCname.Text = dRow("value1")
                    Case "mso"
                        MSOname.Text = dRow("value1")
                    Case "io"
                        IOname.Text = dRow("value1")
                    Case "osc"
                        OSCname.Text = dRow("value1")
                    Case "psc"
                        PSCname.Text = dRow("value1")
                    Case "lsc"
                        LSCname.Text = dRow("value1")
                    Case "fasc"
                        FASCname.Text = dRow("value1")
                    Case "aobd"
                        AOBDname.Text = dRow("value1")
                    Case "cul"
                        CULname.Text = dRow("value1")
                    Case "gbd"
                        GBDname.Text = dRow("value1")
                    Case "flm"
                        FLMname.Text = dRow("value1")
                    Case "sbm"
                        SBMname.Text = dRow("value1")
                    Case "prepared"
                        PreparedDate.Text = dRow("value1")
                    Case Else
                        ' Grid cells use codes like RESC_L05C3, where characters 7-8 are the row
                        ' and character 10 is the column, so that code maps to row 5, column 3, as
                        ' written by ResourceGrid_CellValidating.
                        If LCase(dRow("type")) Like "resc_l*" Then
                            Dim rowIndex As Integer = Int(Mid(dRow("type"), 7, 2))
                            Dim colIndex As Integer = Int(Mid(dRow("type"), 10, 1))
                            ResourceGrid.Item(colIndex, rowIndex).Value = dRow("value1")
                        End If
                End Select
            Next
        End If
        ' Edits are allowed only once a period's data is shown.
        TabControl1.Enabled = True


    End Sub

    ''' <summary>
    ''' Joins the folder and file name and returns the full path only when it lies strictly below
    ''' the folder. Example: folder C:\A with "..\b.jpg" resolves to C:\b.jpg, which does not start
    ''' with C:\A\, so the result is Nothing; an empty name resolves to C:\A\ itself, which is not
    ''' longer than the base, so it also gives Nothing. Invalid path characters make GetFullPath
    ''' throw, which returns Nothing as well.
    ''' </summary>
    Private Function SketchLocalPath(ByVal folder As String, ByVal fileName As String) As String
        Dim basePath As String
        Dim target As String
        Try
            basePath = Path.GetFullPath(folder & "\")
            target = Path.GetFullPath(folder & "\" & fileName)
        Catch ex As Exception
            Return Nothing
        End Try
        If target.Length > basePath.Length AndAlso target.StartsWith(basePath, StringComparison.OrdinalIgnoreCase) Then
            Return target
        End If
        Return Nothing
    End Function

    Private Sub ICS201_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Clears the shared flag that marks this form as open.
        ICS201_Active = False
    End Sub

    ''' <summary>
    ''' Before closing, saves the author and prints the form, using the first 14 characters of the
    ''' selector text as the key.
    ''' </summary>
    Private Sub ICS201_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim key As String = Mid(PeriodSelector.Text, 1, 14)
        ' Blanking lastValue forces PreparedBy_LostFocus to write the author unless the box is
        ' empty.
        lastValue = ""
        PreparedBy_LostFocus(PreparedBy, Nothing)
        ' Print errors are swallowed so that the form still closes.
        Try
            printICS201(ICPname.Text, key, False)
        Catch ex As Exception

        End Try
        If dataChanged = True Then
            Dim msg As MsgBoxResult = MsgBox("Do you want to save the ICS 201 information?", MsgBoxStyle.YesNo)
        End If
    End Sub
    ''' <summary>
    ''' Returns a single space for empty input and the input otherwise, so callers get no empty
    ''' string from it.
    ''' </summary>
    Public Function ZeroString(ByVal rawString) As String
        ZeroString = " "
        If rawString <> "" AndAlso rawString <> "" Then
            ZeroString = rawString
        End If
    End Function

    ''' <summary>
    ''' Clears the form for a new entry, stamps Label5 with today's date and ImageURL with the
    ''' current time, and sets dataChanged so that closing asks about saving.
    ''' </summary>
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If dataChanged Then
            Dim dummy = MsgBox("Do you want to save the ICS 201 information?", MsgBoxStyle.YesNo)
        End If
        clearForm()
        Label5.Text = Format(Now(), "MM/dd/yyyy")
        ImageURL.Text = Format(Now(), "HH:mm")
        dataChanged = True

    End Sub


    ''' <summary>
    ''' Lets the user choose a JPG sketch for the period, copies it into the period folder, records
    ''' it as the SKETCH row and uploads it.
    ''' </summary>
    Private Sub ImageURL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageURL.Click
        Dim dateString As String
        Dim startDate As Date
        Dim k As Integer

        dateString = PeriodSelector.Text
        k = InStr(dateString, " to ")
        ' The folder comes from the period start in the selector, converted to UTC, and
        ' BuildTargetPDFfolder rebuilds it at each use.
        startDate = CDate(Mid(dateString, 1, k))

        ' Opens the dialog on the current sketch if that file exists in the folder, and otherwise
        ' just in the folder.
        If ImageURL.Text <> "" Then
            If System.IO.File.Exists(BuildTargetPDFfolder(startDate.ToUniversalTime) & "\" & ImageURL.Text) Then
                OpenFileDialog1.FileName = BuildTargetPDFfolder(startDate.ToUniversalTime) & "\" & ImageURL.Text
                OpenFileDialog1.InitialDirectory = BuildTargetPDFfolder(startDate.ToUniversalTime)
            Else
                OpenFileDialog1.InitialDirectory = BuildTargetPDFfolder(startDate.ToUniversalTime)
            End If
        Else
            OpenFileDialog1.InitialDirectory = BuildTargetPDFfolder(startDate.ToUniversalTime)
        End If
        OpenFileDialog1.Filter = "JPG Images|*.jpg"
        OpenFileDialog1.Title = "Locate the image for the ICS201. "
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' A file chosen outside the folder is copied in, overwriting any file with the same
            ' name, so the shown and uploaded path points into the folder.
            If LCase(Path.GetDirectoryName(OpenFileDialog1.FileName)) <> LCase(BuildTargetPDFfolder(startDate.ToUniversalTime)) Then
                System.IO.File.Copy(OpenFileDialog1.FileName, BuildTargetPDFfolder(startDate.ToUniversalTime) & "\" & OpenFileDialog1.SafeFileName, True)
            End If
            ImageURL.Text = Path.GetFileName(OpenFileDialog1.FileName)
            pictureBox1.ImageLocation = BuildTargetPDFfolder(startDate.ToUniversalTime) & "\" & OpenFileDialog1.SafeFileName
            ' Lets the picture box paint before the database and upload work begins.
            Application.DoEvents()
            ' A new file id is the current UTC file time (100-nanosecond ticks since 1601) as
            ' text; an existing SKETCH row's fid replaces it, so choosing again updates that one
            ' row.
            Dim fid As String = Now().ToFileTimeUtc.ToString
            Dim ds As DataSet = SQLquery("SELECT fid FROM ICS201 WHERE facility='" & fixTic(ICPname.Text) & "' AND fid is not null and incident='" & fixTic(myMissionName) & "' AND eventTime='" & MYSQLdate(thisEventTime) & "' AND type='SKETCH'")
            If Not dataEOF(ds) Then
                Dim dRow As DataRow = ds.Tables(0).Rows(0)
                fid = dRow("fid")
                SQLexecute("UPDATE ICS201 SET value1='" & fixTic(ImageURL.Text) & "' WHERE fid='" & dRow("fid") & "'")
            Else
                SQLexecute("INSERT INTO ICS201 (Incident, facility, EventTime, Wing, type, Value1, fid) VALUES ('" & fixTic(myMissionName) & "', '" & fixTic(ICPname.Text) & "', '" & MYSQLdate(thisEventTime) & "', '" & Trim(WingID) & "', 'SKETCH', '" & fixTic(ImageURL.Text) & "', '" & fid & "')")
            End If
            ' Uploads the folder copy under that fid, which showForm later uses to download it.
            UploadFTPFiles(BuildTargetPDFfolder(startDate.ToUniversalTime) & "\" & ImageURL.Text, fid, True)
            Application.DoEvents()
        End If

    End Sub

    ''' <summary>
    ''' Switching period clears the form, sets thisEventTime from the start text and reloads the
    ''' data.
    ''' </summary>
    Private Sub PeriodSelector_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PeriodSelector.SelectedIndexChanged
        clearForm()
        ' The start is read from the first 14 characters and shifted by ICPoffset hours; with
        ' ICPoffset = -5, a start of 08:00 becomes 03:00.
        Dim tempDate As Date = Mid(PeriodSelector.Text, 1, 14)
        Dim eTime As Date = DateAdd(DateInterval.Hour, ICPoffset, tempDate)
        thisEventTime = eTime
        Dim k As Integer = InStr(PeriodSelector.Text, " to ")
        ' Without the " to " separator nothing is loaded, and the form stays cleared.
        If k > 0 Then
            Dim startString As String = Mid(PeriodSelector.Text, 1, k - 1)
            localWorkstationWindowStart = CDate(startString)
            showForm()
        End If

    End Sub

    ''' <summary>
    ''' Captures the text before editing for Situation, Objectives and PreparedDate, so that
    ''' LostFocus can compare against it.
    ''' </summary>
    Private Sub Situation_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Situation.GotFocus, Objectives.GotFocus, PreparedDate.GotFocus
        lastValue = sender.text
    End Sub
    ''' <summary>
    ''' Saves the situation as the SITUATION row: empty text deletes it; otherwise the first
    ''' matching row is updated, or a new one is inserted with a file-time fid.
    ''' </summary>
    Private Sub Situation_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Situation.LostFocus
        If lastValue <> Situation.Text Then
            Dim queryString As String = "SELECT fid FROM ICS201 WHERE facility='" & fixTic(ICPname.Text) & "' AND incident='" & fixTic(myMissionName) & "' AND eventTime='" & MYSQLdate(thisEventTime) & "' AND type='SITUATION'"
            If sender.text = "" Then
                queryString = "delete FROM ICS201 WHERE facility='" & fixTic(ICPname.Text) & "' AND  incident='" & fixTic(myMissionName) & "' AND eventTime='" & MYSQLdate(thisEventTime) & "' AND type='SITUATION'"
                SQLexecute(queryString)
            Else
                Dim ds As DataSet = SQLquery(queryString)
                If Not dataEOF(ds) Then
                    Dim dRow As DataRow = ds.Tables(0).Rows(0)
                    queryString = "UPDATE ICS201 SET value1='" & fixTic(Situation.Text) & "' WHERE fid='" & dRow("fid") & "'"
                    SQLexecute(queryString)
                Else
                    queryString = "INSERT INTO ICS201 (fid, Incident, facility, EventTime, Wing, type, Value1) VALUES ('" & Now().ToFileTimeUtc.ToString & "', '" & fixTic(myMissionName) & "', '" & fixTic(ICPname.Text) & "', '" & MYSQLdate(thisEventTime) & "', '" & Trim(WingID) & "', 'SITUATION', '" & fixTic(Situation.Text) & "')"
                    SQLexecute(queryString)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same save steps as Situation_LostFocus, under type ACTIONS; showForm loads this row into
    ''' Objectives.
    ''' </summary>
    Private Sub Objectives_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Objectives.LostFocus
        If lastValue <> Objectives.Text Then
            Dim queryString As String = "SELECT fid FROM ICS201 WHERE facility='" & fixTic(ICPname.Text) & "' AND  incident='" & fixTic(myMissionName) & "' AND eventTime='" & MYSQLdate(thisEventTime) & "' AND type='ACTIONS'"
            If sender.text = "" Then
                queryString = "delete FROM ICS201 WHERE facility='" & fixTic(ICPname.Text) & "' AND  incident='" & fixTic(myMissionName) & "' AND eventTime='" & MYSQLdate(thisEventTime) & "' AND type='ACTIONS'"
                SQLexecute(queryString)
            Else
                Dim ds As DataSet = SQLquery(queryString)
                If Not dataEOF(ds) Then
                    Dim dRow As DataRow = ds.Tables(0).Rows(0)
                    queryString = "UPDATE ICS201 SET value1='" & fixTic(Objectives.Text) & "' WHERE fid='" & dRow("fid") & "'"
                    SQLexecute(queryString)
                Else
                    queryString = "INSERT INTO ICS201 (fid, Incident, facility, EventTime, Wing, type, Value1) VALUES ('" & Now().ToFileTimeUtc.ToString & "', '" & fixTic(myMissionName) & "', '" & fixTic(ICPname.Text) & "', '" & MYSQLdate(thisEventTime) & "', '" & Trim(WingID) & "', 'ACTIONS', '" & fixTic(Objectives.Text) & "')"
                    SQLexecute(queryString)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Records the starting text for the staff name boxes and PreparedBy.
    ''' </summary>
    Private Sub field_Gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        IOname.GotFocus, OSCname.GotFocus, PSCname.GotFocus, LSCname.GotFocus, FASCname.GotFocus, AOBDname.GotFocus, CULname.GotFocus, GBDname.GotFocus, FLMname.GotFocus, SBMname.GotFocus, _
        ICname.GotFocus, DICname.GotFocus, LOname.GotFocus, MCname.GotFocus, MSOname.GotFocus, PreparedBy.GotFocus
        lastValue = sender.text
    End Sub
    Private Sub fields_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        ICname.LostFocus, DICname.LostFocus, LOname.LostFocus, MCname.LostFocus, MSOname.LostFocus, IOname.LostFocus, OSCname.LostFocus, _
        PSCname.LostFocus, LSCname.LostFocus, FASCname.LostFocus, AOBDname.LostFocus, CULname.LostFocus, GBDname.LostFocus, FLMname.LostFocus, _
        SBMname.LostFocus

        ' The type code is the control name up to its first lower-case letter, so ICname gives IC
        ' and AOBDname gives AOBD; showForm matches these codes lower-cased.
        If sender.text <> lastValue Then
            Dim objName As String = ""
            For i = 1 To Len(sender.name)
                If Char.IsLower(Mid(sender.name, i, 1)) Then
                    objName = Mid(sender.name, 1, i - 1)
                    Exit For
                End If
            Next


            ' A name with no lower-case letter, or one that starts with a lower-case letter, gives
            ' an empty code, and nothing is saved.
            If objName <> "" Then
                Dim queryString As String = "SELECT fid FROM ICS201 WHERE facility='" & fixTic(ICPname.Text) & "' AND  incident='" & fixTic(myMissionName) & "' AND eventTime='" & MYSQLdate(thisEventTime) & "' AND type='" & objName & "'"
                ' Empty text removes the row rather than storing a blank.
                If sender.text = "" Then
                    queryString = "delete FROM ICS201 WHERE facility='" & fixTic(ICPname.Text) & "' AND  incident='" & fixTic(myMissionName) & "' AND eventTime='" & MYSQLdate(thisEventTime) & "' AND type='" & objName & "'"
                    SQLexecute(queryString)
                Else
                    Dim ds As DataSet = SQLquery(queryString)
                    If Not dataEOF(ds) Then
                        Dim dRow As DataRow = ds.Tables(0).Rows(0)
                        queryString = "UPDATE ICS201 SET value1='" & fixTic(sender.Text) & "' WHERE fid='" & dRow("fid") & "'"
                        SQLexecute(queryString)
                    Else
                        queryString = "INSERT INTO ICS201 (fid,Incident, facility, EventTime, Wing, type, Value1) " & _
                            "VALUES ('" & Now().ToFileTimeUtc.ToString & "', '" & fixTic(myMissionName) & "', '" & fixTic(ICPname.Text) & "', '" & MYSQLdate(thisEventTime) & "', '" & Trim(WingID) & "', '" & objName & "', '" & fixTic(sender.text) & "')"
                        SQLexecute(queryString)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Saves PreparedBy as the AUTHOR row; Closing and MenuItem3_Click call this directly after
    ''' blanking lastValue to force the write.
    ''' </summary>
    Private Sub PreparedBy_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreparedBy.LostFocus
        If lastValue <> PreparedBy.Text Then
            Dim queryString As String = "SELECT fid FROM ICS201 WHERE facility='" & fixTic(ICPname.Text) & "' AND  incident='" & fixTic(myMissionName) & "' AND eventTime='" & MYSQLdate(thisEventTime) & "' AND type='AUTHOR'"
            If sender.text = "" Then
                queryString = "delete FROM ICS201 WHERE facility='" & fixTic(ICPname.Text) & "' AND  incident='" & fixTic(myMissionName) & "' AND eventTime='" & MYSQLdate(thisEventTime) & "' AND type='AUTHOR'"
                SQLexecute(queryString)
            Else
                Dim ds As DataSet = SQLquery(queryString)
                If Not dataEOF(ds) Then
                    Dim dRow As DataRow = ds.Tables(0).Rows(0)
                    queryString = "UPDATE ICS201 SET value1='" & fixTic(PreparedBy.Text) & "' WHERE fid='" & dRow("fid") & "'"
                    SQLexecute(queryString)
                Else
                    queryString = "INSERT INTO ICS201 (fid, Incident, facility, EventTime, Wing, type, Value1) VALUES ('" & Now().ToFileTimeUtc.ToString & "', '" & fixTic(myMissionName) & "', '" & fixTic(ICPname.Text) & "','" & MYSQLdate(thisEventTime) & "', '" & Trim(WingID) & "', 'AUTHOR', '" & fixTic(PreparedBy.Text) & "')"
                    SQLexecute(queryString)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Saves PreparedDate as the PREPARED row, using the same delete, update or insert steps.
    ''' </summary>
    Private Sub PreparedDate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreparedDate.LostFocus
        If lastValue <> PreparedDate.Text Then
            Dim queryString As String = "SELECT fid FROM ICS201 WHERE facility='" & fixTic(ICPname.Text) & "' AND incident='" & fixTic(myMissionName) & "' AND eventTime='" & MYSQLdate(thisEventTime) & "' AND type='PREPARED'"
            If sender.text = "" Then
                queryString = "delete FROM ICS201 WHERE facility='" & fixTic(ICPname.Text) & "' AND incident='" & fixTic(myMissionName) & "' AND eventTime='" & MYSQLdate(thisEventTime) & "' AND type='PREPARED'"
                SQLexecute(queryString)
            Else
                Dim ds As DataSet = SQLquery(queryString)
                If Not dataEOF(ds) Then
                    Dim dRow As DataRow = ds.Tables(0).Rows(0)
                    queryString = "UPDATE ICS201 SET value1='" & fixTic(sender.Text) & "' WHERE fid='" & dRow("fid") & "'"
                    SQLexecute(queryString)
                Else
                    queryString = "INSERT INTO ICS201 (fid, Incident, facility, EventTime, Wing, type, Value1) VALUES ('" & Now().ToFileTimeUtc.ToString & "', '" & fixTic(myMissionName) & "', '" & fixTic(ICPname.Text) & "', '" & MYSQLdate(thisEventTime) & "', '" & Trim(WingID) & "', 'PREPARED', '" & fixTic(sender.Text) & "')"
                    SQLexecute(queryString)

                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Runs before a cell edit is committed and saves only when the new formatted value differs
    ''' from the cell's current one.
    ''' </summary>
    Private Sub ResourceGrid_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles ResourceGrid.CellValidating
        If ResourceGrid(e.ColumnIndex, e.RowIndex).FormattedValue <> e.FormattedValue Then
            Dim rowIndex As String = e.RowIndex
            ' The row index is zero-padded to two digits so the code fits showForm's fixed
            ' positions: row 5, column 3 gives RESC_L05C3. The column is not padded, so it must
            ' stay a single digit.
            If Len(rowIndex) < 2 Then
                rowIndex = "0" & rowIndex
            End If
            Dim queryString As String = "SELECT fid FROM ICS201 WHERE facility='" & fixTic(ICPname.Text) & "' AND incident='" & fixTic(myMissionName) & "' AND eventTime='" & MYSQLdate(thisEventTime) & "' AND type='RESC_L" & rowIndex & "C" & e.ColumnIndex & "'"
            ' Clearing a cell deletes its row.
            If e.FormattedValue = "" Then
                queryString = "delete FROM ICS201 WHERE facility='" & fixTic(ICPname.Text) & "' AND incident='" & fixTic(myMissionName) & "' AND eventTime='" & MYSQLdate(thisEventTime) & "' AND type='RESC_L" & rowIndex & "C" & e.ColumnIndex & "'"
                SQLexecute(queryString)
            Else
                Dim ds As DataSet = SQLquery(queryString)
                If Not dataEOF(ds) Then
                    Dim dRow As DataRow = ds.Tables(0).Rows(0)
                    queryString = "UPDATE ICS201 SET value1='" & fixTic(e.FormattedValue) & "' WHERE fid='" & dRow("fid") & "'"
                    SQLexecute(queryString)
                Else
                    queryString = "INSERT INTO ICS201 (fid, Incident, facility, EventTime, Wing, type, Value1) VALUES ('" & Now().ToFileTimeUtc.ToString & "', '" & fixTic(myMissionName) & "', '" & fixTic(ICPname.Text) & "', '" & MYSQLdate(thisEventTime) & "', '" & Trim(WingID) & "', 'RESC_L" & rowIndex & "C" & e.ColumnIndex & "', '" & fixTic(e.FormattedValue) & "')"
                    SQLexecute(queryString)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Forces the author to be saved, then prints with the third argument True, whereas Closing
    ''' prints with False.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        lastValue = ""
        PreparedBy_LostFocus(PreparedBy, Nothing)
        Dim key As String = Mid(PeriodSelector.Text, 1, 14)
        printICS201(ICPname.Text, key, True)
    End Sub

    ''' <summary>
    ''' Opens the object editor set up for a sketch and refreshes the map; after the editor is
    ''' cancelled, it guides the user to save a map image that becomes the SKETCH row.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim thisForm As New TaskingObjects
        thisForm.tasking.Text = "ICS-201 SKETCH"
        thisForm.Label11.Visible = False
        thisForm.ObjectCircleSelect.Visible = True
        thisForm.ObjectELTselect.Visible = True
        thisForm.ObjectFlagSelect.Visible = True
        thisForm.ObjectGridSelect.Visible = True
        thisForm.ObjectLeadSelect.Visible = True
        thisForm.ObjectPhotoSelect.Visible = True
        thisForm.ObjectRouteSelect.Visible = True
        thisForm.GroupBox10.Enabled = True
        Try
            ' Ends any running Google Earth processes, ignoring failures.
            Array.ForEach(System.Diagnostics.Process.GetProcessesByName("googleearth"), Sub(p) p.Kill())
        Catch ex As Exception
        End Try
        ' Per-mission folder under the cloud path from settings, created when it is absent.
        DropBoxPath = r.GetSetting("SituationUnit", "Values", "Cloud", "") & "\" & myMissionName
        If Directory.Exists(DropBoxPath) = False Then
            Directory.CreateDirectory(DropBoxPath)
        End If
        'Build the KML File
        Dim kmlFile As Boolean = File.Exists(DropBoxPath & "\viewpoint.kml")
        buildSituationFiles("")
        updateGoogleMap(False, "")
        ' Only a Cancel result with a cloud path set leads to the image steps.
        If thisForm.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            If r.GetSetting("SituationUnit", "Values", "Cloud", "") <> "" Then
                SendKeys.SendWait("%{PRTSC}")
                ' File name key built from the period text: "/" becomes "_" and ":" is removed, so
                ' "HH:mm MM/dd/yyyy to ..." becomes "HHmm MM_dd_yyyy to ...".
                Dim keyString As String = PeriodSelector.Text
                keyString = keyString.Replace("/", "_")
                keyString = keyString.Replace(":", "")

                Dim instrForm As New instructions
                instrForm.Text = "instructions TO SAVE MAP IN ICS-201"
                instrForm.Label1.Text = "1) Set Google Earth View - View Size  to 720 X 486 (NTSC)" + vbCrLf + _
                    "2) Use the Google Earth View menu to uncheck Toolbar and Sidebar" + vbCrLf + _
                    "3) After adjusting the North view to desired, click on its center to hide it" + vbCrLf + _
                    "4) If desired, use Google Earth Tools/Add to edit the image" & vbCrLf & vbCrLf & _
                    "5) Use the Google Earth File - Save - Save Image... to save the image in the file:" & vbCrLf & vbCrLf & _
                    vbTab & DropBoxPath & "\ICS201 Map " & keyString & ".jpg" & vbCrLf & vbCrLf & _
                    "6) Close these instructions by clicking on the X at the  upper right corner"
                instrForm.ShowDialog()
                ' Continues only if the user saved the image under the exact name shown; ImageURL
                ' then holds the full path, not just a file name as in ImageURL_Click.
                If File.Exists(DropBoxPath & "\ICS201 Map " & keyString & ".jpg") = True Then
                    ImageURL.Text = DropBoxPath & "\ICS201 Map " & keyString & ".jpg"
                    ' Reuses an existing SKETCH fid, or else a new file-time fid, as
                    ' ImageURL_Click does.
                    Dim fid As String = Now().ToFileTimeUtc.ToString
                    Dim ds As DataSet = SQLquery("SELECT fid FROM ICS201 WHERE facility='" & fixTic(ICPname.Text) & "' AND fid is not null and incident='" & fixTic(myMissionName) & "' AND eventTime='" & MYSQLdate(thisEventTime) & "' AND type='SKETCH'")
                    If Not dataEOF(ds) Then
                        Dim dRow As DataRow = ds.Tables(0).Rows(0)
                        fid = dRow("fid")
                        SQLexecute("UPDATE ICS201 SET value1='" & fixTic(ImageURL.Text) & "' WHERE fid='" & dRow("fid") & "'")
                    Else
                        SQLexecute("INSERT INTO ICS201 (Incident, facility, EventTime, Wing, type, Value1, fid) VALUES ('" & fixTic(myMissionName) & "', '" & fixTic(ICPname.Text) & "', '" & MYSQLdate(thisEventTime) & "', '" & Trim(WingID) & "', 'SKETCH', '" & fixTic(ImageURL.Text) & "', '" & fid & "')")
                    End If
                    UploadFTPFiles(ImageURL.Text, fid, False)
                End If
            End If
        End If

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Works like the sketch menu, but sets displaySituation before building the situation files,
    ''' does not end Google Earth, and rebuilds the files again after the editor closes.
    ''' </summary>
    Private Sub CreateSituationObjectsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateSituationObjectsToolStripMenuItem.Click
        Dim thisForm As New TaskingObjects
        thisForm.tasking.Text = "SITUATION OBJECTS"
        thisForm.Label11.Visible = False
        thisForm.ObjectCircleSelect.Visible = True
        thisForm.ObjectELTselect.Visible = True
        thisForm.ObjectFlagSelect.Visible = True
        thisForm.ObjectGridSelect.Visible = True
        thisForm.ObjectLeadSelect.Visible = True
        thisForm.ObjectPhotoSelect.Visible = True
        thisForm.ObjectRouteSelect.Visible = True
        thisForm.GroupBox10.Enabled = True
        DropBoxPath = r.GetSetting("SituationUnit", "Values", "Cloud", "") & "\" & myMissionName
        If Directory.Exists(DropBoxPath) = False Then
            Directory.CreateDirectory(DropBoxPath)
        End If
        'Build the KML File
        Dim kmlFile As Boolean = File.Exists(DropBoxPath & "\viewpoint.kml")
        displaySituation = True
        buildSituationFiles("")
        updateGoogleMap(False, "")
        If thisForm.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            If r.GetSetting("SituationUnit", "Values", "Cloud", "") <> "" Then
                SendKeys.SendWait("%{PRTSC}")
            End If
        End If
        buildSituationFiles("")
    End Sub

    ''' <summary>
    ''' Reloads ICPname with the ICP and IB facilities of this mission while keeping the text it
    ''' had.
    ''' </summary>
    Sub FillFacilities()
        'Load the facility names from the database
        Dim facilityList As String = ICPname.Text
        Dim iList As New Hashtable
        ICPname.Items.Clear()
        Dim ds As DataSet = SQLquery("SELECT facilityName FROM Facilities WHERE (facilityType='ICP' OR facilityType='IB') AND facilityName IS NOT NULL AND incident='" & fixTic(myMissionName) & "' GROUP BY facilityName ORDER BY facilityName")
        If Not dataEOF(ds) Then
            For Each dRow As DataRow In ds.Tables(0).Rows
                ' Blank names and names containing a line feed are skipped.
                If Trim(dRow("facilityName").ToString) <> "" And InStr(Trim(dRow("facilityName").ToString), vbLf) = 0 Then
                    Try
                        ' Hashtable.Add throws on a repeated key, so the catch skips duplicates
                        ' and each name is listed once.
                        iList.Add(dRow("facilityName"), 1)
                        ICPname.Items.Add(dRow("facilityName"))
                    Catch ex As Exception

                    End Try
                End If
            Next
        End If
        ' Sorting is turned on just long enough to sort the loaded items and then turned off, so
        ' items added later keep their position.
        ICPname.Sorted = True
        Application.DoEvents()
        ICPname.Sorted = False
        ' The prior text wins; otherwise thisBaseName is shown.
        If facilityList <> "" Then
            ICPname.Text = facilityList
        Else
            ICPname.Text = thisBaseName
        End If
    End Sub

End Class
