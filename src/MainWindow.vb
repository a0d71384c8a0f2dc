''' <summary>
''' The main window: the missions of the database, and a menu that opens each window for the
''' chosen mission. A window with an *_Active flag is opened only while its flag is clear; the
''' windows written as dialogs (ICS 207, ICS 209) are shown as dialogs.
''' </summary>
Public Class MainWindow
    ''' <summary>
    ''' Fills MissionList once, at load, with the IncidentComplex names in alphabetical order. GROUP
    ''' BY keeps a name that appears in several rows to a single entry. An empty table leaves the
    ''' list empty.
    ''' </summary>
    Private Sub MainWindow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ds As DataSet = SQLquery("SELECT name FROM IncidentComplex GROUP BY name ORDER BY name")
        If Not dataEOF(ds) Then
            For Each row As DataRow In ds.Tables(0).Rows
                MissionList.Items.Add(fixNull(row("name")))
            Next
        End If
    End Sub

    ''' <summary>
    ''' OpenMission runs before WindowsMenu is enabled, so the chosen mission is already open when
    ''' any menu window is started from here.
    ''' </summary>
    Private Sub MissionList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MissionList.SelectedIndexChanged
        OpenMission(MissionList.Text)
        WindowsMenu.Enabled = True
    End Sub

    ''' <summary>
    ''' One handler serves every menu item and picks the window by the sender's Name. An item whose
    ''' name matches no Case opens nothing. For windows guarded by an *_Active flag, the flag is set
    ''' before Show, so another click while it is set does nothing.
    ''' </summary>
    Private Sub OpenWindow(sender As Object, e As EventArgs) Handles SituationUnitManagerItem.Click, TaskBuilderItem.Click, TaskingBuilderItem.Click, MissionAssetManagerItem.Click, ICS_ToolboxAssetsItem.Click, IAPItem.Click, ICS201Item.Click, ICS202Item.Click, ICS205Item.Click, ICS206Item.Click, ICS207Item.Click, ICS209Item.Click, ICS218Item.Click, ICS302Item.Click, CAPF122Item.Click, AssignmentListItem.Click, documentSimulatorItem.Click
        Select Case sender.Name
            ' In a single-line If, every statement after Then depends on the condition, so Show
            ' runs only when the flag was clear.
            Case "SituationUnitManagerItem" : If Not Situation_Active Then Situation_Active = True : Call New SituationUnitManager().Show()
            ' A window without a flag opens a new instance on every click.
            Case "TaskBuilderItem" : Call New TaskBuilder().Show()
            Case "TaskingBuilderItem" : Call New TaskingBuilder().Show()
            Case "MissionAssetManagerItem" : If Not Assets_Active Then Assets_Active = True : Call New MissionAssetManager().Show()
            Case "ICS_ToolboxAssetsItem" : Call New ICS_ToolboxAssets().Show()
            Case "IAPItem" : If Not IAP_Active Then IAP_Active = True : Call New IAP().Show()
            Case "ICS201Item" : If Not ICS201_Active Then ICS201_Active = True : Call New ICS201().Show()
            Case "ICS202Item" : If Not ICS202_Active Then ICS202_Active = True : Call New ICS202().Show()
            Case "ICS205Item" : If Not ICS205_Active Then ICS205_Active = True : Call New ICS205().Show()
            Case "ICS206Item" : If Not ICS206_Active Then ICS206_Active = True : Call New ICS206().Show()
            ' ShowDialog blocks MainWindow until the window closes, so these two need no flag to
            ' prevent a second copy.
            Case "ICS207Item" : Call New ICS207().ShowDialog()
            Case "ICS209Item" : Call New ICS209().ShowDialog()
            Case "ICS218Item" : Call New ICS218().Show()
            ' The clicked menu item is handed to the new ICS302 window as callButton before it is
            ' shown.
            Case "ICS302Item" : Dim leadsLog As New ICS302 With {.callButton = sender} : leadsLog.Show()
            Case "CAPF122Item" : If Not CAPF122_Active Then CAPF122_Active = True : Call New CAPF122().Show()
            Case "AssignmentListItem" : Call New AssignmentList().Show()
            Case "documentSimulatorItem" : Call New documentSimulator().Show()
        End Select
    End Sub
End Class
