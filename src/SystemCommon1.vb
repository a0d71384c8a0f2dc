' Holds the application's shared state as public module fields: time zones, mission and sync
' settings, window-open flags, lookup tables, Google Earth colour codes and coordinate grids. It
' also has a few helpers that sit on that state. read_Grids loads chart boundaries from the CHARTS
' table into sGrid, and it must run before anything reads sGrid. GetGridLatLong turns a
' chart-relative grid number into a quarter-degree cell centre by querying CHARTS directly.
' GetCellGridLocation works only from the digits and letters of its input. insertImage stamps an
' image onto page one of a PDF, and the FileNames property builds the ICS206 column map lazily the
' first time it is read.
Imports System.IO
Imports System.Media
Imports System.Math
Imports Microsoft.Win32
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Net.Mail
Imports MySql.Data.MySqlClient

Partial Module SystemCommon1

    Public timeZoneOffset As New Hashtable
    Public ICPtime As DateTime
    Public MyZoneOffset As Integer
    Public opPeriodHours As Integer
    Public perOffset As Integer
    Public opsPeriodStart As DateTime
    Public opsPeriodEnd As DateTime
    Public ICPoffset As Integer
    Public computerZone As String
    Public ICPcomputerZone As String
    Public localWorkstationWindowStart As DateTime
    Public localWorkstationWindowEnd As DateTime
    Public useLocal As Boolean = True
    Public ownerName As String = ""
    Public myZone As String
    Public MissionStartDate As DateTime
    Public myOrganization As String
    Public keyString As String = ""
    Public newMaster As Boolean = True
    Public lastComRead As DateTime
    Public displayMaster As Boolean = True
    Public displaySituation As Boolean = False
    Public displayResourceaircraft As Boolean = False
    Public displayResourceVehicle As Boolean = False
    Public displayPrivate As Boolean = False
    Public displayResource As Boolean = False
    Public acSortieExists As New Hashtable
    Public acExists As New Hashtable
    Public createAlias As Boolean = False
    Public ADSB_list As String = ""
    Public fullAddress As String = ""
    Public photoQuality As String = ""
    ''' <summary>
    ''' CDate(Nothing) gives the default Date, 1/1/0001 00:00, so this field starts at
    ''' DateTime.MinValue.
    ''' </summary>
    Public nextSyncTime As DateTime = CDate(Nothing)
    Public mySyncInterval As Integer = 2
    Public incident_complex As Boolean = False
    Public missingFacilities As String = ""
    Public activeMissions As New List(Of String)
    ''' <summary>
    ''' Starts as Nothing until something ReDims it, so reading it before then throws.
    ''' </summary>
    Public currentADSB() As adsbData
    '============================
    '  Changes to SystemCommon1
    '============================
    Public WMIRStimeZone As String = ""
    Public holdTimer As Boolean = False
    Public situationMaster As Boolean = False
    ''' <summary>
    ''' No type is given, so under late binding this is an Object that can hold any value.
    ''' </summary>
    Public closeCommand
    Public myWing As String = ""
    Public LANConnectionString As String = ""
    Public AirXferHr As String = "" ' Aircraft Transfer Times
    Public AirXferMin As String = ""
    Public missionObjective As String = ""
    Public LastMissionOpenTime As Date
    Public expressConnection As String
    Public newIncidentName As String = ""
    Public WMIRSmissionID As New Hashtable
    Public fixFIDneeded As Boolean = True
    Public revert As Boolean = False
    Public writeLock As Boolean = False
    Public forceNew As Boolean = False
    Public CommonMissionName As String
    Public IgnoreClear As Boolean = False
    Public waitForUserResponse As Boolean = False
    Public PostServerAvailable As Boolean = False
    Public r As New CSettings(True) ' settings object
    ''' <summary>
    ''' Blocks the calling thread for the given number of milliseconds. If called on the UI thread,
    ''' the window stops repainting for that time.
    ''' </summary>
    Private Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)
    Public meAlive As DateTime
    Public WMIRSready As Boolean
    Public WMIRSxfer As String
    Public HasWMIRS As Boolean
    Public IEbuild As String = ""
    Public WMIRSjunk As Boolean = True
    Public PassTracking As String = ""
    Public TypeEquiv As New Hashtable
    Public ShowCAPtypes As Boolean = True
    Public LimitOperations As Boolean = True
    Public OKtoBuildWMRIS As Boolean = False
    Public NewsLetterDate As DateTime
    Public WMIRSinteractionVer As String = ""
    Public SQLFailure As String = ""
    Public MbrSyncComplete As Boolean = True
    Public MbrSyncStartTime As DateTime
    Public ICS211Sync As New Hashtable
    Public newComplex As Boolean = False
    Public LANsyncSummary As String
    Public LANusers As String
    Public userUnit As String = ""
    Public userWing As String = ""
    Public vehDataChanged As Boolean = False
    Public myDocumentFolder As String = ""
    Public myMissionName As String = ""
    Public customerPOC As String = ""
    Public customerEmail As String = ""
    Public customerPhone As String = ""
    Public customerAgency As String = ""
    ''' <summary>
    ''' The ANSI entry point, so lpSubKey is marshalled as a single-byte string. The opened key's
    ''' handle comes back through phkResult, and the return value is a Win32 error code.
    ''' </summary>
    Public Declare Function RegCreateKey Lib "advapi32.dll" Alias "RegCreateKeyA" (ByVal hkey As Integer, ByVal lpSubKey As String, ByRef phkResult As Integer) As Integer
    ''' <summary>
    ''' The hex literal fits in 32 bits, so it is typed Integer with the sign bit set, which matches
    ''' the hkey As Integer parameter.
    ''' </summary>
    Public Const HKEY_CLASSES_ROOT = &H80000000
    Public Const HKEY_LOCAL_MACHINE = &H80000002
    ''' <summary>
    ''' Windows treats the SYSTEMTIME passed here as UTC, not local time. The call returns nonzero
    ''' on success.
    ''' </summary>
    Public Declare Function SetSystemTime Lib "kernel32" Alias "SetSystemTime" (ByRef lpSystemTime As SYSTEMTIME) As Integer
    Public procID As Integer
    ''' <summary>
    ''' WithEvents lets handlers declared with a Handles clause receive this object's events.
    ''' </summary>
    Friend WithEvents WMIRSnet As New WMIRS_Interaction.AutoGet
    Public myWMIRSPage As New Dictionary(Of String, String)
    Public myMission_Names As New Dictionary(Of String, String)
    Public WMIRSmissionIDint As String
    Public Tries As Integer
    Public DropBoxExists As Boolean = False
    Public AutoComm As Boolean
    Public MsgVerifyWMIRS As Boolean
    Public ftpMsg As String = ""
    ''' <summary>
    ''' VB array bounds are upper indexes, so this holds two elements, 0 and 1. The same applies to
    ''' submitList, GoogleFiles, VehTable and ACtable.
    ''' </summary>
    Public futurePilot(1) As String
    Public Event Cancelled As CancelledEventHandler

    ''' <summary>
    ''' Thirty-eight slots, indexes 0 to 37, filled in order by read_Grids.
    ''' </summary>
    Public sGrid(37) As Sectionals
    Public baseFlag As String = ""
    Public ICPflag As Boolean = False
    Public validUser As Boolean = False
    Public Const SEE_KEY_CODE As Integer = 1503996937
    Public IMUserver As String = ""
    Public IMUftp As String = ""
    Public IMUarch As String = ""
    Public IMUcore As String = ""
    Public TrainingMission As Boolean = False
    Public WMIRSisBusy As Boolean = False
    Public WMIRSwaitTime As DateTime
    Public ShowMsnWng As Boolean = False
    Public NonMemberCompany As String = ""
    Private ICS206Map As New Hashtable
    ''' <summary>
    ''' The ICS 206 column map, both ways between each ICS206 column and the medical plan window's
    ''' control of that name; filled on first use, so the print has it without the window.
    ''' </summary>
    Public ReadOnly Property FileNames As Hashtable
        Get
            ' An empty table is the only build trigger. Because PreparedBy is always added, the
            ' count is at least 1 after the first read, so the map is built once per run.
            If ICS206Map.Count = 0 Then
                ' The medical plan window is created only to look up its control names, and Using
                ' disposes it right after.
                Using plan As New ICS206
                    ' LIMIT 0 returns the column schema without any rows, so only the names are
                    ' read.
                    For Each col As DataColumn In SQLquery("SELECT * FROM ICS206 LIMIT 0").Tables(0).Columns
                        ' searchAllChildren is True, so controls nested in panels or group boxes
                        ' are found too. A column with no control of that name adds nothing.
                        For Each ctl As Control In plan.Controls.Find(col.ColumnName, True)
                            ' Find matches names without regard to case, so the two entries differ
                            ' at most in letter case. The Hashtable is case-sensitive, so both
                            ' spellings become keys.
                            ICS206Map(ctl.Name) = col.ColumnName
                            ICS206Map(col.ColumnName) = ctl.Name
                        Next
                    Next
                End Using
                ' Added whether or not any control matched, which keeps the count nonzero and
                ' guarantees the key exists for the print.
                ICS206Map("PreparedBy") = "PreparedBy"
            End If
            Return ICS206Map
        End Get
    End Property
    Public DefaultMissionReportFolder As String = ""
    Public DefaultSituationFolder As String = ""
    Public WMIRS2IMS As New Dictionary(Of String, String)
    Public IMS2WMIRS As New Dictionary(Of String, String)
    Public WMIRS2IMSGND As New Dictionary(Of String, String)
    Public IMS2WMIRSGND As New Dictionary(Of String, String)
    Public GND2TABLE As New Dictionary(Of String, String)
    ''' <summary>
    ''' Three rows by two columns: indexes 0 to 2, then 0 to 1.
    ''' </summary>
    Public airControls(2, 1) As String
    ''' <summary>
    ''' The string is converted to a Date when the module initializes, using the current culture's
    ''' date order.
    ''' </summary>
    Public listStart As DateTime = "1/1/1950"
    ''' <summary>
    ''' Evaluated once, when the module first initializes, so it stays one year after that moment
    ''' rather than moving with the clock.
    ''' </summary>
    Public listEnd As DateTime = DateAdd(DateInterval.Year, 1, Now())
    Public IMSdata As New Dictionary(Of String, String)

    Public flightModuleActive As Boolean = False
    Public Assets_Active As Boolean = False
    Public ICS2196_Active As Boolean = False
    Public SPOT_Active As Boolean = False

    Public lastObject
    Public lastText As String = ""
    Public pAlias As New Hashtable
    Public mbrCAPIDs As New Hashtable
    Public mbrPhones As New Hashtable
    Public sortieTypes As New Hashtable
    Public memberUnit As New Dictionary(Of String, String) 'dictionary to hold CAP ID, unit designator pairs

    Public masterKML As String = ""
    Public masterKMLheader As String = ""
    Public masterKMLfooter As String = ""
    Public geRunning As Boolean = False
    Public memberCAPIDs As New Hashtable
    Public nextSync As DateTime
    Public ge As GE_Interaction.GE_Interaction = Nothing
    Public geDeleteDelay As Integer = 2000
    Public situationActive As Boolean = False
    Public EnableSync As Boolean = True
    Public SortieListDep As New Hashtable
    Public SortieListDest As New Hashtable
    Public SortieListTrack As New Hashtable
    Public SortieListType As New Hashtable
    Public SortieListSortie As New Hashtable
    Public commAlias As New Hashtable
    Public myDataTable As New System.Data.DataTable
    ''' <summary>
    ''' One As clause covers the whole list, so all four are Strings. The same holds for updateMax
    ''' and updateCnt below.
    ''' </summary>
    Public subTailFrom, subTailTo, subCallTo, subHeading As String
    Public SortieListInUse As Boolean = False
    ''' <summary>
    ''' KML colours are written alpha, blue, green, red. For example, ge_red "ff0000ff" is fully
    ''' opaque (ff) with blue 00, green 00 and red ff.
    ''' </summary>
    Public Const ge_purple As String = "ff800080"
    Public Const ge_yellow As String = "ff00ffff"   'yellow
    ''' <summary>
    ''' An alpha of 40 makes blue and green about one quarter opaque, unlike the ff colours.
    ''' </summary>
    Public Const ge_blue As String = "40ff0000"     'blue
    Public Const ge_red As String = "ff0000ff"      'red
    Public Const ge_green As String = "4000ff00"    'green
    Public Const ge_orange As String = "ff0080ff"   'orange
    Public Const ge_brown As String = "ff336699"    'brown
    Public Const ge_pink As String = "ffff00ff"     'pink
    Public Const ge_gray As String = "ffd3d3d3"     'gray
    ''' <summary>
    ''' The status colours reuse the plain colour values, so queued and available both draw the same
    ''' as yellow.
    ''' </summary>
    Public Const ge_queued As String = "ff00ffff"   'yellow
    Public Const ge_available As String = "ff00ffff"   'yellow
    Public Const ge_tasked As String = "40ff0000"   'blue
    Public Const ge_active As String = "ff0000ff"   'red
    Public Const ge_completed As String = "4000ff00" 'green
    Public Const ge_signedIn As String = "4000ff00" 'green
    Public Const ge_inProgress As String = "ff0000ff" 'red
    Public Const ge_NMC As String = "7fffffff" 'white
    Public Const ge_white As String = "7fffffff" 'white
    Public demoAlias As New Dictionary(Of String, aircraftAlias)
    Public demoActive As New Hashtable
    ''' <summary>
    ''' CInt(0) is converted back to a String, so this starts as "0".
    ''' </summary>
    Public LastVPNid As String = CInt(0)
    Public LANpath As String
    Public IMUdbPath As String = ""
    Public Ispeed As Integer = 3
    Public WMIRSdb As String
    Public XferCore As Boolean = False
    Public Distribution As Boolean = False
    Public autoUpdate As Boolean = False
    Public updateSeqMax As Integer = 0
    Public updateSeq As Integer = 0
    Public updateMax, updateCnt As Integer
    Public updateText As String = ""
    Public internetAvailable As Boolean = False
    Public eventCounter As Long = 1
    Public eventTicker As Long = 0
    Public WMIRSconnect As Boolean = False
    Public usersInitials As String
    Public myMissionSymbol As String = ""
    Public showNetwork As Boolean = True
    Public hostName As String = ""
    Public AgencyID As String = ""
    Public WStype As String = ""
    Public connectionString As String
    Public incident_symbol As String
    Public thisBaseName As String = ""
    Public userCAPID As Integer
    Public networkType As String
    Public F84TaskIndex As Integer
    Public dbPath As String
    Public WingID As String
    Public mySection As String = "", PassState As String
    Public reTries As Integer = 0, failures As Integer = 0
    Public Incident_Date As Date
    Public incident_Number As String
    Public incident_Numbers As New List(Of String)
    Public checkin_Active As Boolean = False
    Public taskingManager_Active As Boolean = False
    Public xferForm_Active As Boolean = False
    Public ICS203_Active As Boolean = False
    Public IAP_Active As Boolean = False
    Public CAPF84_Active As Boolean = False
    Public capf84Task_Active As Boolean = False
    Public CAPF104_Active As Boolean = False
    Public ICS201_Active As Boolean = False
    Public ICS202_Active As Boolean = False
    Public simpleTasking_Active As Boolean = False
    Public ICS205_Active As Boolean = False
    Public CAPF122_Active As Boolean = False
    Public CostSummary_Active As Boolean = False
    Public CAPF106_Active As Boolean = False
    Public TEwing_Active As Boolean = False
    Public ICS215_Active As Boolean = False
    Public OPTO_Active As Boolean = False
    Public availability_active As Boolean = False
    Public comm_Active As Boolean = False
    Public quals_Active As Boolean = False
    Public CAPF109_Active As Boolean = False
    Public GridAssist_Active As Boolean = False
    Public procedures_Active As Boolean = False
    Public statusBoard_Active As Boolean = False
    Public phoneNumbers_Active As Boolean = False
    Public Assetstatus_Active As Boolean = False
    Public crwSch_Active As Boolean = False
    Public capf108_Active As Boolean = False
    Public log_Active As Boolean = False
    Public receipt_Active As Boolean = False
    Public Aware_Active As Boolean = False
    Public Effort_Active As Boolean = False
    Public Facilities_Active As Boolean = False
    Public PA_Active As Boolean = False
    Public AL_Active As Boolean = False
    Public CMD_Active As Boolean = False
    Public PLN_Active As Boolean = False
    Public OPS_Active As Boolean = False
    Public LG_Active As Boolean = False
    Public FIN_Active As Boolean = False
    Public SFT_Active As Boolean = False
    Public MC_Active As Boolean = False
    Public DOC_Active As Boolean = False
    Public ABD_Active As Boolean = False
    Public GBD_Active As Boolean = False
    Public SIT_Active As Boolean = False
    Public RUL_Active As Boolean = False
    Public TUL_Active As Boolean = False
    Public COM_Active As Boolean = False
    Public SEC_Active As Boolean = False
    Public MED_Active As Boolean = False
    Public CReq_Active As Boolean = False
    Public MonReq_Active As Boolean = False
    Public ICS206_Active As Boolean = False
    Public Locator_Active As Boolean = False
    Public Params_Active As Boolean = False
    Public SQL_Active As Boolean = False
    Public Situation_Active As Boolean = False
    Public POD_Active As Boolean = False
    Public MsnOpenDTG As Date = "1/1/1900"
    Public user_name As String
    Public dbBuildDate As Date
    '=== COMMON INITIALIZATION ===
    Public ACapts() As AChomes
    Public ACaptsCnt As Integer = 0
    Public AssetLoc() As AssetArray
    Public AssetLocCnt As Integer = 0
    ''' <summary>
    ''' VB names ignore case, so an unqualified PI inside this module resolves to this field rather
    ''' than the imported System.Math.PI. The two hold the same double value.
    ''' </summary>
    Public pi As Double = 3.141592653589793
    Public objCnt As Integer = 0
    ''' <summary>
    ''' These parallel arrays stay Nothing until ReDimmed, and objCnt starts at 0. An entry's values
    ''' share one index across all of them.
    ''' </summary>
    Public objType() As Integer
    Public objLabel() As String
    Public objLat0() As Double
    Public objLong0() As Double
    Public objLat1() As Double
    Public objLong1() As Double
    Public objHeight() As Double
    Public objWidth() As Double
    Public ACrtnTime As Integer
    Public lookNow As Boolean = False
    Public appRunning As Boolean = False
    Public reportString As String
    Public eventTask As Boolean = False
    Public eventIdentification As String
    Public incidentAgency As String
    Public wasNew As Boolean = False
    Public AirNumber As Integer
    Public GndNumber As Integer
    Public SingleWMIRS As Boolean = False
    Public thisSortie As String
    Public is_IC As Boolean = False, is_PSC As Boolean = False
    Public is_MSO As Boolean = False
    Public reminderTime As Date = "1/1/1900"
    Public clockType As Integer = 0
    Public userType As Integer = 0
    Public wakeup_Active As Boolean = False
    Public CDevent As Boolean = False
    Public myComplexType As String
    Public Rconnect(0) As String
    Public ServerMsgSent As Boolean = False
    Public lastTic As DateTime
    Public DBarchDate As Date
    Public wingNum As New Hashtable

    Public myGridCount As Integer = 0
    Public myGrids() As GridInfo


    Public myTailNumbers As New Dictionary(Of String, String)
    Public mySortiePilots As New Dictionary(Of String, String)
    Public myTailTypes As New Dictionary(Of String, String)
    Public workingPeriod As Date
    Public submitList(1) As HtmlElement
    Public UpdateBlank As Boolean

    ''' <summary>
    ''' An upper bound of 300 gives 301 elements.
    ''' </summary>
    Public WMIRSmatrix(300) As WMIRSfields
    Private key As String = "ENCRYPTION_KEY_PLACEHOLDER"
    Public NewDBpath As String = ""
    Public DropBoxPath As String

    Public KMLworkspace As String
    Public GoogleDelayTime As Integer = 3
    Public GoogleFiles(1) As gFiles
    Public showMap As Boolean = False
    Public VehTable(1) As aircraftKML
    Public ACtable(1) As aircraftKML

