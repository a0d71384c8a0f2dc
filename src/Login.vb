Imports Microsoft.Win32
''' <summary>
''' Start-up form that checks the machine's environment, settings and connectivity on load, offers
''' an update when the server reports a newer build, and fills the shared TypeEquiv table. The two
''' buttons then either log in an already registered machine or register it, and each sets
''' DialogResult so the caller can tell which path was taken.
''' </summary>
Public Class Login

    Private Sub Login_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Stores this form in the shared closeCommand variable before any other setup runs.
        closeCommand = Me
        Dim logfileName As String = Format(Now(), "yyMMddHHmmss") & ".txt"
        Dim RegKey As RegistryKey
        ' A failure to open the registry key is shown in a message box, and loading carries on.
        Try
            RegKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\\Microsoft\\NET Framework Setup\\NDP\\v4.6.1\\Full", False)
        Catch ex As Exception
            MsgBox(ex, vbOKOnly, "Incident Toolbox")
            Exit Try
        End Try

        Dim strZoneName As String
        Dim computerZ As String = ""
        Dim MyTZ As System.TimeZone
        MyTZ = System.TimeZone.CurrentTimeZone
        ' Takes the daylight name while daylight saving is in effect now and the standard name
        ' otherwise, so the abbreviation below follows the season.
        If MyTZ.IsDaylightSavingTime(DateTime.Now) = True Then
            strZoneName = MyTZ.DaylightName
        Else
            strZoneName = MyTZ.StandardName
        End If

        ' Only the eight continental US zone names are mapped. Any other zone leaves computerZ
        ' empty, so the shared computerZone becomes an empty string.
        Select Case strZoneName
            Case "Pacific Standard Time"
                computerZ = "PST"
            Case "Pacific Daylight Time"
                computerZ = "PDT"
            Case "Mountain Standard Time"
                computerZ = "MST"
            Case "Mountain Daylight Time"
                computerZ = "MDT"
            Case "Central Standard Time"
                computerZ = "CST"
            Case "Central Daylight Time"
                computerZ = "CDT"
            Case "Eastern Standard Time"
                computerZ = "EST"
            Case "Eastern Daylight Time"
                computerZ = "EDT"
        End Select
        ' Keeps only the whole-hour part of the UTC offset with its sign dropped, so UTC-7 and
        ' UTC+7 both give 7, and UTC+5:30 gives 5.
        MyZoneOffset = Math.Abs(MyTZ.GetUtcOffset(DateTime.Now).Hours)

        MyTZ = System.TimeZone.CurrentTimeZone
        Dim daych As Boolean = MyTZ.IsDaylightSavingTime(DateTime.Now)

        Dim dox As Integer = CInt(DateDiff(DateInterval.Day, Now, CDate("6/4/2011"), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
        computerZone = computerZ

        ' The parent folder and app_data are created in separate Try blocks, so a failure on the
        ' first still lets the second be attempted. Errors from either are discarded.
        If Not System.IO.Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\ICS Toolbox\app_data") Then
            Try
                System.IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\ICS Toolbox")
            Catch ex As Exception

            End Try
            Try
                System.IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\ICS Toolbox\app_data")
            Catch ex As Exception

            End Try
        End If
        ' Each load writes these two settings, overwriting whatever values were stored before.
        r.SaveSetting("ICS Toolbox", "Parameters", "WMIRSlog", "FALSE")
        r.SaveSetting("ICS Toolbox", "Variables", "Location", "app_data")

        Me.Text = "ICS Toolbox Setup - " + System.Windows.Forms.Application.ProductVersion

        ' With no stored wing code this is treated as a first run. An empty or cancelled entry
        ' ends the process at once through End. Otherwise the entry is uppercased and trimmed,
        ' then saved under both wng and wing.
        If r.GetSetting("ICS Toolbox", "Network", "Wng", "") = "" Then
            Dim iName As String = InputBox("Please enter the 2 character wing identifier for your wing using the postal state abbreviation (i.e., NV)")
            If iName = "" Then
                End
            Else
                iName = UCase(iName)
                r.SaveSetting("ICS Toolbox", "Network", "wng", Trim(iName))
                r.SaveSetting("ICS Toolbox", "Network", "wing", Trim(iName))
            End If
        Else
            ' On later runs LANpath defaults to the shared application-data folder, and a
            ' subfolder named after the wing code is created if missing, for example LANpath\NV.
            LANpath = r.GetSetting("ICS Toolbox", "Network", "LANpath", Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\ICS Toolbox")
            Dim selectDB As String = CStr(r.GetSetting("ICS Toolbox", "Network", "Wng", ""))
            If Not System.IO.Directory.Exists(LANpath + "\" + Trim(selectDB)) Then
                System.IO.Directory.CreateDirectory(LANpath + "\" + Trim(selectDB))
            End If
        End If
        ' Lets pending window messages be processed before the next steps run.
        For i As Integer = 0 To 10
            System.Windows.Forms.Application.DoEvents()
        Next
        ' Reads the trimmed wing code back into both shared variables. On a first run this is the
        ' value just saved. An empty code only raises a message, and loading continues.
        Dim mywng As String = Trim(r.GetSetting("ICS Toolbox", "Network", "wng", ""))
        WingID = mywng
        myWing = mywng
        If mywng = "" Then
            MsgBox("You must select a valid State.", vbOKOnly, "State Name")
        End If

        ' Application.Exit does not stop this handler, so Exit Sub is needed to skip the update
        ' check and the TypeEquiv setup when there is no connection.
        If fnChkInternetConn() = False Then
            MsgBox("The ICS Toolbox requires an internet connection to run. An intrnet connection cannot be identified at this time. Please establish an internet connection and restart the application.")
            Application.Exit()
            Exit Sub
        Else
            internetAvailable = True
        End If

        ' Removing the previous copy means a download that writes nothing leaves no file. The
        ' reader below then throws, and the outer Catch skips the update check instead of
        ' comparing against an old build number.
        Try
            System.IO.File.Delete(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\ICS Toolbox\app_data\toolBoxBuild.txt")
        Catch ex As Exception

        End Try
        Try
            DownloadFTPFiles("ToolboxBuild.txt", Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\ICS Toolbox\app_data\toolBoxBuild.txt")
            For i As Integer = 0 To 10
                System.Windows.Forms.Application.DoEvents()
            Next

            Dim newBuild As Boolean = False
            ' Only the first line is read, because Exit Do leaves the loop after one ReadLine. An
            ' empty file leaves L as "", New Version throws, and the outer Catch silently skips
            ' the update check.
            Dim myReader As New System.IO.StreamReader(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\ICS Toolbox\app_data\toolBoxBuild.txt")
            Dim L As String = ""
            Do While myReader.Peek <> -1
                L = myReader.ReadLine
                Exit Do
            Loop
            myReader.Close()
            Dim v1 As New Version(L)
            Dim v2 As Version = New Version(System.Windows.Forms.Application.ProductVersion)
            Dim comparisonResult = v1.CompareTo(v2)

            Select Case comparisonResult

                Case 0
                    newBuild = False
                Case 1
                    newBuild = True
                Case -1
                    newBuild = False
            End Select
            If newBuild = True Then
                ' On OK, any old installer is deleted, the new one is downloaded and handed to
                ' IExplore.exe, and the application exits. Cancel continues loading with the
                ' current version.
                If MsgBox("There Is a newer version of the ICS Toolbox available." & Environment.NewLine & Environment.NewLine & "Press 'OK' to download (Recommended)" & Chr(13) & Chr(10) + "Cancel to use existing version.", vbOKCancel, "Incident Toolbox") = vbOK Then
                    Try
                        System.IO.File.Delete(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\ICS Toolbox\app_data\ICS_TOOLBOX_setup.exe")
                    Catch ex As Exception

                    End Try
                    DownloadFTPFiles("ICS_TOOLBOX_setup.exe", Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\ICS Toolbox\app_data\ICS_TOOLBOX_setup.exe")
                    System.Diagnostics.Process.Start("IExplore.exe", Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\ICS Toolbox\app_data\ICS_TOOLBOX_setup.exe")
                    Application.Exit()
                    Exit Sub
                End If

            End If
        Catch ex As Exception

        End Try
        ' Cleared first so a repeated load starts from an empty table rather than adding the same
        ' keys again.
        TypeEquiv.Clear()

        ' The first block maps each team type name to its qualification string. Each entry has a
        ' CD variant, which is the same pair with " CD" appended to both sides.
        TypeEquiv.Add("Air Reconnaissance Team I", "ARCER MP(IFR) ARCHSPEC, AP, SDIS")
        TypeEquiv.Add("Air Reconnaissance Team II", "SDIS MP MO AP")
        TypeEquiv.Add("Air Reconnaissance Team III", "MP MO AP")
        TypeEquiv.Add("Aircrew", "MP MO")
        TypeEquiv.Add("Air Reconnaissance Team I CD", "ARCER MP(IFR) ARCHSPEC, AP, SDIS CD")
        TypeEquiv.Add("Air Reconnaissance Team II CD", "SDIS MP MO AP CD")
        TypeEquiv.Add("Air Reconnaissance Team III CD", "MP MO AP CD")
        TypeEquiv.Add("Aircrew CD", "MP MO CD")

        TypeEquiv.Add("Air Transport Team I", "MP(IFR COM) MP(COM)")
        TypeEquiv.Add("Air Transport Team II", "MP(COM)")
        TypeEquiv.Add("Air Transport Team III", "MP(IFR COM) MP(IFR)")
        TypeEquiv.Add("Air Transport Team IV", "TMP")
        TypeEquiv.Add("Air Transport Team I CD", "MP(IFR COM) MP(COM) CD")
        TypeEquiv.Add("Air Transport Team II CD", "MP(COM) CD")
        TypeEquiv.Add("Air Transport Team III CD", "MP(IFR COM) MP(IFR) CD")
        TypeEquiv.Add("Air Transport Team IV CD", "TMP CD")

        TypeEquiv.Add("Air Comm Relay Team I", "ARCHER MP(IFR COM) MO ARCHTECH ARO")
        TypeEquiv.Add("Air Comm Relay Team II", "MP(IFR COM) MO ARO")
        TypeEquiv.Add("Air Comm Relay Team III", "MP(IFR) ARO")
        TypeEquiv.Add("Air Comm Relay Team IV", "TMP ARO")
        TypeEquiv.Add("Air Comm Relay Team I CD", "ARCHER MP(IFR COM) MO ARCHTECH ARO CD")
        TypeEquiv.Add("Air Comm Relay Team II CD", "MP(IFR COM) MO ARO CD")
        TypeEquiv.Add("Air Comm Relay Team III CD", "MP(IFR) ARO CD")
        TypeEquiv.Add("Air Comm Relay Team IV CD", "TMP ARO CD")

        TypeEquiv.Add("Air SAR Team I", "ARCHER MP(IFR) MO MS ARCHTECH DF CAP/FM")
        TypeEquiv.Add("Air SAR Team II", "MP(IFR) MO MS DF CAP/FM")
        TypeEquiv.Add("Air SAR Team III", "MP(IFR) MO MS DF")
        TypeEquiv.Add("Air SAR Team IV", "MP MO MS CAP/FM")
        TypeEquiv.Add("Air SAR Team V", "MP MO MS")
        TypeEquiv.Add("Air SAR Team I CD", "ARCHER MP(IFR) MO MS ARCHTECH DF CAP/FM CD")
        TypeEquiv.Add("Air SAR Team II CD", "MP(IFR) MO MS DF CAP/FM CD")
        TypeEquiv.Add("Air SAR Team III CD", "MP(IFR) MO MS DF CD")
        TypeEquiv.Add("Air SAR Team IV CD", "MP MO MS CAP/FM CD")
        TypeEquiv.Add("Air SAR Team V CD", "MP MO MS CD")

        ' The second block maps the qualification strings back to team names, so the one table
        ' answers lookups in either direction. Every key in the whole table must therefore be
        ' distinct from every other key, team names and qualification strings alike.
        TypeEquiv.Add("ARCHER MP(IFR) MO MS ARCHTECH DF CAP/FM", "Air SAR Team I")
        TypeEquiv.Add("MP(IFR) MO MS DF CAP/FM", "Air SAR Team II")
        TypeEquiv.Add("MP(IFR) MO MS DF", "Air SAR Team III")
        TypeEquiv.Add("MP MO MS CAP/FM", "Air SAR Team IV")
        TypeEquiv.Add("MP MO MS", "Air SAR Team V")
        TypeEquiv.Add("MP MO", "AirCrew")
        TypeEquiv.Add("ARCHER MP(IFR) MO MS ARCHTECH DF CAP/FM CD", "Air SAR Team I CD")
        TypeEquiv.Add("MP(IFR) MO MS DF CAP/FM CD", "Air SAR Team II CD")
        TypeEquiv.Add("MP(IFR) MO MS DF CD", "Air SAR Team III CD")
        TypeEquiv.Add("MP MO MS CAP/FM CD", "Air SAR Team IV CD")
        TypeEquiv.Add("MP MO MS CD", "Air SAR Team V CD")
        TypeEquiv.Add("MP MO CD", "AirCrew CD")

        TypeEquiv.Add("ARCER MP(IFR) ARCHSPEC, AP, SDIS", "Air Reconnaissance Team I")
        TypeEquiv.Add("SDIS MP MO AP", "Air Reconnaissance Team II")
        TypeEquiv.Add("MP MO AP", "Air Reconnaissance Team III")
        TypeEquiv.Add("ARCER MP(IFR) ARCHSPEC, AP, SDIS CD", "Air Reconnaissance Team I CD")
        TypeEquiv.Add("SDIS MP MO AP CD", "Air Reconnaissance Team II CD")
        TypeEquiv.Add("MP MO AP CD", "Air Reconnaissance Team III CD")

        TypeEquiv.Add("MP(IFR COM) MP(COM)", "Air Transport Team I")
        TypeEquiv.Add("MP(COM)", "Air Transport Team II")
        TypeEquiv.Add("MP(IFR COM) MP(IFR)", "Air Transport Team III")
        TypeEquiv.Add("TMP", "Air Transport Team IV")
        TypeEquiv.Add("MP(IFR COM) MP(COM) CD", "Air Transport Team I CD")
        TypeEquiv.Add("MP(COM) CD", "Air Transport Team II CD")
        TypeEquiv.Add("MP(IFR COM) MP(IFR) CD", "Air Transport Team III CD")
        TypeEquiv.Add("TMP CD", "Air Transport Team IV CD")

        TypeEquiv.Add("ARCHER MP(IFR COM) MO ARCHTECH ARO", "Air Comm Relay Team I")
        TypeEquiv.Add("MP(IFR COM) MO ARO", "Air Comm Relay Team II")
        TypeEquiv.Add("MP(IFR) ARO", "Air Comm Relay Team III")
        TypeEquiv.Add("TMP ARO", "Air Comm Relay Team IV")
        TypeEquiv.Add("ARCHER MP(IFR COM) MO ARCHTECH ARO CD", "Air Comm Relay Team I CD")
        TypeEquiv.Add("MP(IFR COM) MO ARO CD", "Air Comm Relay Team II CD")
        TypeEquiv.Add("MP(IFR) ARO CD", "Air Comm Relay Team III CD")
        TypeEquiv.Add("TMP ARO CD", "Air Comm Relay Team IV CD")

    End Sub

    ''' <summary>
    ''' Closes the whole application, not just this form.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Registration needs all four fields. If any is empty, a message is shown and focus returns to
    ''' the name box. Otherwise each typed value passes through fixTic before being placed in the
    ''' INSERT, keyed by this machine's name.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If yourName.Text = "" Or yourEmail.Text = "" Or yourOrganization.Text = "" Or yourState.Text = "" Then
            MsgBox("You must complete all entries to continue!")
            yourName.Select()
        Else
            ' regdate and lastLogin both take CStr(Now()), so their text follows the current
            ' culture's date and time format.
            SQLexecute("INSERT INTO registration (machineName, application, ownerName, email, organization, state, regdate, lastLogin) " &
                       "VALUES ('" & Environment.MachineName & "', 'ICS Toolbox', '" & fixTic(yourName.Text) & "', '" & fixTic(yourEmail.Text) & "', '" &
                       fixTic(yourOrganization.Text) & "', '" & fixTic(yourState.Text) & "', '" & CStr(Now()) + "' ,'" & CStr(Now()) + "')")
            myOrganization = yourOrganization.Text
            ownerName = yourName.Text
            ' Yes marks a new registration, as distinct from the OK set by loginBtn_Click.
            DialogResult = Windows.Forms.DialogResult.Yes
        End If
    End Sub

    ''' <summary>
    ''' Looks up this machine's registration row. If one is found, its login count is increased and
    ''' the form returns OK. If none is found, the form grows to show the registration panel, and
    ''' Button2_Click then completes registration.
    ''' </summary>
    Private Sub loginBtn_Click(sender As Object, e As EventArgs) Handles loginBtn.Click
        Dim ds1 As DataSet = Nothing
        Dim row1 As DataRow = Nothing
        ds1 = SQLquery("SELECT * FROM registration WHERE machineName='" & Environment.MachineName & "' AND application='ICS Toolbox'")
        If Not dataEOF(ds1) Then
            row1 = ds1.Tables(0).Rows(0)
            ' A null logins column reads as "" through ToString, so it is set to 0 first to keep
            ' the Integer conversion below from failing. A first login then writes 1.
            If row1("logins").ToString = "" Then
                row1("logins") = 0
            End If
            Dim holder As Integer = row1("logins")
            myOrganization = row1("organization")
            ' lastlogin is written as yyyy-MM-dd, whereas registration stored the full
            ' culture-formatted date and time.
            SQLexecute("UPDATE registration SET lastlogin='" + Format(Now, "yyyy-MM-dd") + "', logins=" & CStr(holder + 1) & " WHERE machineName='" & Environment.MachineName & "' AND application='ICS Toolbox'")
            ownerName = row1("ownerName").ToString
            Me.Visible = False
            ' Setting DialogResult to OK reports a successful login to the code that showed this
            ' form.
            DialogResult = DialogResult.OK
            Me.Close()
        Else
            ' Enlarges the form to 431 pixels in height so the registration panel fits, then
            ' brings the panel in front of the login controls.
            Me.Height = 431
            yourInformation.Visible = True
            yourInformation.BringToFront()
        End If
    End Sub
End Class
