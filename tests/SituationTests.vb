Imports System.IO

Public Class SituationTests
    ''' <summary>Opens the situation console for a new mission (cloud folder under /tmp).</summary>
    Friend Shared Function OpenConsole() As SituationUnitManager
        SituationData()
        NewMission("99M0001")
        Dim console As New SituationUnitManager
        console.Show()
        Return console
    End Function

    <Fact>
    Public Sub ConsoleOpensAsMasterWithTheChartsAndReleasesMasterOnClose()
        Dim console = OpenConsole()
        Assert.Contains("SEA", console.GridChart.Items.Cast(Of String))
        Dim master = "SELECT pvalue FROM IMUparameters WHERE pname='sitMaster' AND incident='" & myMissionName & "'"
        Assert.Equal(Environment.MachineName, SQLquery(master).Tables(0).Rows(0)(0))
        console.Close()
        Assert.True(IsDBNull(SQLquery(master).Tables(0).Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub RouteIsSavedListedAndDrawnWhenSituationObjectsAreShown()
        Dim console = OpenConsole()
        console.RouteName.Text = "Valley"
        console.RouteStartLatDeg.Text = "39" : console.RouteStartLatMin.Text = "30" : console.RouteStartLongDeg.Text = "119" : console.RouteStartLongMin.Text = "45"
        console.RouteEndLatDeg.Text = "39" : console.RouteEndLatMin.Text = "45" : console.RouteEndLongDeg.Text = "119" : console.RouteEndLongMin.Text = "15"
        CallPrivate(console, "Button6_Click")
        console.showSituation.Checked = True
        CallPrivate(console, "fillGrid")
        Assert.Contains("Valley", console.grid.Rows.Cast(Of DataGridViewRow).Select(Function(g) CStr(g.Cells(1).Value)))
        Assert.Contains("-119.250000,39.750000", File.ReadAllText(DropBoxPath & "/Route - Valley.kml"))
        console.Close()
    End Sub
End Class

Friend Module SituationSupport
    ''' <summary>
    ''' Puts the data files built beside the tests beside the test host, where the program reads
    ''' them (Application.StartupPath); adds the Salt Lake City chart to CHARTS; sets the cloud folder.
    ''' </summary>
    Sub SituationData()
        For Each f In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory).Where(Function(n) n.EndsWith(".kml") Or n.EndsWith(".csv"))
            File.Copy(f, Path.Combine(Application.StartupPath, Path.GetFileName(f)), True)
        Next
        SQLexecute("INSERT INTO CHARTS (chart, ident, maxLat, maxLong, minLat, minLong) SELECT 'Salt Lake City', 'SLC', 44.5, 117, 40, 109 FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM CHARTS WHERE ident='SLC')")
        r.SaveSetting("SituationUnit", "Values", "Cloud", Path.Combine(Path.GetTempPath(), "cloud-sit"))
    End Sub
End Module