#Region "From CommonModule1.vb"

    Sub insertImage(ImageHeight As Integer, ImageWidth As Integer, xPos As Integer, yPos As Integer,
                   imageURL As String, sourcePDF As String, targetPDF As String)
        ' The source is opened with FileShare.Read and the target with FileMode.Create. So
        ' sourcePDF and targetPDF must be different paths, or opening the target throws an
        ' IOException.
        Using fs1 As New FileStream(sourcePDF, FileMode.Open, _
            FileAccess.Read, FileShare.Read)
            Using fs2 As New FileStream(imageURL, FileMode.Open, _
                FileAccess.Read, FileShare.Read)
                Using fs3 As New FileStream(targetPDF, FileMode.Create, _
                    FileAccess.Write, FileShare.None)
                    Dim reader As New PdfReader(fs1)
                    Dim stamper As New PdfStamper(reader, fs3)
                    ' Over-content draws above the page's existing content. Pages are numbered
                    ' from 1, so only the first page is stamped.
                    Dim canvas As PdfContentByte = stamper.GetOverContent(1)
                    Dim image As iTextSharp.text.Image = _
                      iTextSharp.text.Image.GetInstance(fs2)
                    ' Height and width are scaled separately to the given point sizes, so the
                    ' image's aspect ratio is not kept.
                    image.ScaleAbsoluteHeight(ImageHeight)
                    image.ScaleAbsoluteWidth(ImageWidth)
                    ' PDF positions are measured in points from the lower-left corner of the page.
                    image.SetAbsolutePosition(xPos, yPos)
                    canvas.AddImage(image)
                    ' Closing the stamper is what writes the finished PDF into fs3, so it must
                    ' happen before the End Using closes that stream.
                    stamper.Close()
                End Using
            End Using
        End Using
    End Sub
    'sets grid boundaries in a data table
    Sub read_Grids()
        ' Index into sGrid. It restarts at 0 on every call, so a reload overwrites entries from
        ' the front.
        Dim Grdx As Integer = 0
        Dim SQL As String
        Dim data As DataSet
        Dim row As DataRow

        SQL = "SELECT * FROM CHARTS"
        data = SQLquery(SQL)
        ' With no rows, sGrid keeps whatever it already held.
        If Not dataEOF(data) Then
            For Each row In data.Tables(0).Rows
                ' Rows are stored in the order the database returns them, with no ORDER BY. A 39th
                ' row would index past sGrid and throw.
                sGrid(Grdx).chart = row("chart")
                sGrid(Grdx).ident = row("ident")
                ' GetGridLatLong also counts columns down from maxlong, so both treat maxLong as
                ' the edge where column 1 starts.
                sGrid(Grdx).w_limit = row("maxLong")  'This is reversed in the database <--
                sGrid(Grdx).e_limit = row("minLong")  'This is reversed in the database <--
                sGrid(Grdx).n_limit = row("maxLat")
                sGrid(Grdx).s_limit = row("minLat")
                Grdx = Grdx + 1
            Next

        End If
    End Sub

    'given a CAP Grid 100 by 100 name, such as BX140, calculates the center latitude and longitude of the grid
    Public Function GetGridLatLong(ByVal GridName As String) As Lat_Long
        ' Spaces are stripped so "ABC 140" and "ABC140" look up the same chart.
        GridName = GridName.Replace(" ", "")
        Dim Pnt As Lat_Long
        Dim hoffset, voffset, SN, woffset As Integer
        ' The first three characters are the chart ident, and everything after them is the cell
        ' number.
        Dim baseGrid As String = Mid(GridName, 1, 3)
        ' At least one digit must follow the ident. A shorter name gives Mid a zero or negative
        ' length, and non-digits make CInt throw.
        voffset = CInt(Mid(GridName, 4, Len(GridName) - 3)) 'get vertical displacement from top of sector
        ' Quotes are doubled so the ident stays a single SQL string literal.
        Dim rst As DataSet = SQLquery("SELECT maxlong,minlong, maxLat FROM CHARTS WHERE ident='" & baseGrid.Replace("'", "''") & "'")
        If Not dataEOF(rst) Then
            Dim row As DataRow
            row = rst.Tables(0).Rows(0)
            ' Cells per row: chart width in degrees times four quarter-degree cells, truncated.
            ' For example, a six-degree width gives 24.
            SN = CInt(Int((CDbl(row("maxlong")) - CDbl(row("minLong"))) * 4))
            hoffset = 1
            ' Finds the smallest row whose last cell reaches voffset, i.e. voffset divided by SN
            ' rounded up. For 140 with SN 24, row 5 ends at 120 and row 6 at 144, so hoffset is 6.
            ' The loop only ends once hoffset*SN reaches voffset, so it needs SN of at least 1.
            Do Until voffset - hoffset * SN <= 0
                hoffset += 1
            Loop
            ' This gives the column within the row. 140 Mod 24 = 20. When voffset is an exact
            ' multiple of SN the Mod gives 0, which is taken as the last column, SN.
            woffset = voffset Mod SN
            If woffset = 0 Then woffset = SN
            ' Each row is a quarter degree. Subtracting hoffset quarters reaches the cell's lower
            ' edge, and adding an eighth reaches its centre. With maxLat 44 and hoffset 6: 44 -
            ' 1.5 + 0.125 = 42.625.
            Pnt.latitude = CDbl(row("maxlat")) - hoffset * 1 / 4 + 1 / 8
            ' Same stepping across columns. With maxlong 90 and woffset 20: 90 - 5 + 0.125 =
            ' 85.125.
            Pnt.longitude = CDbl(row("maxlong")) - woffset * 1 / 4 + 1 / 8
        Else
            ' An ident not found in CHARTS returns 0,0 instead of raising an error.
            Pnt.latitude = 0
            Pnt.longitude = 0
        End If
        Return Pnt
    End Function

    Public Function GetCellGridLocation(ByVal cellLoc As String) As Lat_Long
        'uses grid standard for determining a cell latitude and longitude based on either a
        'CAP Standard grid (BX208) or a military style grid (FC1255)
        cellLoc = cellLoc.Replace(" ", "")
        Dim Pnt As Lat_Long
        ' The first two characters are whole degrees of latitude and the next three whole degrees
        ' of longitude. Non-numeric characters there make the conversion throw.
        Pnt.latitude = Int(Mid(cellLoc, 1, 2)) 'truncate to obtain whole quadrant digits
        Pnt.longitude = Int(Mid(cellLoc, 3, 3)) 'truncate to obtain remaining whole quadrant digits
        If Len(cellLoc) > 5 Then
            'need to process sub grids
            Select Case UCase(Mid(cellLoc, 6, 1)) 'the first sub grid for about 15 Nm by 15 Nm
                Case "A"
                    Pnt.latitude = Pnt.latitude + 0.5
                    Pnt.longitude = Pnt.longitude + 0.5
                Case "B"
                    Pnt.latitude = Pnt.latitude + 0.5
                Case "C"
                    Pnt.longitude = Pnt.longitude + 0.5
            End Select
        End If
        If Len(cellLoc) > 6 Then
            'need to process second sub grids
            Select Case UCase(Mid(cellLoc, 7, 1))
                Case "A"
                    Pnt.latitude = Pnt.latitude + 0.25
                    Pnt.longitude = Pnt.longitude + 0.25
                Case "B"
                    Pnt.latitude = Pnt.latitude + 0.25
                Case "C"
                    Pnt.longitude = Pnt.longitude + 0.25

            End Select
        End If
        ' Characters past the eighth are ignored.
        If Len(cellLoc) > 7 Then
            'need to process third sub grids
            Select Case UCase(Mid(cellLoc, 8, 1))
                Case "A"
                    Pnt.latitude = Pnt.latitude + 0.125
                    Pnt.longitude = Pnt.longitude + 0.125
                Case "B"
                    Pnt.latitude = Pnt.latitude + 0.125
                Case "C"
                    Pnt.longitude = Pnt.longitude + 0.125
            End Select
        End If
        ' Half of the smallest eighth-degree step, added however many letters were given. For
        ' "42087AB": latitude 42 + 0.5 + 0.25 + 0.0625 = 42.8125, longitude 87 + 0.5 + 0.0625 =
        ' 87.5625.
        Pnt.latitude = Pnt.latitude + 0.0625
        Pnt.longitude = Pnt.longitude + 0.0625
        ' Assigning to the function name sets the value returned when the function ends.
        GetCellGridLocation = Pnt
    End Function

#End Region

End Module
