<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ICS_ToolboxAssets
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.assetActive = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.AssetType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.assetID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.assetCallSign = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.assetModel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.assetBaseLat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.assetLongitude = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dbID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.homeBase = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateICS218ForCurrentPeriodToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Grid
        '
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.assetActive, Me.AssetType, Me.assetID, Me.assetCallSign, Me.assetModel, Me.assetBaseLat, Me.assetLongitude, Me.dbID, Me.homeBase})
        Me.Grid.Location = New System.Drawing.Point(27, 37)
        Me.Grid.Name = "Grid"
        Me.Grid.RowHeadersVisible = False
        Me.Grid.Size = New System.Drawing.Size(721, 469)
        Me.Grid.TabIndex = 0
        '
        'assetActive
        '
        Me.assetActive.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.assetActive.HeaderText = "Asset Active"
        Me.assetActive.Name = "assetActive"
        Me.assetActive.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.assetActive.Width = 65
        '
        'AssetType
        '
        Me.AssetType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.AssetType.HeaderText = "AssetType"
        Me.AssetType.Items.AddRange(New Object() {"aircraft", "Helicopter", "Vehicle", "Strike Team"})
        Me.AssetType.Name = "AssetType"
        Me.AssetType.Width = 63
        '
        'assetID
        '
        Me.assetID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.assetID.HeaderText = "Asset ID"
        Me.assetID.Name = "assetID"
        Me.assetID.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.assetID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.assetID.Width = 48
        '
        'assetCallSign
        '
        Me.assetCallSign.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.assetCallSign.HeaderText = "Call Sign"
        Me.assetCallSign.Name = "assetCallSign"
        Me.assetCallSign.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.assetCallSign.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.assetCallSign.Width = 49
        '
        'assetModel
        '
        Me.assetModel.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.assetModel.HeaderText = "Asset Model"
        Me.assetModel.Name = "assetModel"
        Me.assetModel.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.assetModel.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'assetBaseLat
        '
        Me.assetBaseLat.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.assetBaseLat.HeaderText = "Home Base Latitude"
        Me.assetBaseLat.Name = "assetBaseLat"
        Me.assetBaseLat.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.assetBaseLat.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.assetBaseLat.Width = 98
        '
        'assetLongitude
        '
        Me.assetLongitude.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.assetLongitude.HeaderText = "Home Base Longitude"
        Me.assetLongitude.Name = "assetLongitude"
        Me.assetLongitude.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.assetLongitude.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.assetLongitude.Width = 106
        '
        'dbID
        '
        Me.dbID.HeaderText = "ID"
        Me.dbID.Name = "dbID"
        Me.dbID.Visible = False
        '
        'homeBase
        '
        Me.homeBase.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.homeBase.HeaderText = "HomeBase"
        Me.homeBase.Name = "homeBase"
        Me.homeBase.Width = 84
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(784, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateICS218ForCurrentPeriodToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'CreateICS218ForCurrentPeriodToolStripMenuItem
        '
        Me.CreateICS218ForCurrentPeriodToolStripMenuItem.Name = "CreateICS218ForCurrentPeriodToolStripMenuItem"
        Me.CreateICS218ForCurrentPeriodToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.CreateICS218ForCurrentPeriodToolStripMenuItem.Text = "Create ICS218 for current period"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 513)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Select All"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(346, 526)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 23)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Enter/Update"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(27, 539)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Clear All"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(117, 513)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Select All aircraft"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(117, 539)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(94, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Select All vehicles"
        '
        'ICS_ToolboxAssets
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximumSize = New System.Drawing.Size(800, 600)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "ICS ToolboxAssets"
        Me.Text = "Incident Assets"
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateICS218ForCurrentPeriodToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents assetActive As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents AssetType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents assetID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents assetCallSign As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents assetModel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents assetBaseLat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents assetLongitude As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dbID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents homeBase As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
End Class
