' Sets up and tears down the situation window. Loading scans the incident's photo and grid objects
' for a coordinate range, reads chart lines from CHARTS.csv into CAPcharts, and fills commAlias
' from Assets. It then draws the map, syncs, and starts Timer1, keeping googleLockout true until
' just before the timer starts. GetGridLatLong reads CAPcharts, which this load fills only after
' the object scan. Closing releases this machine's sitMaster claim and removes this user's
' toolBoxSync rows for the incident.
Imports System.Threading
Imports System.IO
Imports System.IO.Ports
Imports System.Data.SqlClient
Imports GE_Interaction
Imports FlightRadar
Imports WMIRS_Interaction

Partial Public Class SituationUnitManager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Situation_Active is cleared here, after closing; situationActive, a separate field, is
    ''' cleared in FormClosing.
    ''' </summary>
    Private Sub SituationUnitManager_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Situation_Active = False
    End Sub

    Private Sub SituationUnitManager_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing


        Button3.Enabled = True
        Button4.Enabled = True

        ' The pvalue test limits the reset to a claim held by this machine's name, so a sitMaster
        ' value set by another machine stays.
        SQLexecute("UPDATE IMUparameters SET pvalue=NULL WHERE pname='sitMaster' and pvalue='" + fixTic(Environment.MachineName) + "'")
        situationActive = False
        ' Only rows matching both the current incident and the current Windows user are deleted.
        SQLexecute("DELETE FROM toolBoxSync WHERE incident='" + fixTic(myMissionName) + "' AND userName='" + fixTic(Environment.UserName) + "'")


    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim data As DataSet = Nothing

        ' googleLockout stays true through the whole load and is released just before Timer1 is
        ' started.
        googleLockout = True

        commAlias.Clear()

        ' The bounds start outside any real coordinate. The tests below keep minLong and minLat at
        ' the largest value seen, and maxLong and maxLat at the smallest: photos at -83.5 and
        ' -84.0 leave minLong -83.5 and maxLong -84.0.
        Dim minLong As Double = -200
        Dim maxLong As Double = 200
        Dim minLat As Double = -200
        Dim maxLat As Double = 200


        Try

            '''' AOR SEARCH '''''


            data = SQLquery("SELECT * FROM SituationObjects WHERE " + fixIncidentNumbers("Incident"))

            If (dataEOF(data) = False) Then

                For Each dbRow As DataRow In data.Tables(0).Rows
                    ' A row with a non-numeric field or a failing grid lookup is skipped here, and
                    ' the scan goes on with the next row.
                    Try

                        Select Case LCase(dbRow("objType"))
                            Case "photo"

                                ' Minutes are divided by 60 and added to degrees, so V03=-84 and
                                ' V04=30 give -83.5. Minutes always move the value in the positive
                                ' direction, whatever the sign of the degrees.
                                Dim tempLong As Double = CDbl(dbRow("V03")) + CDbl(dbRow("V04")) / 60
                                Dim tempLat As Double = CDbl(dbRow("V05")) + CDbl(dbRow("V06")) / 60

                                If tempLong > minLong Then
                                    minLong = tempLong
                                End If

                                If tempLong < maxLong Then
                                    maxLong = tempLong
                                End If

                                If tempLat < maxLat Then
                                    maxLat = tempLat
                                End If

                                If tempLat > minLat Then
                                    minLat = tempLat
                                End If

                            Case "grid"

                                ' The two parts are joined with a space, which GetGridLatLong
                                ' strips before parsing.
                                Dim gridNameIn = dbRow("v00") & " " & dbRow("v01")

                                Dim LL = GetGridLatLong(gridNameIn)

                                Dim lat = LL.latitude
                                Dim longi = LL.longitude

                                Dim tempLong1 As Double
                                Dim tempLong2 As Double
                                Dim tempLat1 As Double
                                Dim tempLat2 As Double

                                Dim tempLong As Double = longi
                                Dim tempLat As Double = lat

                                ' v11 picks one 0.125 degree quadrant beside the cell centre, with
                                ' point 1 as the larger corner and point 2 as the smaller. For a
                                ' centre at 40.125, -84.125, case A gives long1 -84.0, lat1 40.25,
                                ' long2 -84.125 and lat2 40.125. Any other letter leaves all four
                                ' at zero.
                                Select Case dbRow("v11")
                                    Case "A"
                                        tempLong1 = tempLong + 0.125
                                        tempLat1 = tempLat + 0.125
                                        tempLong2 = tempLong
                                        tempLat2 = tempLat
                                    Case "B"
                                        tempLong1 = tempLong + 0.125
                                        tempLat1 = tempLat
                                        tempLong2 = tempLong
                                        tempLat2 = tempLat - 0.125
                                    Case "C"
                                        tempLong1 = tempLong
                                        tempLat1 = tempLat + 0.125
                                        tempLong2 = tempLong - 0.125
                                        tempLat2 = tempLat
                                    Case "D"
                                        tempLong1 = tempLong
                                        tempLat1 = tempLat
                                        tempLong2 = tempLong - 0.125
                                        tempLat2 = tempLat - 0.125
                                End Select

                                If tempLong2 > minLong Then
                                    minLong = tempLong2
                                End If

                                If tempLong1 < maxLong Then
                                    maxLong = tempLong1
                                End If

                                If tempLat1 < maxLat Then
                                    maxLat = tempLat1
                                End If

                                If tempLat2 > minLat Then
                                    minLat = tempLat2
                                End If

                        End Select

                    Catch excpt As Exception

                    End Try

                Next

            End If

        Catch excpt As Exception

        End Try


        situationActive = True

        ge = New GE_Interaction.GE_Interaction

        DropBoxPath = r.GetSetting("SituationUnit", "Values", "Cloud", "") & "\" & myMissionName
        ' The current GoogleDelayTime is passed as the default, so it is kept when no setting is
        ' stored.
        GoogleDelayTime = r.GetSetting("SituationUnit", "Values", "GoogleDelay", GoogleDelayTime)


        ' index runs one past the number of lines stored. ReDim Preserve CAPcharts(index)
        ' therefore always leaves one unfilled slot at the end, and the next line read fills it.
        Dim index As Integer = 1

        ' CHARTS.csv is read from the application folder. Every line is kept whole for
        ' GetGridLatLong, and the combo box gets its first field (the chart ident).
        Using reader As New StreamReader(Application.StartupPath + "\CHARTS.csv")
            While True
                Try

                    Dim gridLine As String = reader.ReadLine
                    ' In VB, a String compared = Nothing is also true for an empty string. A blank
                    ' line therefore ends reading just as the end of the file does.
                    If gridLine = Nothing Then
                        Exit While
                    End If

                    ReDim Preserve CAPcharts(index)

                    CAPcharts(index - 1) = gridLine

                    Dim comma1 As Integer = InStr(gridLine, ",")
                    Dim comma2 As Integer = InStr(comma1 + 1, gridLine, ",")
                    Dim comma3 As Integer = InStr(comma2 + 1, gridLine, ",")
                    ' A line with no comma gives Mid a length of -1, which throws. The catch then
                    ' stops reading at that line, keeping the lines before it.
                    Dim gridChartId As String = Mid(gridLine, 1, comma1 - 1)

                    GridChart.Items.Add(gridChartId)

                    index = index + 1

                Catch excpt As Exception
                    Exit While
                End Try
            End While
        End Using

        situationMaster = False
        Button9.Visible = False
        Me.Width = 800
        Me.Height = 600


        data = SQLquery("SELECT * FROM Assets WHERE organization='" + fixTic(myOrganization) + "' AND alias IS NOT NULL")

        If (dataEOF(data) = False) Then

            For Each dbRow As DataRow In data.Tables(0).Rows

                Try
                    ' Keys are upper-cased aliases. If Add fails, for example on a repeated alias,
                    ' only that asset is left out.
                    commAlias.Add(UCase(dbRow("alias")), dbRow("assetCallSign"))
                Catch excpt As Exception

                End Try

            Next

        End If

        If situationMaster Then

            ADSB_list = ""
            If myOrganization = "CAP" Then
                ADSB_list = "CAP"
            End If

            demoAlias.Clear()

            data = SQLquery("SELECT * FROM linkADSB WHERE incident='" + fixTic(myMissionName) + "'")

            If (dataEOF(data) = False) Then

                For Each dbRow As DataRow In data.Tables(0).Rows

                    Dim newAlias As aircraftAlias
                    newAlias.aliasTail = dbRow("aliasTail")
                    newAlias.callsign = dbRow("callSign")
                    newAlias.deltaLat = dbRow("deltaLat")
                    newAlias.deltaLong = dbRow("deltaLong")
                    demoAlias.Add(dbRow("key"), newAlias)

                Next

            End If


        End If
        displayMaster = True

        displayPrivate = False
        displayResourceaircraft = False
        displayResourceVehicle = False
        displaySituation = False

        GroupBox1.Visible = True
        BtnRefresh.Visible = True
        grid.Visible = True
        MenuStrip1.Visible = True
        Button9.Visible = True
        Me.WindowState = FormWindowState.Minimized
        updateGoogleMap(True, "")
        Me.WindowState = FormWindowState.Normal
        Me.TopMost = True

        syncTootlBox()
        ' Communication reads are taken to start from the beginning of the operational period.
        lastComRead = opsPeriodStart

        googleLockout = False
        Timer1.Enabled = True
        ' Calling the handler directly runs the first update now instead of after Timer1's
        ' interval. googleLockout is already false by then.
        Timer1_Tick(Nothing, Nothing)


    End Sub

    Public Function GetGridLatLong(gridName As String) As Lat_Long

        ' Removing spaces makes "ABC 12" and "ABC12" the same. The first three characters are the
        ' chart id, and the rest must parse as an integer, or CInt throws to the caller.
        gridName = gridName.Replace(" ", "")


        Dim chartId = Mid(gridName, 1, 3)

        Dim gridNumber = CInt(Mid(gridName, 4, Len(gridName) - 3))   ' number

        Dim gridChartSelect As String = chartId + ","

        ' Matching the id plus a comma at position 1 keeps "ABC," from matching "ABCD,". The
        ' result is Nothing when no line matches, and the Mid calls below then throw on a negative
        ' length.
        Dim gridChart As String = Array.Find(CAPcharts, New Predicate(Of String)(Function(s) InStr(s, gridChartSelect) = 1))

        Dim ind As Integer
        Dim comma1 As Integer = InStr(gridChart, gridChartSelect)
        Dim comma2 As Integer = InStr(comma1 + Len(gridChartSelect), gridChart, ",")
        ' The fields after the id are read in order as longitude, col_inc, latitude and row_inc,
        ' each with CDbl.
        Dim longitude As Double = CDbl(Mid(gridChart, comma1 + Len(gridChartSelect), comma2 - comma1 - Len(gridChartSelect)))
        ind = comma2 + 1
        comma2 = InStr(ind, gridChart, ",")
        Dim col_inc As Double = CDbl(Mid(gridChart, ind, comma2 - ind))
        ind = comma2 + 1
        comma2 = InStr(ind, gridChart, ",")
        Dim latitude As Double = CDbl(Mid(gridChart, ind, comma2 - ind))
        ind = comma2 + 1

        comma2 = Len(gridChart)
        Dim row_inc As Double = CDbl(Mid(gridChart, ind, comma2 - ind))

        ' cells counts the quarter-degree steps between the second and first fields: longitude -84
        ' and col_inc -86 give 2 * 4 = 8.
        Dim cells As Integer = CInt(Int((longitude - col_inc) * 4))

        Dim row As Integer = 1

        ' Row ends as (gridNumber - 1) \ cells + 1. With 8 cells, grid 10 gives row 2, and grid 8
        ' gives row 1, since 1 * 8 is not below 8.
        While (row * cells) < gridNumber
            row = row + 1
        End While

        ' With 8 cells, grid 10 gives col 2 and grid 8 gives col 8.
        Dim col As Integer = ((gridNumber - 1) Mod cells) + 1

        Dim LL As Lat_Long
        ' This yields the cell centre, counting down from the chart's first latitude and
        ' longitude. Grid 10 on a chart at 40, -84 with 8 cells is row 2, col 2, giving 40 - 0.5 +
        ' 0.125 = 39.625 and -84 - 0.5 + 0.125 = -84.375.
        LL.latitude = latitude - (row * 0.25) + 0.125
        LL.longitude = longitude - ((col) * 0.25) + 0.125

        Return LL

    End Function

End Class
