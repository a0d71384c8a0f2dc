<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AssetDetailEntry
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
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.callSign = New System.Windows.Forms.TextBox()
        Me.assetID = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.assetType = New System.Windows.Forms.ComboBox()
        Me.model = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.wing = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.homeBase = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.latitude = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.longitude = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Callsign"
        '
        'callSign
        '
        Me.callSign.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.callSign.Location = New System.Drawing.Point(30, 53)
        Me.callSign.MaxLength = 20
        Me.callSign.Name = "callSign"
        Me.callSign.Size = New System.Drawing.Size(100, 20)
        Me.callSign.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.callSign, "Enter Asset Radio Callsign (numbers only)")
        '
        'assetID
        '
        Me.assetID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.assetID.Location = New System.Drawing.Point(30, 104)
        Me.assetID.MaxLength = 20
        Me.assetID.Name = "assetID"
        Me.assetID.Size = New System.Drawing.Size(100, 20)
        Me.assetID.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.assetID, "Enter the asset Tail Number , CAP Vehicle ID, or License Number)")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(27, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Asset ID"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(27, 144)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Asset Type"
        '
        'assetType
        '
        Me.assetType.FormattingEnabled = True
        Me.assetType.Items.AddRange(New Object() {"Aircraft", "Vehicle", "Ground Team (no vehicle)"})
        Me.assetType.Location = New System.Drawing.Point(30, 161)
        Me.assetType.MaxLength = 25
        Me.assetType.Name = "assetType"
        Me.assetType.Size = New System.Drawing.Size(251, 21)
        Me.assetType.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.assetType, "Select tha asset Type from the selections.")
        '
        'model
        '
        Me.model.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.model.Location = New System.Drawing.Point(30, 215)
        Me.model.MaxLength = 25
        Me.model.Name = "model"
        Me.model.Size = New System.Drawing.Size(100, 20)
        Me.model.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.model, "Enter the model (C182/G1000), Expedition, etc.)")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(27, 199)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Model"
        '
        'wing
        '
        Me.wing.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.wing.Location = New System.Drawing.Point(181, 104)
        Me.wing.MaxLength = 5
        Me.wing.Name = "wing"
        Me.wing.Size = New System.Drawing.Size(100, 20)
        Me.wing.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.wing, "Enter the Wing associated with the asset.")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(178, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Wing"
        '
        'homeBase
        '
        Me.homeBase.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.homeBase.Location = New System.Drawing.Point(30, 271)
        Me.homeBase.MaxLength = 25
        Me.homeBase.Name = "homeBase"
        Me.homeBase.Size = New System.Drawing.Size(100, 20)
        Me.homeBase.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.homeBase, "Enter the Home Base. Use FAA airport Identifier if available)")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(27, 255)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Home Base"
        '
        'latitude
        '
        Me.latitude.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.latitude.Location = New System.Drawing.Point(162, 271)
        Me.latitude.MaxLength = 20
        Me.latitude.Name = "latitude"
        Me.latitude.Size = New System.Drawing.Size(100, 20)
        Me.latitude.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.latitude, "Enter the Homebase Latitude in Decimal format (36.38712)")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(159, 255)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Latitude"
        '
        'longitude
        '
        Me.longitude.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.longitude.Location = New System.Drawing.Point(293, 271)
        Me.longitude.MaxLength = 20
        Me.longitude.Name = "longitude"
        Me.longitude.Size = New System.Drawing.Size(100, 20)
        Me.longitude.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.longitude, "Enter the Longitude in decimal format (106.3621)")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(290, 255)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Longitude"
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button1.Location = New System.Drawing.Point(30, 353)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 23)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Enter / Save"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(293, 353)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 23)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'AssetDetailEntry
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(426, 405)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.longitude)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.latitude)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.homeBase)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.wing)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.model)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.assetType)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.assetID)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.callSign)
        Me.Controls.Add(Me.Label1)
        Me.MaximumSize = New System.Drawing.Size(442, 444)
        Me.MinimumSize = New System.Drawing.Size(442, 444)
        Me.Name = "AssetDetailEntry"
        Me.Text = "Asset Detail Entry Tool"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents callSign As TextBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents assetID As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents assetType As ComboBox
    Friend WithEvents model As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents wing As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents homeBase As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents latitude As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents longitude As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
End Class
