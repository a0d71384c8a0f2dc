Partial Public Class IAP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each click builds a new ICS206 form and shows it modelessly, so this form stays usable and
    ''' several copies can be open at once.
    ''' </summary>
    Private Sub EditMedicalPlanICS206ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditMedicalPlanICS206ToolStripMenuItem.Click
        Dim myICS As New ICS206
        myICS.Show()
    End Sub

    ''' <summary>
    ''' Runs after the form closes by any route, including the Exit menu item's Me.Close.
    ''' </summary>
    Private Sub IAP_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Cleared so the shared flag shows this form is no longer open.
        IAP_Active = False
    End Sub


    ''' <summary>
    ''' Runs as the form loads. It fills the radar list and its site codes, then the period
    ''' selector, then restores saved entries, and last loads the facility names. Each restore step
    ''' therefore finds its list already filled.
    ''' </summary>
    Private Sub IAP_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' testSQL holds the facility query result, and testRow walks its rows when ICPName is
        ' filled below.
        Dim testSQL As DataSet
        Dim testRow As DataRow
        ' Each item added here pairs with the radarsites entry at the same index. Any insert,
        ' removal or reorder must move both lines together, or the list and the site codes fall
        ' out of step.
        RadarList.Items.Add("AK   Anchorage/Kenai")
        ' Index 0 pairs with the first item added. The list must start with no items for each
        ' item's position to equal its code's index.
        radarsites(0) = "AHG"
        RadarList.Items.Add("AK   Bethel")
        radarsites(1) = "ABC"
        ' Spacing after the prefix differs between entries: the first two AK items have three
        ' spaces and this one has four. Any comparison against item text must match the spacing
        ' exactly.
        RadarList.Items.Add("AK    Biorka Island/Sitka")
        radarsites(2) = "ACG"
        RadarList.Items.Add("AK    Fairbanks/Pedro Dome")
        radarsites(3) = "APD"
        RadarList.Items.Add("AK    King Salmon")
        radarsites(4) = "AKC"
        RadarList.Items.Add("AK    Middleton Island")
        radarsites(5) = "AIH"
        RadarList.Items.Add("AK    Nome")
        radarsites(6) = "AEC"
        RadarList.Items.Add("AL    Birmingham")
        radarsites(7) = "BMX"
        RadarList.Items.Add("AL    Ft Rucker")
        radarsites(8) = "EOX"
        RadarList.Items.Add("AL    Huntsville/Hytop")
        radarsites(9) = "HTX"
        RadarList.Items.Add("AL    Maxwell AFB")
        radarsites(10) = "MXX"
        RadarList.Items.Add("AL    Mobile")
        radarsites(11) = "MOB"
        RadarList.Items.Add("AR    Fort Smith")
        radarsites(12) = "SRX"
        RadarList.Items.Add("AR    Little Rock")
        radarsites(13) = "LZK"
        RadarList.Items.Add("AZ    Flagstaff")
        radarsites(14) = "FSX"
        RadarList.Items.Add("AZ    Phoenix")
        radarsites(15) = "IWA"
        RadarList.Items.Add("AZ    Tucson")
        radarsites(16) = "EMX"
        RadarList.Items.Add("AZ    Yuma")
        radarsites(17) = "YUX"
        RadarList.Items.Add("CA    Beale AFB")
        radarsites(18) = "BBX"
        RadarList.Items.Add("CA    Edwards AFB")
        radarsites(19) = "EYX"
        RadarList.Items.Add("CA    Eureka")
        radarsites(20) = "BHX"
        RadarList.Items.Add("CA    Los Angeles")
        radarsites(21) = "VTX"
        RadarList.Items.Add("CA    Sacramento")
        radarsites(22) = "DAX"
        RadarList.Items.Add("CA    San Diego")
        radarsites(23) = "NKX"
        RadarList.Items.Add("CA    San Francisco")
        radarsites(24) = "MUX"
        RadarList.Items.Add("CA    San Joaquin Valley")
        radarsites(25) = "HNX"
        RadarList.Items.Add("CA    Santa Ana Mountains")
        radarsites(26) = "SOX"
        RadarList.Items.Add("CA    Vandenberg AFB")
        radarsites(27) = "VBX"
        RadarList.Items.Add("CO    Denver")
        radarsites(28) = "FTG"
        RadarList.Items.Add("CO    Grand Junction")
        radarsites(29) = "GJX"
        RadarList.Items.Add("CO    Pueblo")
        radarsites(30) = "PUX"
        RadarList.Items.Add("DE    Dover AFB")
        radarsites(31) = "DOX"
        RadarList.Items.Add("FL    Jacksonville")
        radarsites(32) = "JAX"
        RadarList.Items.Add("FL    Key West")
        radarsites(33) = "BYX"
        RadarList.Items.Add("FL    Melbourne")
        radarsites(34) = "MLB"
        RadarList.Items.Add("FL    Miami")
        radarsites(35) = "AMX"
        RadarList.Items.Add("FL    Northwest Florida/Eglin AFB")
        radarsites(36) = "EVX"
        RadarList.Items.Add("FL    Tallahassee")
        radarsites(37) = "TLH"
        RadarList.Items.Add("FL    Tampa Bay")
        radarsites(38) = "TBW"
        RadarList.Items.Add("GA    Atlanta")
        radarsites(39) = "FFC"
        RadarList.Items.Add("GA    Moody AFB")
        radarsites(40) = "VAX"
        RadarList.Items.Add("GA    Robins AFB")
        radarsites(41) = "JGX"
        ' A few entries, such as this one and the HI, JP, KO and PR sites, carry four-letter codes
        ' instead of three. Code that uses a site code must not assume a fixed length.
        RadarList.Items.Add("Guam    Andersen AFB")
        radarsites(42) = "PGUA"
        RadarList.Items.Add("HI    Kamuela/Kohala")
        radarsites(43) = "PHKM"
        RadarList.Items.Add("HI    Molokai")
        radarsites(44) = "PHMO"
        RadarList.Items.Add("HI    South Kauai")
        radarsites(45) = "PHKI"
        RadarList.Items.Add("HI    South Shore")
        radarsites(46) = "PHWA"
        RadarList.Items.Add("IA    Des Moines")
        radarsites(47) = "DMX"
        RadarList.Items.Add("IA    Quad Cities/Davenport")
        radarsites(48) = "DVN"
        RadarList.Items.Add("ID    Boise")
        radarsites(49) = "CBX"
        RadarList.Items.Add("ID    Pocatello")
        radarsites(50) = "SFX"
        RadarList.Items.Add("IL    Chicago")
        radarsites(51) = "LOT"
        RadarList.Items.Add("IL    Lincoln")
        radarsites(52) = "ILX"
        RadarList.Items.Add("IN    Evansville")
        radarsites(53) = "VWX"
        RadarList.Items.Add("IN    Indianapolis")
        radarsites(54) = "IND"
        RadarList.Items.Add("IN    Northern Indiana/North Webster")
        radarsites(55) = "IWX"
        RadarList.Items.Add("JP    Kadena")
        radarsites(56) = "RODN"
        RadarList.Items.Add("KO    Camp Humphreys")
        radarsites(57) = "RKSG"
        RadarList.Items.Add("KO    Kunsan")
        radarsites(58) = "RKJK"
        RadarList.Items.Add("KS    Dodge City")
        radarsites(59) = "DDC"
        RadarList.Items.Add("KS    Goodland")
        radarsites(60) = "GLD"
        RadarList.Items.Add("KS    Topeka")
        radarsites(61) = "TWX"
        RadarList.Items.Add("KS    Wichita")
        radarsites(62) = "ICT"
        RadarList.Items.Add("KY    Ft Campbell")
        radarsites(63) = "HPX"
        RadarList.Items.Add("KY    Jackson")
        radarsites(64) = "JKL"
        RadarList.Items.Add("KY    Louisville")
        radarsites(65) = "LVX"
        RadarList.Items.Add("KY    Paducah")
        radarsites(66) = "PAH"
        RadarList.Items.Add("LA    Ft Polk")
        radarsites(67) = "POE"
        RadarList.Items.Add("LA    Lake Charles")
        radarsites(68) = "LCH"
        RadarList.Items.Add("LA    New Orleans")
        radarsites(69) = "LIX"
        RadarList.Items.Add("LA    Shreveport")
        radarsites(70) = "SHV"
        ' After this Add the list holds 72 items, and the code stored next goes to index 71, the
        ' new item's index.
        RadarList.Items.Add("MA    Boston")
        radarsites(71) = "BOX"
        RadarList.Items.Add("ME    Caribou")
        radarsites(72) = "CBW"
        RadarList.Items.Add("ME    Portland")
        radarsites(73) = "GYX"
        RadarList.Items.Add("MI    Detroit")
        radarsites(74) = "DTX"
        RadarList.Items.Add("MI    Gaylord")
        radarsites(75) = "APX"
        RadarList.Items.Add("MI    Grand Rapids")
        radarsites(76) = "GRR"
        RadarList.Items.Add("MI    Marquette")
        radarsites(77) = "MQT"
        RadarList.Items.Add("MN    Duluth")
        radarsites(78) = "DLH"
        RadarList.Items.Add("MN    Minneapolis")
        radarsites(79) = "MPX"
        RadarList.Items.Add("MO    Kansas City")
        radarsites(80) = "EAX"
        RadarList.Items.Add("MO    Springfield")
        radarsites(81) = "SGF"
        RadarList.Items.Add("MO    St Louis")
        radarsites(82) = "LSX"
        RadarList.Items.Add("MS    Columbus AFB")
        radarsites(83) = "GWX"
        RadarList.Items.Add("MS    Jackson")
        radarsites(84) = "DGX"
        RadarList.Items.Add("MT    Billings")
        radarsites(85) = "BLX"
        RadarList.Items.Add("MT    Glasgow")
        radarsites(86) = "GGW"
        RadarList.Items.Add("MT    Great Falls")
        radarsites(87) = "TFX"
        RadarList.Items.Add("MT    Missoula")
        radarsites(88) = "MSX"
        RadarList.Items.Add("NC    Morehead City")
        radarsites(89) = "MHX"
        RadarList.Items.Add("NC    Raleigh/Durham")
        radarsites(90) = "RAX"
        RadarList.Items.Add("NC    Wilmington")
        radarsites(91) = "LTX"
        RadarList.Items.Add("ND    Bismarck")
        radarsites(92) = "BIS"
        RadarList.Items.Add("ND    Grand Forks")
        radarsites(93) = "MVX"
        RadarList.Items.Add("ND    Minot AFB")
        radarsites(94) = "MBX"
        RadarList.Items.Add("NE    Hastings")
        radarsites(95) = "UEX"
        RadarList.Items.Add("NE    North Platte")
        radarsites(96) = "LNX"
        RadarList.Items.Add("NE    Omaha")
        radarsites(97) = "OAX"
        RadarList.Items.Add("NM    Albuquerque")
        radarsites(98) = "ABX"
        RadarList.Items.Add("NM    Cannon AFB")
        radarsites(99) = "FDX"
        RadarList.Items.Add("NM    Holloman AFB")
        radarsites(100) = "HDX"
        RadarList.Items.Add("NV    Elko")
        radarsites(101) = "LRX"
        RadarList.Items.Add("NV    Las Vegas")
        radarsites(102) = "ESX"
        RadarList.Items.Add("NV    Reno")
        radarsites(103) = "RGX"
        RadarList.Items.Add("NY    Albany")
        radarsites(104) = "ENX"
        RadarList.Items.Add("NY    Binghamton")
        radarsites(105) = "BGM"
        RadarList.Items.Add("NY    Buffalo")
        radarsites(106) = "BUF"
        RadarList.Items.Add("NY    Montague/Ft Drum")
        radarsites(107) = "TYX"
        RadarList.Items.Add("NY    New York City/Upton")
        radarsites(108) = "OKX"
        RadarList.Items.Add("OH    Cincinnati/Wilmington")
        radarsites(109) = "ILN"
        RadarList.Items.Add("OH    Cleveland")
        radarsites(110) = "CLE"
        RadarList.Items.Add("OK    Frederick/Altus AFB")
        radarsites(111) = "FDR"
        RadarList.Items.Add("OK    Oklahoma City")
        radarsites(112) = "TLX"
        RadarList.Items.Add("OK    Tulsa")
        radarsites(113) = "INX"
        RadarList.Items.Add("OK    Vance AFB")
        radarsites(114) = "VNX"
        RadarList.Items.Add("OR    Medford")
        radarsites(115) = "MAX"
        RadarList.Items.Add("OR    Pendleton")
        radarsites(116) = "PDT"
        RadarList.Items.Add("OR    Portland")
        radarsites(117) = "RTX"
        RadarList.Items.Add("PA    Philadelphia")
        radarsites(118) = "DIX"
        RadarList.Items.Add("PA    Pittsburgh")
        radarsites(119) = "PBZ"
        RadarList.Items.Add("PA    State College")
        radarsites(120) = "CCX"
        RadarList.Items.Add("PR    San Juan")
        radarsites(121) = "TJUA"
        RadarList.Items.Add("SC    Charleston")
        radarsites(122) = "CLX"
        RadarList.Items.Add("SC    Columbia")
        radarsites(123) = "CAE"
        RadarList.Items.Add("SC    Greer")
        radarsites(124) = "GSP"
        RadarList.Items.Add("SD    Aberdeen")
        radarsites(125) = "ABR"
        RadarList.Items.Add("SD    Rapid City")
        radarsites(126) = "UDX"
        RadarList.Items.Add("SD    Sioux Falls")
        radarsites(127) = "FSD"
        RadarList.Items.Add("TN    Knoxville/Morristown")
        radarsites(128) = "MRX"
        RadarList.Items.Add("TN    Memphis")
        radarsites(129) = "NQA"
        RadarList.Items.Add("TN    Nashville")
        radarsites(130) = "OHX"
        ' San Antonio comes before the other TX entries, so the list is not strictly alphabetical
        ' within a prefix. The pairing still holds because the item and its code both sit at index
        ' 131.
        RadarList.Items.Add("TX    San Antonio")
        radarsites(131) = "EWX"
        RadarList.Items.Add("TX    Amarillo")
        radarsites(132) = "AMA"
        RadarList.Items.Add("TX    Brownsville")
        radarsites(133) = "BRO"
        RadarList.Items.Add("TX    Central Texas/Ft Hood")
        radarsites(134) = "GRK"
        RadarList.Items.Add("TX    Corpus Christi")
        radarsites(135) = "CRP"
        RadarList.Items.Add("TX    Dyess AFB")
        radarsites(136) = "DYX"
        RadarList.Items.Add("TX    El Paso")
        radarsites(137) = "EPZ"
        RadarList.Items.Add("TX    Ft Worth")
        radarsites(138) = "FWS"
        RadarList.Items.Add("TX    Houston")
        radarsites(139) = "HGX"
        RadarList.Items.Add("TX    Laughlin AFB")
        radarsites(140) = "DFX"
        RadarList.Items.Add("TX    Lubbock")
        radarsites(141) = "LBB"
        RadarList.Items.Add("TX    Midland/Odessa")
        radarsites(142) = "MAF"
        RadarList.Items.Add("TX    San Angelo")
        radarsites(143) = "SJT"
        RadarList.Items.Add("UT    Cedar City")
        radarsites(144) = "ICX"
        RadarList.Items.Add("UT    Salt Lake City")
        radarsites(145) = "MTX"
        RadarList.Items.Add("VA    Blacksburg")
        radarsites(146) = "FCX"
        RadarList.Items.Add("VA    Sterling")
        radarsites(147) = "LWX"
        RadarList.Items.Add("VA    Wakefield")
        radarsites(148) = "AKQ"
        RadarList.Items.Add("VT    Burlington")
        radarsites(149) = "CXX"
        RadarList.Items.Add("WA    Langley Hill")
        radarsites(150) = "LGX"
        RadarList.Items.Add("WA    Seattle")
        radarsites(151) = "ATX"
        RadarList.Items.Add("WA    Spokane")
        radarsites(152) = "OTX"
        RadarList.Items.Add("WI    Green Bay")
        radarsites(153) = "GRB"
        RadarList.Items.Add("WI    La Crosse")
        radarsites(154) = "ARX"
        RadarList.Items.Add("WI    Milwaukee")
        radarsites(155) = "MKX"
        RadarList.Items.Add("WV    Charleston")
        radarsites(156) = "RLX"
        RadarList.Items.Add("WY    Cheyenne")
        radarsites(157) = "CYS"
        RadarList.Items.Add("WY    Riverton")
        ' Index 158 is the last write, so radarsites must have an upper bound of at least 158,
        ' which is 159 slots. Adding a site means raising that bound as well.
        radarsites(158) = "RIW"
        ' PeriodSelector is filled before the saved settings are restored. The checkbox handlers
        ' in this class read its first 14 characters as a date.
        FillPeriodSelector(PeriodSelector)

        ' Restored after the list is filled so the saved text can line up with an existing item.
        ' Each value defaults to empty when nothing is saved.
        RadarList.Text = r.GetSetting("ICS Toolbox", "IAP", "RadarSite", "")
        ' Each value is read under the ICS Toolbox application name and the IAP section, each with
        ' its own key. The empty default means a first run leaves every field blank rather than
        ' failing.
        LocalICAO.Text = r.GetSetting("ICS Toolbox", "IAP", "LocalMetar", "")
        TargetICAO.Text = r.GetSetting("ICS Toolbox", "IAP", "TargetMetar", "")
        ' IncludeFile4's handler refuses a check while IncludeDoc4 is empty, so an empty saved
        ' value here leaves that box unable to stay checked.
        IncludeDoc1.Text = r.GetSetting("ICS Toolbox", "IAP", "IncludeDoc1", "")
        IncludeDoc2.Text = r.GetSetting("ICS Toolbox", "IAP", "IncludeDoc2", "")
        IncludeDoc3.Text = r.GetSetting("ICS Toolbox", "IAP", "IncludeDoc3", "")
        IncludeDoc4.Text = r.GetSetting("ICS Toolbox", "IAP", "IncludeDoc4", "")
        Desc1.Text = r.GetSetting("ICS Toolbox", "IAP", "Desc1", "")
        Desc2.Text = r.GetSetting("ICS Toolbox", "IAP", "Desc2", "")
        Desc3.Text = r.GetSetting("ICS Toolbox", "IAP", "Desc3", "")
        Desc4.Text = r.GetSetting("ICS Toolbox", "IAP", "Desc4", "")

        ' now fill the combobox with the incident's command posts and bases.
        testSQL = SQLquery("SELECT facilityName FROM Facilities WHERE incident='" & fixTic(myMissionName) & "' AND (facilityType='ICP' OR facilityType='IB') ORDER BY facilityName")

        ' Cleared first so that running this load again never stacks a second copy of the names
        ' onto the list.
        ICPName.Items.Clear()

        ' With no ICP or IB facility for this incident the list stays empty, and ICPName's text is
        ' still set below.
        If Not dataEOF(testSQL) Then
            ' testRow!facilityName is Visual Basic's dictionary-access form of
            ' testRow("facilityName").
            For Each testRow In testSQL.Tables(0).Rows
                ' Facility names are shown in upper case, so a name that differs only in case will
                ' look the same here.
                ICPName.Items.Add(UCase(testRow!facilityName))
            Next
        End If
        ' Set after the list is filled, so the current base name is shown even if it matches no
        ' item.
        ICPName.Text = thisBaseName
    End Sub

    ''' <summary>
    ''' Only checking the box does any work. Unchecking only recomputes Button1 below.
    ''' </summary>
    Private Sub IncludeICS202_CheckedChanged(sender As Object, e As EventArgs) Handles IncludeICS202.CheckedChanged
        If sender.checked = True Then
            Dim MyTest As DataSet
            ' notOK is set only when the first lookup finds no row. It chooses between offering
            ' the ICS 202 tool and printing straight away.
            Dim notOK As Boolean = False
            Dim NewDocument As ICS202
            ' Looks up an archived ICS 202 by facility, mission name and a start time taken from
            ' the first 14 characters of PeriodSelector. The names pass through fixTic and the
            ' date through MYSQLdate before they are joined into the SQL text.
            MyTest = SQLquery("SELECT id FROM ICS202 WHERE  facility='" & fixTic(ICPName.Text) & "' AND incident='" & fixTic(myMissionName) & "' AND startTime='" & MYSQLdate(CDate(Mid(PeriodSelector.Text, 1, 14))) & "'")
            If dataEOF(MyTest) Then notOK = True
            If notOK Then
                ' MsgBox returns 1 for OK. Cancel unchecks the box.
                If MsgBox("The is no ICS 202 document in the archive for the operational period. Would you like to open the ICS 202 tool so you can build/archive it?", MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "ICS 201") = 1 Then
                    ' A fresh ICS202 form is built each time, and it is released after the dialog
                    ' returns, whichever branch follows.
                    NewDocument = New ICS202
                    ' ShowDialog blocks until the ICS 202 form closes, so the query below sees
                    ' whatever was archived there.
                    NewDocument.ShowDialog()
                    ' do we have it now?
                    MyTest = SQLquery("SELECT fid FROM ICS202 WHERE facility='" & fixTic(ICPName.Text) & "' AND incident='" & fixTic(myMissionName) & "' and startTime='" & MYSQLdate(CDate(Mid(PeriodSelector.Text, 1, 14))) & "'")
                    ' The recheck selects fid instead of id, but only dataEOF's result decides the
                    ' branch; the selected column is never read.
                    If dataEOF(MyTest) Then
                        ' Unchecking raises this handler again with Checked False, which only
                        ' refreshes Button1.
                        IncludeICS202.Checked = False
                    Else
                        ' Passes the same facility, mission name and period start that the lookup
                        ' used.
                        ICS202PDF(ICPName.Text, myMissionName, CDate(Mid(PeriodSelector.Text, 1, 14)), False)
                    End If
                    ' A form shown with ShowDialog is not disposed when it closes, so it is
                    ' released here.
                    NewDocument.Dispose()
                Else
                    ' Cancel on the first prompt unchecks the box without opening the ICS 202
                    ' tool.
                    IncludeICS202.Checked = False
                End If
            Else
                ' An archived ICS 202 already exists, so it is printed at once with no prompt.
                ICS202PDF(ICPName.Text, myMissionName, CDate(Mid(PeriodSelector.Text, 1, 14)), False)
            End If
        End If
        ' Recomputed after every change, whether the box was checked or unchecked.
        Button1.Enabled = ItemIsChecked()
    End Sub

    ''' <summary>
    ''' Checking looks up the ICS 201 for the selected facility and period start. If one is found it
    ''' is printed; otherwise the user may build one in the ICS 201 tool, and the lookup runs again
    ''' after that tool closes.
    ''' </summary>
    Private Sub IncludeICS201_CheckedChanged(sender As Object, e As EventArgs) Handles IncludeICS201.CheckedChanged
        If sender.checked = True Then
            Dim MyTest As DataSet
            Dim NewDocument As ICS201
            Dim myrow As DataRow
            ' DoEvents lets the wait cursor paint before the query blocks the UI thread.
            Cursor.Current = Cursors.WaitCursor
            Application.DoEvents()
            ' The first 14 characters of the selected period must parse as a date, or CDate
            ' raises.
            MyTest = SQLquery("SELECT fid, value1 FROM ICS201 WHERE facility='" & fixTic(ICPName.Text) & "' AND incident='" & fixTic(myMissionName) & "' and eventTime='" & MYSQLdate(CDate(Mid(PeriodSelector.Text, 1, 14))) & "'")
            ' A found row leads straight to printing, with the period start passed as the event
            ' time.
            If Not dataEOF(MyTest) Then
                myrow = MyTest.Tables(0).Rows(0)
                printICS201(ICPName.Text, CDate(Mid(PeriodSelector.Text, 1, 14)), False)
            Else
                ' OK opens the ICS 201 tool; any other answer unchecks the box.
                If MsgBox("The is no ICS 201 document in the archive for the operational period. Would you like to open the ICS 201 tool so you can build/archive it?", MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "ICS 201") = 1 Then
                    ' A new ICS201 instance is built each time and disposed after the recheck,
                    ' whichever branch runs.
                    NewDocument = New ICS201
                    ' Blocks until the ICS 201 form closes, so the query below sees what was
                    ' archived there.
                    NewDocument.ShowDialog()
                    ' Same lookup as above, repeated after the tool closes, so a document archived
                    ' there is picked up within this same check.
                    MyTest = SQLquery("SELECT fid FROM ICS201 WHERE facility='" & fixTic(ICPName.Text) & "' AND incident='" & fixTic(myMissionName) & "' and eventTime='" & MYSQLdate(CDate(Mid(PeriodSelector.Text, 1, 14))) & "'")
                    If Not dataEOF(MyTest) Then
                        ' Printed only if the recheck finds a row, with the same facility and
                        ' period start as the first lookup.
                        printICS201(ICPName.Text, CDate(Mid(PeriodSelector.Text, 1, 14)), False)
                    Else
                        ' This re-enters the handler with Checked False, which only refreshes
                        ' Button1.
                        IncludeICS201.Checked = False
                    End If
                    ' A form shown with ShowDialog is not disposed on close, so it is released
                    ' here.
                    NewDocument.Dispose()
                Else
                    ' On the Cancel path the box is unchecked and the tool is never opened.
                    IncludeICS201.Checked = False
                End If
                ' The default cursor is restored inside the not-found branch, so it comes after
                ' both the tool and the recheck have finished.
                Cursor.Current = Cursors.Default
                Application.DoEvents()
            End If
        End If
        ' Recomputed after every change, whether the box was checked or unchecked.
        Button1.Enabled = ItemIsChecked()
    End Sub

    ''' <summary>
    ''' Bound to GotFocus on both IncludeICS201 and IncludeICS202. Tabbing onto a box also fires it,
    ''' so lastvalue reflects the box focused last, which is not necessarily the one changed last.
    ''' </summary>
    Private Sub IncludeICS202_GotFocus(sender As Object, e As EventArgs) Handles IncludeICS201.GotFocus, IncludeICS202.GotFocus
        ' Records the state before the user toggles it, as the text "True" or "False". This one
        ' handler serves both checkboxes.
        lastvalue = sender.checked.ToString()
    End Sub
End Class
