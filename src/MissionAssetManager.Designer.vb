<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MissionAssetManager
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.longitude = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.latitude = New System.Windows.Forms.TextBox()
        Me.RemoveAsset = New System.Windows.Forms.Button()
        Me.AddAsset = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.AssetModel = New System.Windows.Forms.TextBox()
        Me.ID = New System.Windows.Forms.TextBox()
        Me.AssetHomeBase = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.AssetCallsign = New System.Windows.Forms.TextBox()
        Me.Assettype = New System.Windows.Forms.ComboBox()
        Me.AssetID = New System.Windows.Forms.TextBox()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.longitude)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.latitude)
        Me.Panel1.Controls.Add(Me.RemoveAsset)
        Me.Panel1.Controls.Add(Me.AddAsset)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.AssetModel)
        Me.Panel1.Controls.Add(Me.ID)
        Me.Panel1.Controls.Add(Me.AssetHomeBase)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.AssetCallsign)
        Me.Panel1.Controls.Add(Me.Assettype)
        Me.Panel1.Controls.Add(Me.AssetID)
        Me.Panel1.Location = New System.Drawing.Point(12, 393)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(760, 151)
        Me.Panel1.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Label9.Location = New System.Drawing.Point(648, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(57, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Longitude:"
        '
        'longitude
        '
        Me.longitude.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.longitude.Location = New System.Drawing.Point(651, 33)
        Me.longitude.MaxLength = 10
        Me.longitude.Name = "longitude"
        Me.longitude.Size = New System.Drawing.Size(84, 20)
        Me.longitude.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Label8.Location = New System.Drawing.Point(533, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Latitude:"
        '
        'latitude
        '
        Me.latitude.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.latitude.Location = New System.Drawing.Point(536, 33)
        Me.latitude.MaxLength = 10
        Me.latitude.Name = "latitude"
        Me.latitude.Size = New System.Drawing.Size(84, 20)
        Me.latitude.TabIndex = 5
        '
        'RemoveAsset
        '
        Me.RemoveAsset.Location = New System.Drawing.Point(682, 125)
        Me.RemoveAsset.Name = "RemoveAsset"
        Me.RemoveAsset.Size = New System.Drawing.Size(75, 23)
        Me.RemoveAsset.TabIndex = 8
        Me.RemoveAsset.Text = "Remove Asset"
        Me.RemoveAsset.UseVisualStyleBackColor = True
        '
        'AddAsset
        '
        Me.AddAsset.Location = New System.Drawing.Point(3, 125)
        Me.AddAsset.Name = "AddAsset"
        Me.AddAsset.Size = New System.Drawing.Size(120, 23)
        Me.AddAsset.TabIndex = 7
        Me.AddAsset.Text = "Add/Modify Asset"
        Me.AddAsset.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Label7.Location = New System.Drawing.Point(227, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Model"
        '
        'AssetModel
        '
        Me.AssetModel.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AssetModel.Location = New System.Drawing.Point(230, 33)
        Me.AssetModel.MaxLength = 75
        Me.AssetModel.Name = "AssetModel"
        Me.AssetModel.Size = New System.Drawing.Size(84, 20)
        Me.AssetModel.TabIndex = 2
        '
        'ID
        '
        Me.ID.Location = New System.Drawing.Point(155, 110)
        Me.ID.Name = "ID"
        Me.ID.Size = New System.Drawing.Size(69, 20)
        Me.ID.TabIndex = 12
        Me.ID.Visible = False
        '
        'AssetHomeBase
        '
        Me.AssetHomeBase.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AssetHomeBase.Location = New System.Drawing.Point(417, 32)
        Me.AssetHomeBase.MaxLength = 50
        Me.AssetHomeBase.Name = "AssetHomeBase"
        Me.AssetHomeBase.Size = New System.Drawing.Size(90, 20)
        Me.AssetHomeBase.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(414, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(91, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Asset Home Base"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Asset ID"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(100, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Asset Type"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(328, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Asset Callsign"
        '
        'AssetCallsign
        '
        Me.AssetCallsign.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AssetCallsign.Location = New System.Drawing.Point(331, 32)
        Me.AssetCallsign.MaxLength = 25
        Me.AssetCallsign.Name = "AssetCallsign"
        Me.AssetCallsign.Size = New System.Drawing.Size(69, 20)
        Me.AssetCallsign.TabIndex = 3
        '
        'Assettype
        '
        Me.Assettype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Assettype.FormattingEnabled = True
        Me.Assettype.Items.AddRange(New Object() {"Aircraft", "Strike Team", "Vehicle"})
        Me.Assettype.Location = New System.Drawing.Point(103, 32)
        Me.Assettype.Name = "Assettype"
        Me.Assettype.Size = New System.Drawing.Size(121, 21)
        Me.Assettype.Sorted = True
        Me.Assettype.TabIndex = 1
        '
        'AssetID
        '
        Me.AssetID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AssetID.Location = New System.Drawing.Point(12, 32)
        Me.AssetID.MaxLength = 20
        Me.AssetID.Name = "AssetID"
        Me.AssetID.Size = New System.Drawing.Size(85, 20)
        Me.AssetID.TabIndex = 0
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column8, Me.Column3, Me.Column6, Me.Column9, Me.Column10, Me.Column7})
        Me.Grid.Location = New System.Drawing.Point(12, 31)
        Me.Grid.MaximumSize = New System.Drawing.Size(760, 342)
        Me.Grid.MinimumSize = New System.Drawing.Size(760, 342)
        Me.Grid.Name = "Grid"
        Me.Grid.RowHeadersVisible = False
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.Size = New System.Drawing.Size(760, 342)
        Me.Grid.TabIndex = 2
        '
        'Column1
        '
        Me.Column1.HeaderText = "Asset ID"
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.HeaderText = "Asset Type"
        Me.Column2.Name = "Column2"
        '
        'Column8
        '
        Me.Column8.HeaderText = "Model"
        Me.Column8.Name = "Column8"
        '
        'Column3
        '
        Me.Column3.HeaderText = "Asset Callsign"
        Me.Column3.Name = "Column3"
        '
        'Column6
        '
        Me.Column6.HeaderText = "Asset Home Base (FAA)"
        Me.Column6.Name = "Column6"
        '
        'Column9
        '
        Me.Column9.HeaderText = "Latitude"
        Me.Column9.Name = "Column9"
        '
        'Column10
        '
        Me.Column10.HeaderText = "Longitude"
        Me.Column10.Name = "Column10"
        '
        'Column7
        '
        Me.Column7.HeaderText = "ID"
        Me.Column7.Name = "Column7"
        Me.Column7.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(800, 24)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(93, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'MissionAssetManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 549)
        Me.ControlBox = False
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Grid)
        Me.MaximumSize = New System.Drawing.Size(816, 588)
        Me.MinimumSize = New System.Drawing.Size(816, 588)
        Me.Name = "MissionAssetManager"
        Me.Text = "Mission Asset Manager"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label9 As Label
    Friend WithEvents longitude As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents latitude As TextBox
    Friend WithEvents RemoveAsset As Button
    Friend WithEvents AddAsset As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents AssetModel As TextBox
    Friend WithEvents ID As TextBox
    Friend WithEvents AssetHomeBase As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents AssetCallsign As TextBox
    Friend WithEvents Assettype As ComboBox
    Friend WithEvents AssetID As TextBox
    Friend WithEvents Grid As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
    Friend WithEvents Column10 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
End Class
