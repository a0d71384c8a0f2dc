<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainWindow
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SituationUnitManagerItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TaskBuilderItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TaskingBuilderItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MissionAssetManagerItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ICS_ToolboxAssetsItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IAPItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ICS201Item = New System.Windows.Forms.ToolStripMenuItem()
        Me.ICS202Item = New System.Windows.Forms.ToolStripMenuItem()
        Me.ICS205Item = New System.Windows.Forms.ToolStripMenuItem()
        Me.ICS206Item = New System.Windows.Forms.ToolStripMenuItem()
        Me.ICS207Item = New System.Windows.Forms.ToolStripMenuItem()
        Me.ICS209Item = New System.Windows.Forms.ToolStripMenuItem()
        Me.ICS218Item = New System.Windows.Forms.ToolStripMenuItem()
        Me.ICS302Item = New System.Windows.Forms.ToolStripMenuItem()
        Me.CAPF122Item = New System.Windows.Forms.ToolStripMenuItem()
        Me.AssignmentListItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.documentSimulatorItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MissionList = New System.Windows.Forms.ListBox()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WindowsMenu})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SituationUnitManagerItem, Me.TaskBuilderItem, Me.TaskingBuilderItem, Me.MissionAssetManagerItem, Me.ICS_ToolboxAssetsItem, Me.IAPItem, Me.ICS201Item, Me.ICS202Item, Me.ICS205Item, Me.ICS206Item, Me.ICS207Item, Me.ICS209Item, Me.ICS218Item, Me.ICS302Item, Me.CAPF122Item, Me.AssignmentListItem, Me.documentSimulatorItem})
        Me.WindowsMenu.Enabled = False
        Me.WindowsMenu.Name = "WindowsMenu"
        Me.WindowsMenu.Text = "Windows"
        Me.SituationUnitManagerItem.Name = "SituationUnitManagerItem"
        Me.SituationUnitManagerItem.Text = "SituationUnitManager"
        Me.TaskBuilderItem.Name = "TaskBuilderItem"
        Me.TaskBuilderItem.Text = "TaskBuilder"
        Me.TaskingBuilderItem.Name = "TaskingBuilderItem"
        Me.TaskingBuilderItem.Text = "TaskingBuilder"
        Me.MissionAssetManagerItem.Name = "MissionAssetManagerItem"
        Me.MissionAssetManagerItem.Text = "MissionAssetManager"
        Me.ICS_ToolboxAssetsItem.Name = "ICS_ToolboxAssetsItem"
        Me.ICS_ToolboxAssetsItem.Text = "ICS_ToolboxAssets"
        Me.IAPItem.Name = "IAPItem"
        Me.IAPItem.Text = "IAP"
        Me.ICS201Item.Name = "ICS201Item"
        Me.ICS201Item.Text = "ICS201"
        Me.ICS202Item.Name = "ICS202Item"
        Me.ICS202Item.Text = "ICS202"
        Me.ICS205Item.Name = "ICS205Item"
        Me.ICS205Item.Text = "ICS205"
        Me.ICS206Item.Name = "ICS206Item"
        Me.ICS206Item.Text = "ICS206"
        Me.ICS207Item.Name = "ICS207Item"
        Me.ICS207Item.Text = "ICS207"
        Me.ICS209Item.Name = "ICS209Item"
        Me.ICS209Item.Text = "ICS209"
        Me.ICS218Item.Name = "ICS218Item"
        Me.ICS218Item.Text = "ICS218"
        Me.ICS302Item.Name = "ICS302Item"
        Me.ICS302Item.Text = "ICS302"
        Me.CAPF122Item.Name = "CAPF122Item"
        Me.CAPF122Item.Text = "CAPF122"
        Me.AssignmentListItem.Name = "AssignmentListItem"
        Me.AssignmentListItem.Text = "AssignmentList"
        Me.documentSimulatorItem.Name = "documentSimulatorItem"
        Me.documentSimulatorItem.Text = "documentSimulator"
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Missions"
        Me.MissionList.Location = New System.Drawing.Point(12, 52)
        Me.MissionList.Name = "MissionList"
        Me.MissionList.Size = New System.Drawing.Size(360, 290)
        Me.ClientSize = New System.Drawing.Size(384, 361)
        Me.Controls.Add(Me.MissionList)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MainWindow"
        Me.Text = "ICS Toolbox"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents WindowsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SituationUnitManagerItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TaskBuilderItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TaskingBuilderItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MissionAssetManagerItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ICS_ToolboxAssetsItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IAPItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ICS201Item As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ICS202Item As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ICS205Item As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ICS206Item As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ICS207Item As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ICS209Item As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ICS218Item As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ICS302Item As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CAPF122Item As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AssignmentListItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents documentSimulatorItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MissionList As System.Windows.Forms.ListBox
End Class
