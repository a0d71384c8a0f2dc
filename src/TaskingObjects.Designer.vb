Partial Class TaskingObjects
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PhotoObject = New System.Windows.Forms.GroupBox()
        Me.PhotoSize = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.PhotoStatus = New System.Windows.Forms.ComboBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.PhotoLongMin = New System.Windows.Forms.TextBox()
        Me.PhotoLatMin = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.PhotoLongDeg = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.PhotoLatDeg = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.PhotoTasking = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.RouteObject = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.RouteWidth = New System.Windows.Forms.ComboBox()
        Me.RoutePOD = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.RouteEndLongMin = New System.Windows.Forms.TextBox()
        Me.RouteEndLatMin = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.RouteEndLongDeg = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.RouteEndLatDeg = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.RouteStatus = New System.Windows.Forms.ComboBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.RouteStartLongMin = New System.Windows.Forms.TextBox()
        Me.RouteStartLatMin = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.RouteStartLongDeg = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.RouteStartLatDeg = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.RouteName = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.ELTObject = New System.Windows.Forms.GroupBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.ELTlongMin = New System.Windows.Forms.TextBox()
        Me.ELTlatMin = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ELTlongDeg = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.ELTlatDeg = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.ELTtime = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.ELTalt = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.ELTfreq = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.LeadObject = New System.Windows.Forms.GroupBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.LeadLongMin = New System.Windows.Forms.TextBox()
        Me.LeadLatMin = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.LeadLongDeg = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.LeadLatDeg = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.LeadStatus = New System.Windows.Forms.ComboBox()
        Me.LeadTime = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.LeadType = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.LeadID = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.CircleObject = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CircleLineWidth = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.CircleRadius = New System.Windows.Forms.TextBox()
        Me.CircleDescription = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CircleColor = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CircleLognitudeMin = New System.Windows.Forms.TextBox()
        Me.CircleLatitudeMin = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CircleLongitudeDeg = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CircleLatitudeDeg = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CircleName = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GridObject = New System.Windows.Forms.GroupBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.GridPOD = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.GridStatus = New System.Windows.Forms.ComboBox()
        Me.GridChart = New System.Windows.Forms.ComboBox()
        Me.GridSubs = New System.Windows.Forms.ComboBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.GridNumber = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.ObjectCircleSelect = New System.Windows.Forms.RadioButton()
        Me.ObjectFlagSelect = New System.Windows.Forms.RadioButton()
        Me.ObjectELTselect = New System.Windows.Forms.RadioButton()
        Me.ObjectLeadSelect = New System.Windows.Forms.RadioButton()
        Me.ObjectGridSelect = New System.Windows.Forms.RadioButton()
        Me.ObjectPhotoSelect = New System.Windows.Forms.RadioButton()
        Me.ObjectRouteSelect = New System.Windows.Forms.RadioButton()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.ModeBox = New System.Windows.Forms.GroupBox()
        Me.ParentName = New System.Windows.Forms.Label()
        Me.tasking = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.grid = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label165 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveSelectedObjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MissionNumber = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.PhotoObject.SuspendLayout()
        Me.RouteObject.SuspendLayout()
        Me.ELTObject.SuspendLayout()
        Me.LeadObject.SuspendLayout()
        Me.CircleObject.SuspendLayout()
        Me.GridObject.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.ModeBox.SuspendLayout()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PhotoObject
        '
        Me.PhotoObject.Controls.Add(Me.PhotoSize)
        Me.PhotoObject.Controls.Add(Me.Label42)
        Me.PhotoObject.Controls.Add(Me.PhotoStatus)
        Me.PhotoObject.Controls.Add(Me.Button4)
        Me.PhotoObject.Controls.Add(Me.PhotoLongMin)
        Me.PhotoObject.Controls.Add(Me.PhotoLatMin)
        Me.PhotoObject.Controls.Add(Me.Label32)
        Me.PhotoObject.Controls.Add(Me.Label36)
        Me.PhotoObject.Controls.Add(Me.PhotoLongDeg)
        Me.PhotoObject.Controls.Add(Me.Label37)
        Me.PhotoObject.Controls.Add(Me.PhotoLatDeg)
        Me.PhotoObject.Controls.Add(Me.Label38)
        Me.PhotoObject.Controls.Add(Me.Label40)
        Me.PhotoObject.Controls.Add(Me.PhotoTasking)
        Me.PhotoObject.Controls.Add(Me.Label41)
        Me.PhotoObject.Location = New System.Drawing.Point(768, 136)
        Me.PhotoObject.Name = "PhotoObject"
        Me.PhotoObject.Size = New System.Drawing.Size(559, 173)
        Me.PhotoObject.TabIndex = 51
        Me.PhotoObject.TabStop = False
        Me.PhotoObject.Text = "Photo/Recon Data"
        Me.PhotoObject.Visible = False
        '
        'PhotoSize
        '
        Me.PhotoSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PhotoSize.FormattingEnabled = True
        Me.PhotoSize.Items.AddRange(New Object() {"0.5", "0.6", "0.7", "0.8", "0.9", "1.0", "1.1", "1.2", "1.3", "1.4", "1.5", "2.0", "2.5", "3.0"})
        Me.PhotoSize.Location = New System.Drawing.Point(273, 48)
        Me.PhotoSize.Name = "PhotoSize"
        Me.PhotoSize.Size = New System.Drawing.Size(56, 21)
        Me.PhotoSize.TabIndex = 1
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(375, 28)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(40, 13)
        Me.Label42.TabIndex = 24
        Me.Label42.Text = "Status:"
        '
        'PhotoStatus
        '
        Me.PhotoStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PhotoStatus.FormattingEnabled = True
        Me.PhotoStatus.Items.AddRange(New Object() {"Queued", "Scheduled", "Active", "Completed"})
        Me.PhotoStatus.Location = New System.Drawing.Point(378, 44)
        Me.PhotoStatus.Name = "PhotoStatus"
        Me.PhotoStatus.Size = New System.Drawing.Size(84, 21)
        Me.PhotoStatus.TabIndex = 2
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(218, 144)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(120, 23)
        Me.Button4.TabIndex = 7
        Me.Button4.Text = "Enter/Update"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'PhotoLongMin
        '
        Me.PhotoLongMin.Location = New System.Drawing.Point(315, 108)
        Me.PhotoLongMin.MaxLength = 7
        Me.PhotoLongMin.Name = "PhotoLongMin"
        Me.PhotoLongMin.Size = New System.Drawing.Size(74, 20)
        Me.PhotoLongMin.TabIndex = 6
        '
        'PhotoLatMin
        '
        Me.PhotoLatMin.Location = New System.Drawing.Point(102, 108)
        Me.PhotoLatMin.MaxLength = 7
        Me.PhotoLatMin.Name = "PhotoLatMin"
        Me.PhotoLatMin.Size = New System.Drawing.Size(65, 20)
        Me.PhotoLatMin.TabIndex = 4
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(312, 91)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(77, 13)
        Me.Label32.TabIndex = 20
        Me.Label32.Text = "Long - Minutes"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(99, 91)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(68, 13)
        Me.Label36.TabIndex = 16
        Me.Label36.Text = "Lat - Minutes"
        '
        'PhotoLongDeg
        '
        Me.PhotoLongDeg.Location = New System.Drawing.Point(220, 108)
        Me.PhotoLongDeg.MaxLength = 10
        Me.PhotoLongDeg.Name = "PhotoLongDeg"
        Me.PhotoLongDeg.Size = New System.Drawing.Size(77, 20)
        Me.PhotoLongDeg.TabIndex = 5
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(217, 91)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(80, 13)
        Me.Label37.TabIndex = 18
        Me.Label37.Text = "Long - Degrees"
        '
        'PhotoLatDeg
        '
        Me.PhotoLatDeg.Location = New System.Drawing.Point(7, 108)
        Me.PhotoLatDeg.MaxLength = 10
        Me.PhotoLatDeg.Name = "PhotoLatDeg"
        Me.PhotoLatDeg.Size = New System.Drawing.Size(68, 20)
        Me.PhotoLatDeg.TabIndex = 3
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(4, 91)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(71, 13)
        Me.Label38.TabIndex = 14
        Me.Label38.Text = "Lat - Degrees"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(273, 31)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(27, 13)
        Me.Label40.TabIndex = 6
        Me.Label40.Text = "Size"
        '
        'PhotoTasking
        '
        Me.PhotoTasking.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.PhotoTasking.Location = New System.Drawing.Point(6, 48)
        Me.PhotoTasking.Name = "PhotoTasking"
        Me.PhotoTasking.Size = New System.Drawing.Size(226, 20)
        Me.PhotoTasking.TabIndex = 0
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(3, 31)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(45, 13)
        Me.Label41.TabIndex = 4
        Me.Label41.Text = "Tasking"
        '
        'RouteObject
        '
        Me.RouteObject.Controls.Add(Me.Label12)
        Me.RouteObject.Controls.Add(Me.RouteWidth)
        Me.RouteObject.Controls.Add(Me.RoutePOD)
        Me.RouteObject.Controls.Add(Me.Label55)
        Me.RouteObject.Controls.Add(Me.Label50)
        Me.RouteObject.Controls.Add(Me.RouteEndLongMin)
        Me.RouteObject.Controls.Add(Me.RouteEndLatMin)
        Me.RouteObject.Controls.Add(Me.Label51)
        Me.RouteObject.Controls.Add(Me.Label52)
        Me.RouteObject.Controls.Add(Me.RouteEndLongDeg)
        Me.RouteObject.Controls.Add(Me.Label53)
        Me.RouteObject.Controls.Add(Me.RouteEndLatDeg)
        Me.RouteObject.Controls.Add(Me.Label49)
        Me.RouteObject.Controls.Add(Me.Label47)
        Me.RouteObject.Controls.Add(Me.Label39)
        Me.RouteObject.Controls.Add(Me.RouteStatus)
        Me.RouteObject.Controls.Add(Me.Button6)
        Me.RouteObject.Controls.Add(Me.RouteStartLongMin)
        Me.RouteObject.Controls.Add(Me.RouteStartLatMin)
        Me.RouteObject.Controls.Add(Me.Label43)
        Me.RouteObject.Controls.Add(Me.Label44)
        Me.RouteObject.Controls.Add(Me.RouteStartLongDeg)
        Me.RouteObject.Controls.Add(Me.Label45)
        Me.RouteObject.Controls.Add(Me.RouteStartLatDeg)
        Me.RouteObject.Controls.Add(Me.Label46)
        Me.RouteObject.Controls.Add(Me.RouteName)
        Me.RouteObject.Controls.Add(Me.Label48)
        Me.RouteObject.Location = New System.Drawing.Point(207, 79)
        Me.RouteObject.Name = "RouteObject"
        Me.RouteObject.Size = New System.Drawing.Size(559, 205)
        Me.RouteObject.TabIndex = 53
        Me.RouteObject.TabStop = False
        Me.RouteObject.Text = "Route Data"
        Me.RouteObject.Visible = False
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(69, 132)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(71, 34)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = "Lat - Degrees or APT ID"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RouteWidth
        '
        Me.RouteWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RouteWidth.FormattingEnabled = True
        Me.RouteWidth.Items.AddRange(New Object() {"Line", "2", "3", "4", "5", "6", "7", "8", "9", "10", "15", "20"})
        Me.RouteWidth.Location = New System.Drawing.Point(250, 46)
        Me.RouteWidth.Name = "RouteWidth"
        Me.RouteWidth.Size = New System.Drawing.Size(74, 21)
        Me.RouteWidth.TabIndex = 1
        '
        'RoutePOD
        '
        Me.RoutePOD.Location = New System.Drawing.Point(475, 121)
        Me.RoutePOD.MaxLength = 7
        Me.RoutePOD.Name = "RoutePOD"
        Me.RoutePOD.Size = New System.Drawing.Size(65, 20)
        Me.RoutePOD.TabIndex = 11
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(472, 104)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(30, 13)
        Me.Label55.TabIndex = 37
        Me.Label55.Text = "POD"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(13, 170)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(26, 13)
        Me.Label50.TabIndex = 36
        Me.Label50.Text = "End"
        '
        'RouteEndLongMin
        '
        Me.RouteEndLongMin.Location = New System.Drawing.Point(338, 168)
        Me.RouteEndLongMin.MaxLength = 7
        Me.RouteEndLongMin.Name = "RouteEndLongMin"
        Me.RouteEndLongMin.Size = New System.Drawing.Size(74, 20)
        Me.RouteEndLongMin.TabIndex = 10
        '
        'RouteEndLatMin
        '
        Me.RouteEndLatMin.Location = New System.Drawing.Point(155, 167)
        Me.RouteEndLatMin.MaxLength = 7
        Me.RouteEndLatMin.Name = "RouteEndLatMin"
        Me.RouteEndLatMin.Size = New System.Drawing.Size(65, 20)
        Me.RouteEndLatMin.TabIndex = 8
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(335, 151)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(77, 13)
        Me.Label51.TabIndex = 34
        Me.Label51.Text = "Long - Minutes"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(152, 150)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(68, 13)
        Me.Label52.TabIndex = 30
        Me.Label52.Text = "Lat - Minutes"
        '
        'RouteEndLongDeg
        '
        Me.RouteEndLongDeg.Location = New System.Drawing.Point(243, 168)
        Me.RouteEndLongDeg.MaxLength = 10
        Me.RouteEndLongDeg.Name = "RouteEndLongDeg"
        Me.RouteEndLongDeg.Size = New System.Drawing.Size(77, 20)
        Me.RouteEndLongDeg.TabIndex = 9
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(240, 151)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(80, 13)
        Me.Label53.TabIndex = 32
        Me.Label53.Text = "Long - Degrees"
        '
        'RouteEndLatDeg
        '
        Me.RouteEndLatDeg.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RouteEndLatDeg.Location = New System.Drawing.Point(72, 167)
        Me.RouteEndLatDeg.MaxLength = 10
        Me.RouteEndLatDeg.Name = "RouteEndLatDeg"
        Me.RouteEndLatDeg.Size = New System.Drawing.Size(68, 20)
        Me.RouteEndLatDeg.TabIndex = 7
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(13, 110)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(29, 13)
        Me.Label49.TabIndex = 27
        Me.Label49.Text = "Start"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(247, 30)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(58, 13)
        Me.Label47.TabIndex = 25
        Me.Label47.Text = "Width (nm)"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(375, 28)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(40, 13)
        Me.Label39.TabIndex = 24
        Me.Label39.Text = "Status:"
        '
        'RouteStatus
        '
        Me.RouteStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RouteStatus.FormattingEnabled = True
        Me.RouteStatus.Items.AddRange(New Object() {"Queued", "Scheduled", "Active", "Completed"})
        Me.RouteStatus.Location = New System.Drawing.Point(378, 44)
        Me.RouteStatus.Name = "RouteStatus"
        Me.RouteStatus.Size = New System.Drawing.Size(175, 21)
        Me.RouteStatus.TabIndex = 2
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(433, 167)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(120, 23)
        Me.Button6.TabIndex = 12
        Me.Button6.Text = "Add/Update List"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'RouteStartLongMin
        '
        Me.RouteStartLongMin.Location = New System.Drawing.Point(338, 108)
        Me.RouteStartLongMin.MaxLength = 7
        Me.RouteStartLongMin.Name = "RouteStartLongMin"
        Me.RouteStartLongMin.Size = New System.Drawing.Size(74, 20)
        Me.RouteStartLongMin.TabIndex = 6
        '
        'RouteStartLatMin
        '
        Me.RouteStartLatMin.Location = New System.Drawing.Point(155, 107)
        Me.RouteStartLatMin.MaxLength = 7
        Me.RouteStartLatMin.Name = "RouteStartLatMin"
        Me.RouteStartLatMin.Size = New System.Drawing.Size(65, 20)
        Me.RouteStartLatMin.TabIndex = 4
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(335, 91)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(77, 13)
        Me.Label43.TabIndex = 20
        Me.Label43.Text = "Long - Minutes"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(152, 90)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(68, 13)
        Me.Label44.TabIndex = 16
        Me.Label44.Text = "Lat - Minutes"
        '
        'RouteStartLongDeg
        '
        Me.RouteStartLongDeg.Location = New System.Drawing.Point(243, 108)
        Me.RouteStartLongDeg.MaxLength = 10
        Me.RouteStartLongDeg.Name = "RouteStartLongDeg"
        Me.RouteStartLongDeg.Size = New System.Drawing.Size(77, 20)
        Me.RouteStartLongDeg.TabIndex = 5
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(240, 91)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(80, 13)
        Me.Label45.TabIndex = 18
        Me.Label45.Text = "Long - Degrees"
        '
        'RouteStartLatDeg
        '
        Me.RouteStartLatDeg.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RouteStartLatDeg.Location = New System.Drawing.Point(72, 107)
        Me.RouteStartLatDeg.MaxLength = 10
        Me.RouteStartLatDeg.Name = "RouteStartLatDeg"
        Me.RouteStartLatDeg.Size = New System.Drawing.Size(68, 20)
        Me.RouteStartLatDeg.TabIndex = 3
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(69, 72)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(71, 34)
        Me.Label46.TabIndex = 14
        Me.Label46.Text = "Lat - Degrees or APT ID"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RouteName
        '
        Me.RouteName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RouteName.Location = New System.Drawing.Point(6, 48)
        Me.RouteName.Name = "RouteName"
        Me.RouteName.Size = New System.Drawing.Size(226, 20)
        Me.RouteName.TabIndex = 0
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(3, 31)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(88, 13)
        Me.Label48.TabIndex = 4
        Me.Label48.Text = "Name or Tasking"
        '
        'ELTObject
        '
        Me.ELTObject.Controls.Add(Me.Button5)
        Me.ELTObject.Controls.Add(Me.ELTlongMin)
        Me.ELTObject.Controls.Add(Me.ELTlatMin)
        Me.ELTObject.Controls.Add(Me.Label24)
        Me.ELTObject.Controls.Add(Me.Label29)
        Me.ELTObject.Controls.Add(Me.ELTlongDeg)
        Me.ELTObject.Controls.Add(Me.Label30)
        Me.ELTObject.Controls.Add(Me.ELTlatDeg)
        Me.ELTObject.Controls.Add(Me.Label31)
        Me.ELTObject.Controls.Add(Me.ELTtime)
        Me.ELTObject.Controls.Add(Me.Label33)
        Me.ELTObject.Controls.Add(Me.ELTalt)
        Me.ELTObject.Controls.Add(Me.Label34)
        Me.ELTObject.Controls.Add(Me.ELTfreq)
        Me.ELTObject.Controls.Add(Me.Label35)
        Me.ELTObject.Location = New System.Drawing.Point(812, 92)
        Me.ELTObject.Name = "ELTObject"
        Me.ELTObject.Size = New System.Drawing.Size(559, 173)
        Me.ELTObject.TabIndex = 54
        Me.ELTObject.TabStop = False
        Me.ELTObject.Text = "ELT Data"
        Me.ELTObject.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(218, 144)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(120, 23)
        Me.Button5.TabIndex = 7
        Me.Button5.Text = "Enter/Update"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'ELTlongMin
        '
        Me.ELTlongMin.Location = New System.Drawing.Point(315, 108)
        Me.ELTlongMin.MaxLength = 7
        Me.ELTlongMin.Name = "ELTlongMin"
        Me.ELTlongMin.Size = New System.Drawing.Size(74, 20)
        Me.ELTlongMin.TabIndex = 6
        '
        'ELTlatMin
        '
        Me.ELTlatMin.Location = New System.Drawing.Point(102, 108)
        Me.ELTlatMin.MaxLength = 7
        Me.ELTlatMin.Name = "ELTlatMin"
        Me.ELTlatMin.Size = New System.Drawing.Size(65, 20)
        Me.ELTlatMin.TabIndex = 4
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(312, 91)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(77, 13)
        Me.Label24.TabIndex = 20
        Me.Label24.Text = "Long - Minutes"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(99, 91)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(68, 13)
        Me.Label29.TabIndex = 16
        Me.Label29.Text = "Lat - Minutes"
        '
        'ELTlongDeg
        '
        Me.ELTlongDeg.Location = New System.Drawing.Point(220, 108)
        Me.ELTlongDeg.MaxLength = 10
        Me.ELTlongDeg.Name = "ELTlongDeg"
        Me.ELTlongDeg.Size = New System.Drawing.Size(77, 20)
        Me.ELTlongDeg.TabIndex = 5
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(217, 91)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(80, 13)
        Me.Label30.TabIndex = 18
        Me.Label30.Text = "Long - Degrees"
        '
        'ELTlatDeg
        '
        Me.ELTlatDeg.Location = New System.Drawing.Point(7, 108)
        Me.ELTlatDeg.MaxLength = 10
        Me.ELTlatDeg.Name = "ELTlatDeg"
        Me.ELTlatDeg.Size = New System.Drawing.Size(68, 20)
        Me.ELTlatDeg.TabIndex = 3
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(4, 91)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(71, 13)
        Me.Label31.TabIndex = 14
        Me.Label31.Text = "Lat - Degrees"
        '
        'ELTtime
        '
        Me.ELTtime.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ELTtime.Location = New System.Drawing.Point(206, 46)
        Me.ELTtime.Name = "ELTtime"
        Me.ELTtime.Size = New System.Drawing.Size(141, 20)
        Me.ELTtime.TabIndex = 2
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(203, 29)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(58, 13)
        Me.Label33.TabIndex = 8
        Me.Label33.Text = "Time/Date"
        '
        'ELTalt
        '
        Me.ELTalt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ELTalt.Location = New System.Drawing.Point(94, 46)
        Me.ELTalt.Name = "ELTalt"
        Me.ELTalt.Size = New System.Drawing.Size(93, 20)
        Me.ELTalt.TabIndex = 1
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(91, 29)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(42, 13)
        Me.Label34.TabIndex = 6
        Me.Label34.Text = "Altitude"
        '
        'ELTfreq
        '
        Me.ELTfreq.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ELTfreq.Location = New System.Drawing.Point(6, 48)
        Me.ELTfreq.Name = "ELTfreq"
        Me.ELTfreq.Size = New System.Drawing.Size(70, 20)
        Me.ELTfreq.TabIndex = 0
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(3, 31)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(57, 13)
        Me.Label35.TabIndex = 4
        Me.Label35.Text = "Frequency"
        '
        'LeadObject
        '
        Me.LeadObject.Controls.Add(Me.Button3)
        Me.LeadObject.Controls.Add(Me.LeadLongMin)
        Me.LeadObject.Controls.Add(Me.LeadLatMin)
        Me.LeadObject.Controls.Add(Me.Label20)
        Me.LeadObject.Controls.Add(Me.Label21)
        Me.LeadObject.Controls.Add(Me.LeadLongDeg)
        Me.LeadObject.Controls.Add(Me.Label22)
        Me.LeadObject.Controls.Add(Me.LeadLatDeg)
        Me.LeadObject.Controls.Add(Me.Label23)
        Me.LeadObject.Controls.Add(Me.Label25)
        Me.LeadObject.Controls.Add(Me.LeadStatus)
        Me.LeadObject.Controls.Add(Me.LeadTime)
        Me.LeadObject.Controls.Add(Me.Label26)
        Me.LeadObject.Controls.Add(Me.LeadType)
        Me.LeadObject.Controls.Add(Me.Label27)
        Me.LeadObject.Controls.Add(Me.LeadID)
        Me.LeadObject.Controls.Add(Me.Label28)
        Me.LeadObject.Location = New System.Drawing.Point(753, 429)
        Me.LeadObject.Name = "LeadObject"
        Me.LeadObject.Size = New System.Drawing.Size(559, 173)
        Me.LeadObject.TabIndex = 52
        Me.LeadObject.TabStop = False
        Me.LeadObject.Text = "Lead Data"
        Me.LeadObject.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(218, 144)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(120, 23)
        Me.Button3.TabIndex = 8
        Me.Button3.Text = "Enter/Update"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'LeadLongMin
        '
        Me.LeadLongMin.Location = New System.Drawing.Point(468, 105)
        Me.LeadLongMin.MaxLength = 7
        Me.LeadLongMin.Name = "LeadLongMin"
        Me.LeadLongMin.Size = New System.Drawing.Size(74, 20)
        Me.LeadLongMin.TabIndex = 7
        '
        'LeadLatMin
        '
        Me.LeadLatMin.Location = New System.Drawing.Point(255, 105)
        Me.LeadLatMin.MaxLength = 7
        Me.LeadLatMin.Name = "LeadLatMin"
        Me.LeadLatMin.Size = New System.Drawing.Size(65, 20)
        Me.LeadLatMin.TabIndex = 5
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(465, 88)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(77, 13)
        Me.Label20.TabIndex = 20
        Me.Label20.Text = "Long - Minutes"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(252, 88)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(68, 13)
        Me.Label21.TabIndex = 16
        Me.Label21.Text = "Lat - Minutes"
        '
        'LeadLongDeg
        '
        Me.LeadLongDeg.Location = New System.Drawing.Point(373, 105)
        Me.LeadLongDeg.MaxLength = 10
        Me.LeadLongDeg.Name = "LeadLongDeg"
        Me.LeadLongDeg.Size = New System.Drawing.Size(77, 20)
        Me.LeadLongDeg.TabIndex = 6
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(370, 88)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(80, 13)
        Me.Label22.TabIndex = 18
        Me.Label22.Text = "Long - Degrees"
        '
        'LeadLatDeg
        '
        Me.LeadLatDeg.Location = New System.Drawing.Point(160, 105)
        Me.LeadLatDeg.MaxLength = 10
        Me.LeadLatDeg.Name = "LeadLatDeg"
        Me.LeadLatDeg.Size = New System.Drawing.Size(68, 20)
        Me.LeadLatDeg.TabIndex = 4
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(159, 88)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(71, 13)
        Me.Label23.TabIndex = 14
        Me.Label23.Text = "Lat - Degrees"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(370, 32)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(40, 13)
        Me.Label25.TabIndex = 11
        Me.Label25.Text = "Status:"
        '
        'LeadStatus
        '
        Me.LeadStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LeadStatus.FormattingEnabled = True
        Me.LeadStatus.Items.AddRange(New Object() {"Not Verified", "Verified", "Closed"})
        Me.LeadStatus.Location = New System.Drawing.Point(373, 48)
        Me.LeadStatus.Name = "LeadStatus"
        Me.LeadStatus.Size = New System.Drawing.Size(175, 21)
        Me.LeadStatus.TabIndex = 3
        '
        'LeadTime
        '
        Me.LeadTime.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.LeadTime.Location = New System.Drawing.Point(216, 46)
        Me.LeadTime.Name = "LeadTime"
        Me.LeadTime.Size = New System.Drawing.Size(141, 20)
        Me.LeadTime.TabIndex = 2
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(213, 29)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(58, 13)
        Me.Label26.TabIndex = 8
        Me.Label26.Text = "Time/Date"
        '
        'LeadType
        '
        Me.LeadType.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.LeadType.Location = New System.Drawing.Point(94, 48)
        Me.LeadType.Name = "LeadType"
        Me.LeadType.Size = New System.Drawing.Size(106, 20)
        Me.LeadType.TabIndex = 1
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(91, 29)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(31, 13)
        Me.Label27.TabIndex = 6
        Me.Label27.Text = "Type"
        '
        'LeadID
        '
        Me.LeadID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.LeadID.Location = New System.Drawing.Point(6, 48)
        Me.LeadID.Name = "LeadID"
        Me.LeadID.Size = New System.Drawing.Size(70, 20)
        Me.LeadID.TabIndex = 0
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(3, 31)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(71, 13)
        Me.Label28.TabIndex = 4
        Me.Label28.Text = "Lead Number"
        '
        'CircleObject
        '
        Me.CircleObject.Controls.Add(Me.Button2)
        Me.CircleObject.Controls.Add(Me.Label13)
        Me.CircleObject.Controls.Add(Me.CircleLineWidth)
        Me.CircleObject.Controls.Add(Me.Label9)
        Me.CircleObject.Controls.Add(Me.ComboBox1)
        Me.CircleObject.Controls.Add(Me.CircleRadius)
        Me.CircleObject.Controls.Add(Me.CircleDescription)
        Me.CircleObject.Controls.Add(Me.Label8)
        Me.CircleObject.Controls.Add(Me.CircleColor)
        Me.CircleObject.Controls.Add(Me.Label1)
        Me.CircleObject.Controls.Add(Me.CircleLognitudeMin)
        Me.CircleObject.Controls.Add(Me.CircleLatitudeMin)
        Me.CircleObject.Controls.Add(Me.Label2)
        Me.CircleObject.Controls.Add(Me.Label3)
        Me.CircleObject.Controls.Add(Me.CircleLongitudeDeg)
        Me.CircleObject.Controls.Add(Me.Label4)
        Me.CircleObject.Controls.Add(Me.CircleLatitudeDeg)
        Me.CircleObject.Controls.Add(Me.Label5)
        Me.CircleObject.Controls.Add(Me.Label6)
        Me.CircleObject.Controls.Add(Me.CircleName)
        Me.CircleObject.Controls.Add(Me.Label7)
        Me.CircleObject.Location = New System.Drawing.Point(792, 117)
        Me.CircleObject.Name = "CircleObject"
        Me.CircleObject.Size = New System.Drawing.Size(559, 173)
        Me.CircleObject.TabIndex = 56
        Me.CircleObject.TabStop = False
        Me.CircleObject.Text = "Circle Generator"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(218, 144)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(120, 23)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "Enter/Update"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(424, 68)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(75, 13)
        Me.Label13.TabIndex = 33
        Me.Label13.Text = "100 = Opaque"
        '
        'CircleLineWidth
        '
        Me.CircleLineWidth.Location = New System.Drawing.Point(375, 64)
        Me.CircleLineWidth.MaxLength = 3
        Me.CircleLineWidth.Name = "CircleLineWidth"
        Me.CircleLineWidth.Size = New System.Drawing.Size(43, 20)
        Me.CircleLineWidth.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(297, 66)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 13)
        Me.Label9.TabIndex = 32
        Me.Label9.Text = "Transparancy"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"White", "Red", "Yellow", "Blue", "Green"})
        Me.ComboBox1.Location = New System.Drawing.Point(75, 63)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(65, 21)
        Me.ComboBox1.TabIndex = 2
        Me.ComboBox1.Visible = False
        '
        'CircleRadius
        '
        Me.CircleRadius.Location = New System.Drawing.Point(75, 64)
        Me.CircleRadius.MaxLength = 7
        Me.CircleRadius.Name = "CircleRadius"
        Me.CircleRadius.Size = New System.Drawing.Size(65, 20)
        Me.CircleRadius.TabIndex = 2
        '
        'CircleDescription
        '
        Me.CircleDescription.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CircleDescription.Location = New System.Drawing.Point(218, 37)
        Me.CircleDescription.Name = "CircleDescription"
        Me.CircleDescription.Size = New System.Drawing.Size(317, 20)
        Me.CircleDescription.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(215, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 13)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "Description"
        '
        'CircleColor
        '
        Me.CircleColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CircleColor.FormattingEnabled = True
        Me.CircleColor.Items.AddRange(New Object() {"White", "Red", "Yellow", "Blue", "Green"})
        Me.CircleColor.Location = New System.Drawing.Point(218, 65)
        Me.CircleColor.Name = "CircleColor"
        Me.CircleColor.Size = New System.Drawing.Size(56, 21)
        Me.CircleColor.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(165, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Color"
        '
        'CircleLognitudeMin
        '
        Me.CircleLognitudeMin.Location = New System.Drawing.Point(315, 108)
        Me.CircleLognitudeMin.MaxLength = 7
        Me.CircleLognitudeMin.Name = "CircleLognitudeMin"
        Me.CircleLognitudeMin.Size = New System.Drawing.Size(74, 20)
        Me.CircleLognitudeMin.TabIndex = 8
        '
        'CircleLatitudeMin
        '
        Me.CircleLatitudeMin.Location = New System.Drawing.Point(102, 108)
        Me.CircleLatitudeMin.MaxLength = 7
        Me.CircleLatitudeMin.Name = "CircleLatitudeMin"
        Me.CircleLatitudeMin.Size = New System.Drawing.Size(65, 20)
        Me.CircleLatitudeMin.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(312, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Long - Minutes"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(99, 91)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Lat - Minutes"
        '
        'CircleLongitudeDeg
        '
        Me.CircleLongitudeDeg.Location = New System.Drawing.Point(220, 108)
        Me.CircleLongitudeDeg.MaxLength = 10
        Me.CircleLongitudeDeg.Name = "CircleLongitudeDeg"
        Me.CircleLongitudeDeg.Size = New System.Drawing.Size(77, 20)
        Me.CircleLongitudeDeg.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(217, 91)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Long - Degrees"
        '
        'CircleLatitudeDeg
        '
        Me.CircleLatitudeDeg.Location = New System.Drawing.Point(7, 108)
        Me.CircleLatitudeDeg.MaxLength = 10
        Me.CircleLatitudeDeg.Name = "CircleLatitudeDeg"
        Me.CircleLatitudeDeg.Size = New System.Drawing.Size(68, 20)
        Me.CircleLatitudeDeg.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(4, 91)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Lat - Degrees"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 68)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Radius (nm)"
        '
        'CircleName
        '
        Me.CircleName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CircleName.Location = New System.Drawing.Point(7, 37)
        Me.CircleName.Name = "CircleName"
        Me.CircleName.Size = New System.Drawing.Size(202, 20)
        Me.CircleName.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Object Name"
        '
        'GridObject
        '
        Me.GridObject.Controls.Add(Me.Button9)
        Me.GridObject.Controls.Add(Me.GridPOD)
        Me.GridObject.Controls.Add(Me.Label56)
        Me.GridObject.Controls.Add(Me.GridStatus)
        Me.GridObject.Controls.Add(Me.GridChart)
        Me.GridObject.Controls.Add(Me.GridSubs)
        Me.GridObject.Controls.Add(Me.Button7)
        Me.GridObject.Controls.Add(Me.Label58)
        Me.GridObject.Controls.Add(Me.Label60)
        Me.GridObject.Controls.Add(Me.GridNumber)
        Me.GridObject.Controls.Add(Me.Label61)
        Me.GridObject.Controls.Add(Me.Label62)
        Me.GridObject.Location = New System.Drawing.Point(715, 406)
        Me.GridObject.Name = "GridObject"
        Me.GridObject.Size = New System.Drawing.Size(559, 173)
        Me.GridObject.TabIndex = 50
        Me.GridObject.TabStop = False
        Me.GridObject.Text = "Grid Data"
        Me.GridObject.Visible = False
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(349, 146)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(120, 23)
        Me.Button9.TabIndex = 6
        Me.Button9.Text = "Delete"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'GridPOD
        '
        Me.GridPOD.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.GridPOD.Location = New System.Drawing.Point(9, 107)
        Me.GridPOD.Name = "GridPOD"
        Me.GridPOD.Size = New System.Drawing.Size(93, 20)
        Me.GridPOD.TabIndex = 4
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(6, 90)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(30, 13)
        Me.Label56.TabIndex = 20
        Me.Label56.Text = "POD"
        '
        'GridStatus
        '
        Me.GridStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GridStatus.FormattingEnabled = True
        Me.GridStatus.Items.AddRange(New Object() {"Queued", "Scheduled", "Active", "Completed"})
        Me.GridStatus.Location = New System.Drawing.Point(331, 46)
        Me.GridStatus.Name = "GridStatus"
        Me.GridStatus.Size = New System.Drawing.Size(138, 21)
        Me.GridStatus.TabIndex = 3
        '
        'GridChart
        '
        Me.GridChart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GridChart.FormattingEnabled = True
        Me.GridChart.Location = New System.Drawing.Point(7, 45)
        Me.GridChart.Name = "GridChart"
        Me.GridChart.Size = New System.Drawing.Size(60, 21)
        Me.GridChart.Sorted = True
        Me.GridChart.TabIndex = 0
        '
        'GridSubs
        '
        Me.GridSubs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GridSubs.FormattingEnabled = True
        Me.GridSubs.Items.AddRange(New Object() {"All", "A", "B", "C", "D", "A and B", "C and D", "A and C", "B and D"})
        Me.GridSubs.Location = New System.Drawing.Point(206, 46)
        Me.GridSubs.Name = "GridSubs"
        Me.GridSubs.Size = New System.Drawing.Size(104, 21)
        Me.GridSubs.TabIndex = 2
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(141, 144)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(120, 23)
        Me.Button7.TabIndex = 5
        Me.Button7.Text = "Enter/Update"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(335, 29)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(37, 13)
        Me.Label58.TabIndex = 18
        Me.Label58.Text = "Status"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(203, 29)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(53, 13)
        Me.Label60.TabIndex = 8
        Me.Label60.Text = "Sub Grids"
        '
        'GridNumber
        '
        Me.GridNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.GridNumber.Location = New System.Drawing.Point(94, 46)
        Me.GridNumber.Name = "GridNumber"
        Me.GridNumber.Size = New System.Drawing.Size(93, 20)
        Me.GridNumber.TabIndex = 1
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(91, 29)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(66, 13)
        Me.Label61.TabIndex = 6
        Me.Label61.Text = "Grid Number"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(3, 31)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(32, 13)
        Me.Label62.TabIndex = 4
        Me.Label62.Text = "Chart"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.ObjectCircleSelect)
        Me.GroupBox10.Controls.Add(Me.ObjectFlagSelect)
        Me.GroupBox10.Controls.Add(Me.ObjectELTselect)
        Me.GroupBox10.Controls.Add(Me.ObjectLeadSelect)
        Me.GroupBox10.Controls.Add(Me.ObjectGridSelect)
        Me.GroupBox10.Controls.Add(Me.ObjectPhotoSelect)
        Me.GroupBox10.Controls.Add(Me.ObjectRouteSelect)
        Me.GroupBox10.Enabled = False
        Me.GroupBox10.Location = New System.Drawing.Point(12, 137)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(176, 128)
        Me.GroupBox10.TabIndex = 46
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Object Type"
        '
        'ObjectCircleSelect
        '
        Me.ObjectCircleSelect.Location = New System.Drawing.Point(16, 98)
        Me.ObjectCircleSelect.Name = "ObjectCircleSelect"
        Me.ObjectCircleSelect.Size = New System.Drawing.Size(56, 24)
        Me.ObjectCircleSelect.TabIndex = 7
        Me.ObjectCircleSelect.Text = "Circle"
        Me.ObjectCircleSelect.Visible = False
        '
        'ObjectFlagSelect
        '
        Me.ObjectFlagSelect.Location = New System.Drawing.Point(104, 42)
        Me.ObjectFlagSelect.Name = "ObjectFlagSelect"
        Me.ObjectFlagSelect.Size = New System.Drawing.Size(56, 24)
        Me.ObjectFlagSelect.TabIndex = 6
        Me.ObjectFlagSelect.Text = "Pin"
        Me.ObjectFlagSelect.Visible = False
        '
        'ObjectELTselect
        '
        Me.ObjectELTselect.Location = New System.Drawing.Point(16, 70)
        Me.ObjectELTselect.Name = "ObjectELTselect"
        Me.ObjectELTselect.Size = New System.Drawing.Size(56, 24)
        Me.ObjectELTselect.TabIndex = 5
        Me.ObjectELTselect.Text = "ELT"
        Me.ObjectELTselect.Visible = False
        '
        'ObjectLeadSelect
        '
        Me.ObjectLeadSelect.Location = New System.Drawing.Point(104, 70)
        Me.ObjectLeadSelect.Name = "ObjectLeadSelect"
        Me.ObjectLeadSelect.Size = New System.Drawing.Size(56, 24)
        Me.ObjectLeadSelect.TabIndex = 4
        Me.ObjectLeadSelect.Text = "Lead"
        Me.ObjectLeadSelect.Visible = False
        '
        'ObjectGridSelect
        '
        Me.ObjectGridSelect.Location = New System.Drawing.Point(104, 20)
        Me.ObjectGridSelect.Name = "ObjectGridSelect"
        Me.ObjectGridSelect.Size = New System.Drawing.Size(48, 16)
        Me.ObjectGridSelect.TabIndex = 2
        Me.ObjectGridSelect.Text = "Grid"
        '
        'ObjectPhotoSelect
        '
        Me.ObjectPhotoSelect.Location = New System.Drawing.Point(16, 42)
        Me.ObjectPhotoSelect.Name = "ObjectPhotoSelect"
        Me.ObjectPhotoSelect.Size = New System.Drawing.Size(80, 24)
        Me.ObjectPhotoSelect.TabIndex = 1
        Me.ObjectPhotoSelect.Text = "Photo"
        '
        'ObjectRouteSelect
        '
        Me.ObjectRouteSelect.Location = New System.Drawing.Point(16, 20)
        Me.ObjectRouteSelect.Name = "ObjectRouteSelect"
        Me.ObjectRouteSelect.Size = New System.Drawing.Size(64, 16)
        Me.ObjectRouteSelect.TabIndex = 0
        Me.ObjectRouteSelect.Text = "Route"
        '
        'Button8
        '
        Me.Button8.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(414, 610)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(96, 32)
        Me.Button8.TabIndex = 57
        Me.Button8.Text = "Show Map"
        '
        'ModeBox
        '
        Me.ModeBox.Controls.Add(Me.ParentName)
        Me.ModeBox.Controls.Add(Me.tasking)
        Me.ModeBox.Controls.Add(Me.Label11)
        Me.ModeBox.Location = New System.Drawing.Point(15, 79)
        Me.ModeBox.Name = "ModeBox"
        Me.ModeBox.Size = New System.Drawing.Size(180, 57)
        Me.ModeBox.TabIndex = 55
        Me.ModeBox.TabStop = False
        '
        'ParentName
        '
        Me.ParentName.AutoSize = True
        Me.ParentName.Location = New System.Drawing.Point(53, 12)
        Me.ParentName.Name = "ParentName"
        Me.ParentName.Size = New System.Drawing.Size(39, 13)
        Me.ParentName.TabIndex = 37
        Me.ParentName.Text = "Label1"
        Me.ParentName.Visible = False
        '
        'tasking
        '
        Me.tasking.AutoSize = True
        Me.tasking.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tasking.Location = New System.Drawing.Point(6, 25)
        Me.tasking.Name = "tasking"
        Me.tasking.Size = New System.Drawing.Size(63, 18)
        Me.tasking.TabIndex = 36
        Me.tasking.Text = "Tasking"
        Me.tasking.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 13)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "Tasking:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grid
        '
        Me.grid.AllowUserToAddRows = False
        Me.grid.AllowUserToDeleteRows = False
        Me.grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column11})
        Me.grid.Location = New System.Drawing.Point(12, 334)
        Me.grid.MultiSelect = False
        Me.grid.Name = "grid"
        Me.grid.ReadOnly = True
        Me.grid.RowHeadersVisible = False
        Me.grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grid.Size = New System.Drawing.Size(552, 232)
        Me.grid.TabIndex = 49
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Column1.HeaderText = "Object Type"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 90
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column2.HeaderText = "Label"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Column3.HeaderText = "Location"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 73
        '
        'Column11
        '
        Me.Column11.HeaderText = "fid"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.Visible = False
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(17, 569)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(544, 24)
        Me.Label10.TabIndex = 48
        Me.Label10.Text = "To enter a new object, click on the blank row (all previous rows must be complete)" &
    "."
        Me.Label10.Visible = False
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(172, 612)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 32)
        Me.Button1.TabIndex = 47
        Me.Button1.Text = "Close"
        '
        'Label165
        '
        Me.Label165.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label165.Location = New System.Drawing.Point(12, 37)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(574, 39)
        Me.Label165.TabIndex = 45
        Me.Label165.Text = "Use this form to define objects that will appear on the Grid Assist to indicate th" &
    "e location and status of the tasking."
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(782, 24)
        Me.MenuStrip1.TabIndex = 58
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoveSelectedObjectToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'RemoveSelectedObjectToolStripMenuItem
        '
        Me.RemoveSelectedObjectToolStripMenuItem.Name = "RemoveSelectedObjectToolStripMenuItem"
        Me.RemoveSelectedObjectToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.RemoveSelectedObjectToolStripMenuItem.Text = "Remove Selected Object"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'MissionNumber
        '
        Me.MissionNumber.FormattingEnabled = True
        Me.MissionNumber.Location = New System.Drawing.Point(178, 298)
        Me.MissionNumber.Name = "MissionNumber"
        Me.MissionNumber.Size = New System.Drawing.Size(157, 21)
        Me.MissionNumber.TabIndex = 82
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(19, 301)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(153, 13)
        Me.Label14.TabIndex = 83
        Me.Label14.Text = "Associate with Mission Number"
        '
        'TaskingObjects
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(782, 658)
        Me.Controls.Add(Me.MissionNumber)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.PhotoObject)
        Me.Controls.Add(Me.RouteObject)
        Me.Controls.Add(Me.ELTObject)
        Me.Controls.Add(Me.LeadObject)
        Me.Controls.Add(Me.CircleObject)
        Me.Controls.Add(Me.GridObject)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.ModeBox)
        Me.Controls.Add(Me.grid)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label165)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximumSize = New System.Drawing.Size(798, 697)
        Me.MinimumSize = New System.Drawing.Size(798, 697)
        Me.Name = "TaskingObjects"
        Me.Text = "TaskingObjects"
        Me.PhotoObject.ResumeLayout(False)
        Me.PhotoObject.PerformLayout()
        Me.RouteObject.ResumeLayout(False)
        Me.RouteObject.PerformLayout()
        Me.ELTObject.ResumeLayout(False)
        Me.ELTObject.PerformLayout()
        Me.LeadObject.ResumeLayout(False)
        Me.LeadObject.PerformLayout()
        Me.CircleObject.ResumeLayout(False)
        Me.CircleObject.PerformLayout()
        Me.GridObject.ResumeLayout(False)
        Me.GridObject.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.ModeBox.ResumeLayout(False)
        Me.ModeBox.PerformLayout()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
