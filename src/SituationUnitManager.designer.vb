Partial Class SituationUnitManager
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.busy = New System.Windows.Forms.Button()
        Me.GridObject = New System.Windows.Forms.GroupBox()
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
        Me.VehicleObject = New System.Windows.Forms.GroupBox()
        Me.vehType = New System.Windows.Forms.ComboBox()
        Me.callAlias = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.vehLIcense = New System.Windows.Forms.ComboBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.VehLongMin = New System.Windows.Forms.TextBox()
        Me.VehLatMin = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.VehLongDeg = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.VehLatDeg = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.VehAssignment = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.VehStatus = New System.Windows.Forms.ComboBox()
        Me.VehCallSign = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.FlagObject = New System.Windows.Forms.GroupBox()
        Me.FlagDescription = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FlagColor = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.FlagRadius = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.FlagLognitudeMin = New System.Windows.Forms.TextBox()
        Me.FlagLatitudeMin = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.FlagLongitudeDeg = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.FlagLatitudeDeg = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.FlagName = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.grid = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.buttonNewGrid = New System.Windows.Forms.Button()
        Me.BtnFlag = New System.Windows.Forms.Button()
        Me.BtnNewRoute = New System.Windows.Forms.Button()
        Me.BtnNewVehicle = New System.Windows.Forms.Button()
        Me.BtnNewAircraft = New System.Windows.Forms.Button()
        Me.BtnRestorViewpoint = New System.Windows.Forms.Button()
        Me.BtnRefresh = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnableAutoUpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateCloudLocationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewpointToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GooglePause = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearAllObjectsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowCrashLocatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InstallCAPGridsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowPODGridsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InitializeAircraftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LookForNewAircraftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InputSortiePODToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableTopPODGeneratorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RouteSerchGridsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ADSBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SimulatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.AircraftObject = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ACLongMin = New System.Windows.Forms.TextBox()
        Me.ACLatMIn = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ACLongDeg = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.AClatDeg = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ACassignment = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ACstatus = New System.Windows.Forms.ComboBox()
        Me.ACCallsign = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ACtype = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TailNumber = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RouteObject = New System.Windows.Forms.GroupBox()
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
        Me.Label54 = New System.Windows.Forms.Label()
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
        Me.ViewPoint = New System.Windows.Forms.GroupBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.viewLatMin = New System.Windows.Forms.TextBox()
        Me.viewMiles = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.viewLatDeg = New System.Windows.Forms.TextBox()
        Me.viewLongMin = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.viewLongDeg = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.showActive = New System.Windows.Forms.CheckBox()
        Me.showSituation = New System.Windows.Forms.CheckBox()
        Me.showResource = New System.Windows.Forms.CheckBox()
        Me.showPrivate = New System.Windows.Forms.CheckBox()
        Me.showVehResources = New System.Windows.Forms.CheckBox()
        Me.GridObject.SuspendLayout()
        Me.VehicleObject.SuspendLayout()
        Me.FlagObject.SuspendLayout()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.AircraftObject.SuspendLayout()
        Me.RouteObject.SuspendLayout()
        Me.ViewPoint.SuspendLayout()
        Me.SuspendLayout()
        '
        'busy
        '
        Me.busy.BackColor = System.Drawing.Color.LimeGreen
        Me.busy.Location = New System.Drawing.Point(141, 37)
        Me.busy.Name = "busy"
        Me.busy.Size = New System.Drawing.Size(25, 23)
        Me.busy.TabIndex = 54
        Me.busy.UseVisualStyleBackColor = False
        '
        'GridObject
        '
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
        Me.GridObject.Location = New System.Drawing.Point(270, 251)
        Me.GridObject.Name = "GridObject"
        Me.GridObject.Size = New System.Drawing.Size(559, 188)
        Me.GridObject.TabIndex = 47
        Me.GridObject.TabStop = False
        Me.GridObject.Text = "Grid Data"
        Me.GridObject.Visible = False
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
        Me.Button7.Location = New System.Drawing.Point(215, 146)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(180, 23)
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
        'VehicleObject
        '
        Me.VehicleObject.Controls.Add(Me.vehType)
        Me.VehicleObject.Controls.Add(Me.callAlias)
        Me.VehicleObject.Controls.Add(Me.Label27)
        Me.VehicleObject.Controls.Add(Me.vehLIcense)
        Me.VehicleObject.Controls.Add(Me.Button3)
        Me.VehicleObject.Controls.Add(Me.VehLongMin)
        Me.VehicleObject.Controls.Add(Me.VehLatMin)
        Me.VehicleObject.Controls.Add(Me.Label2)
        Me.VehicleObject.Controls.Add(Me.Label12)
        Me.VehicleObject.Controls.Add(Me.VehLongDeg)
        Me.VehicleObject.Controls.Add(Me.Label13)
        Me.VehicleObject.Controls.Add(Me.VehLatDeg)
        Me.VehicleObject.Controls.Add(Me.Label14)
        Me.VehicleObject.Controls.Add(Me.VehAssignment)
        Me.VehicleObject.Controls.Add(Me.Label15)
        Me.VehicleObject.Controls.Add(Me.Label16)
        Me.VehicleObject.Controls.Add(Me.VehStatus)
        Me.VehicleObject.Controls.Add(Me.VehCallSign)
        Me.VehicleObject.Controls.Add(Me.Label17)
        Me.VehicleObject.Controls.Add(Me.Label18)
        Me.VehicleObject.Controls.Add(Me.Label19)
        Me.VehicleObject.Location = New System.Drawing.Point(551, 248)
        Me.VehicleObject.Name = "VehicleObject"
        Me.VehicleObject.Size = New System.Drawing.Size(559, 173)
        Me.VehicleObject.TabIndex = 46
        Me.VehicleObject.TabStop = False
        Me.VehicleObject.Text = "Vehicle Data"
        Me.VehicleObject.Visible = False
        '
        'vehType
        '
        Me.vehType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.vehType.FormattingEnabled = True
        Me.vehType.Items.AddRange(New Object() {"Vehicle", "Dismounted Gnd Team"})
        Me.vehType.Location = New System.Drawing.Point(97, 46)
        Me.vehType.Name = "vehType"
        Me.vehType.Size = New System.Drawing.Size(181, 21)
        Me.vehType.TabIndex = 1
        '
        'callAlias
        '
        Me.callAlias.Location = New System.Drawing.Point(112, 103)
        Me.callAlias.MaxLength = 15
        Me.callAlias.Name = "callAlias"
        Me.callAlias.Size = New System.Drawing.Size(68, 20)
        Me.callAlias.TabIndex = 5
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(109, 86)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(49, 13)
        Me.Label27.TabIndex = 25
        Me.Label27.Text = "Call Alias"
        '
        'vehLIcense
        '
        Me.vehLIcense.FormattingEnabled = True
        Me.vehLIcense.Location = New System.Drawing.Point(6, 44)
        Me.vehLIcense.Name = "vehLIcense"
        Me.vehLIcense.Size = New System.Drawing.Size(85, 21)
        Me.vehLIcense.TabIndex = 0
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(229, 144)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(120, 23)
        Me.Button3.TabIndex = 10
        Me.Button3.Text = "Enter/Update"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'VehLongMin
        '
        Me.VehLongMin.Location = New System.Drawing.Point(461, 103)
        Me.VehLongMin.MaxLength = 7
        Me.VehLongMin.Name = "VehLongMin"
        Me.VehLongMin.Size = New System.Drawing.Size(74, 20)
        Me.VehLongMin.TabIndex = 9
        '
        'VehLatMin
        '
        Me.VehLatMin.Location = New System.Drawing.Point(284, 103)
        Me.VehLatMin.MaxLength = 7
        Me.VehLatMin.Name = "VehLatMin"
        Me.VehLatMin.Size = New System.Drawing.Size(65, 20)
        Me.VehLatMin.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(458, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Long - Minutes"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(281, 86)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(68, 13)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Lat - Minutes"
        '
        'VehLongDeg
        '
        Me.VehLongDeg.Location = New System.Drawing.Point(366, 103)
        Me.VehLongDeg.MaxLength = 3
        Me.VehLongDeg.Name = "VehLongDeg"
        Me.VehLongDeg.Size = New System.Drawing.Size(77, 20)
        Me.VehLongDeg.TabIndex = 8
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(363, 86)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 13)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "Long - Degrees"
        '
        'VehLatDeg
        '
        Me.VehLatDeg.Location = New System.Drawing.Point(204, 103)
        Me.VehLatDeg.MaxLength = 2
        Me.VehLatDeg.Name = "VehLatDeg"
        Me.VehLatDeg.Size = New System.Drawing.Size(68, 20)
        Me.VehLatDeg.TabIndex = 6
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(201, 86)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(71, 13)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "Lat - Degrees"
        '
        'VehAssignment
        '
        Me.VehAssignment.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.VehAssignment.Location = New System.Drawing.Point(6, 103)
        Me.VehAssignment.Name = "VehAssignment"
        Me.VehAssignment.Size = New System.Drawing.Size(93, 20)
        Me.VehAssignment.TabIndex = 4
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 86)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(36, 13)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "Model"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(360, 32)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 13)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "Status:"
        '
        'VehStatus
        '
        Me.VehStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VehStatus.FormattingEnabled = True
        Me.VehStatus.Items.AddRange(New Object() {"Available", "Active", "At Base", "Not Mission Capable"})
        Me.VehStatus.Location = New System.Drawing.Point(363, 48)
        Me.VehStatus.Name = "VehStatus"
        Me.VehStatus.Size = New System.Drawing.Size(175, 21)
        Me.VehStatus.TabIndex = 3
        '
        'VehCallSign
        '
        Me.VehCallSign.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.VehCallSign.Location = New System.Drawing.Point(284, 47)
        Me.VehCallSign.Name = "VehCallSign"
        Me.VehCallSign.Size = New System.Drawing.Size(72, 20)
        Me.VehCallSign.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(284, 31)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(43, 13)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "Callsign"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(126, 31)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(31, 13)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "Type"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(3, 31)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(60, 13)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "License/ID"
        '
        'FlagObject
        '
        Me.FlagObject.Controls.Add(Me.FlagDescription)
        Me.FlagObject.Controls.Add(Me.Label1)
        Me.FlagObject.Controls.Add(Me.FlagColor)
        Me.FlagObject.Controls.Add(Me.Label20)
        Me.FlagObject.Controls.Add(Me.FlagRadius)
        Me.FlagObject.Controls.Add(Me.Button2)
        Me.FlagObject.Controls.Add(Me.FlagLognitudeMin)
        Me.FlagObject.Controls.Add(Me.FlagLatitudeMin)
        Me.FlagObject.Controls.Add(Me.Label21)
        Me.FlagObject.Controls.Add(Me.Label22)
        Me.FlagObject.Controls.Add(Me.FlagLongitudeDeg)
        Me.FlagObject.Controls.Add(Me.Label23)
        Me.FlagObject.Controls.Add(Me.FlagLatitudeDeg)
        Me.FlagObject.Controls.Add(Me.Label24)
        Me.FlagObject.Controls.Add(Me.Label25)
        Me.FlagObject.Controls.Add(Me.FlagName)
        Me.FlagObject.Controls.Add(Me.Label26)
        Me.FlagObject.Location = New System.Drawing.Point(178, 265)
        Me.FlagObject.Name = "FlagObject"
        Me.FlagObject.Size = New System.Drawing.Size(559, 173)
        Me.FlagObject.TabIndex = 53
        Me.FlagObject.TabStop = False
        Me.FlagObject.Text = "Pin Generator"
        Me.FlagObject.Visible = False
        '
        'FlagDescription
        '
        Me.FlagDescription.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FlagDescription.Location = New System.Drawing.Point(218, 37)
        Me.FlagDescription.Name = "FlagDescription"
        Me.FlagDescription.Size = New System.Drawing.Size(317, 20)
        Me.FlagDescription.TabIndex = 29
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(215, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Description"
        '
        'FlagColor
        '
        Me.FlagColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FlagColor.FormattingEnabled = True
        Me.FlagColor.Items.AddRange(New Object() {"White", "Red", "Yellow", "Blue", "Green"})
        Me.FlagColor.Location = New System.Drawing.Point(230, 63)
        Me.FlagColor.Name = "FlagColor"
        Me.FlagColor.Size = New System.Drawing.Size(56, 21)
        Me.FlagColor.TabIndex = 27
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(165, 68)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(54, 13)
        Me.Label20.TabIndex = 26
        Me.Label20.Text = "Flag Color"
        '
        'FlagRadius
        '
        Me.FlagRadius.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FlagRadius.FormattingEnabled = True
        Me.FlagRadius.Items.AddRange(New Object() {"White", "Red", "Yellow", "Blue", "Green"})
        Me.FlagRadius.Location = New System.Drawing.Point(74, 64)
        Me.FlagRadius.Name = "FlagRadius"
        Me.FlagRadius.Size = New System.Drawing.Size(72, 21)
        Me.FlagRadius.TabIndex = 25
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(218, 144)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(120, 23)
        Me.Button2.TabIndex = 22
        Me.Button2.Text = "Enter/Update"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'FlagLognitudeMin
        '
        Me.FlagLognitudeMin.Location = New System.Drawing.Point(315, 108)
        Me.FlagLognitudeMin.MaxLength = 7
        Me.FlagLognitudeMin.Name = "FlagLognitudeMin"
        Me.FlagLognitudeMin.Size = New System.Drawing.Size(74, 20)
        Me.FlagLognitudeMin.TabIndex = 21
        '
        'FlagLatitudeMin
        '
        Me.FlagLatitudeMin.Location = New System.Drawing.Point(102, 108)
        Me.FlagLatitudeMin.MaxLength = 7
        Me.FlagLatitudeMin.Name = "FlagLatitudeMin"
        Me.FlagLatitudeMin.Size = New System.Drawing.Size(65, 20)
        Me.FlagLatitudeMin.TabIndex = 17
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(312, 91)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(77, 13)
        Me.Label21.TabIndex = 20
        Me.Label21.Text = "Long - Minutes"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(99, 91)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(68, 13)
        Me.Label22.TabIndex = 16
        Me.Label22.Text = "Lat - Minutes"
        '
        'FlagLongitudeDeg
        '
        Me.FlagLongitudeDeg.Location = New System.Drawing.Point(220, 108)
        Me.FlagLongitudeDeg.MaxLength = 3
        Me.FlagLongitudeDeg.Name = "FlagLongitudeDeg"
        Me.FlagLongitudeDeg.Size = New System.Drawing.Size(77, 20)
        Me.FlagLongitudeDeg.TabIndex = 19
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(217, 91)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(80, 13)
        Me.Label23.TabIndex = 18
        Me.Label23.Text = "Long - Degrees"
        '
        'FlagLatitudeDeg
        '
        Me.FlagLatitudeDeg.Location = New System.Drawing.Point(7, 108)
        Me.FlagLatitudeDeg.MaxLength = 2
        Me.FlagLatitudeDeg.Name = "FlagLatitudeDeg"
        Me.FlagLatitudeDeg.Size = New System.Drawing.Size(68, 20)
        Me.FlagLatitudeDeg.TabIndex = 15
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(4, 91)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(71, 13)
        Me.Label24.TabIndex = 14
        Me.Label24.Text = "Lat - Degrees"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 68)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(55, 13)
        Me.Label25.TabIndex = 6
        Me.Label25.Text = "Text Color"
        '
        'FlagName
        '
        Me.FlagName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FlagName.Location = New System.Drawing.Point(7, 37)
        Me.FlagName.Name = "FlagName"
        Me.FlagName.Size = New System.Drawing.Size(202, 20)
        Me.FlagName.TabIndex = 5
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(4, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(69, 13)
        Me.Label26.TabIndex = 4
        Me.Label26.Text = "Object Name"
        '
        'grid
        '
        Me.grid.AllowUserToAddRows = False
        Me.grid.AllowUserToDeleteRows = False
        Me.grid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column11, Me.Column4, Me.Column5, Me.Column6})
        Me.grid.Location = New System.Drawing.Point(178, 68)
        Me.grid.MultiSelect = False
        Me.grid.Name = "grid"
        Me.grid.ReadOnly = True
        Me.grid.RowHeadersVisible = False
        Me.grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grid.Size = New System.Drawing.Size(552, 180)
        Me.grid.TabIndex = 52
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
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Column2.HeaderText = "Label"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 58
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column3.HeaderText = "Location"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column11
        '
        Me.Column11.HeaderText = "fid"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.Visible = False
        Me.Column11.Width = 43
        '
        'Column4
        '
        Me.Column4.HeaderText = "Sortie"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 59
        '
        'Column5
        '
        Me.Column5.HeaderText = "Tasking"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 70
        '
        'Column6
        '
        Me.Column6.HeaderText = "Status"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 62
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.buttonNewGrid)
        Me.GroupBox1.Controls.Add(Me.BtnFlag)
        Me.GroupBox1.Controls.Add(Me.BtnNewRoute)
        Me.GroupBox1.Controls.Add(Me.BtnNewVehicle)
        Me.GroupBox1.Controls.Add(Me.BtnNewAircraft)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 144)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(174, 98)
        Me.GroupBox1.TabIndex = 51
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Create New Object"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(19, 59)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(133, 23)
        Me.Button5.TabIndex = 47
        Me.Button5.Text = "Update Asset Location"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(19, 19)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(133, 23)
        Me.Button4.TabIndex = 46
        Me.Button4.Text = "Situation Objects ..."
        Me.Button4.UseVisualStyleBackColor = True
        '
        'buttonNewGrid
        '
        Me.buttonNewGrid.Location = New System.Drawing.Point(34, 186)
        Me.buttonNewGrid.Name = "buttonNewGrid"
        Me.buttonNewGrid.Size = New System.Drawing.Size(35, 23)
        Me.buttonNewGrid.TabIndex = 45
        Me.buttonNewGrid.Text = "Grid"
        Me.buttonNewGrid.UseVisualStyleBackColor = True
        Me.buttonNewGrid.Visible = False
        '
        'BtnFlag
        '
        Me.BtnFlag.Location = New System.Drawing.Point(33, 141)
        Me.BtnFlag.Name = "BtnFlag"
        Me.BtnFlag.Size = New System.Drawing.Size(36, 23)
        Me.BtnFlag.TabIndex = 44
        Me.BtnFlag.Text = "Pin"
        Me.BtnFlag.UseVisualStyleBackColor = True
        Me.BtnFlag.Visible = False
        '
        'BtnNewRoute
        '
        Me.BtnNewRoute.Location = New System.Drawing.Point(33, 97)
        Me.BtnNewRoute.Name = "BtnNewRoute"
        Me.BtnNewRoute.Size = New System.Drawing.Size(36, 23)
        Me.BtnNewRoute.TabIndex = 43
        Me.BtnNewRoute.Text = "Route"
        Me.BtnNewRoute.UseVisualStyleBackColor = True
        Me.BtnNewRoute.Visible = False
        '
        'BtnNewVehicle
        '
        Me.BtnNewVehicle.Location = New System.Drawing.Point(33, 59)
        Me.BtnNewVehicle.Name = "BtnNewVehicle"
        Me.BtnNewVehicle.Size = New System.Drawing.Size(134, 23)
        Me.BtnNewVehicle.TabIndex = 42
        Me.BtnNewVehicle.Text = "Vehicle"
        Me.BtnNewVehicle.UseVisualStyleBackColor = True
        Me.BtnNewVehicle.Visible = False
        '
        'BtnNewAircraft
        '
        Me.BtnNewAircraft.Location = New System.Drawing.Point(33, 19)
        Me.BtnNewAircraft.Name = "BtnNewAircraft"
        Me.BtnNewAircraft.Size = New System.Drawing.Size(134, 23)
        Me.BtnNewAircraft.TabIndex = 41
        Me.BtnNewAircraft.Text = "Aircraft"
        Me.BtnNewAircraft.UseVisualStyleBackColor = True
        Me.BtnNewAircraft.Visible = False
        '
        'BtnRestorViewpoint
        '
        Me.BtnRestorViewpoint.Location = New System.Drawing.Point(2, 69)
        Me.BtnRestorViewpoint.Name = "BtnRestorViewpoint"
        Me.BtnRestorViewpoint.Size = New System.Drawing.Size(134, 23)
        Me.BtnRestorViewpoint.TabIndex = 50
        Me.BtnRestorViewpoint.Text = "Restore Viewpoint"
        Me.BtnRestorViewpoint.UseVisualStyleBackColor = True
        Me.BtnRestorViewpoint.Visible = False
        '
        'BtnRefresh
        '
        Me.BtnRefresh.Location = New System.Drawing.Point(2, 37)
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.Size = New System.Drawing.Size(134, 23)
        Me.BtnRefresh.TabIndex = 49
        Me.BtnRefresh.Text = "Refresh"
        Me.BtnRefresh.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetupToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(784, 24)
        Me.MenuStrip1.TabIndex = 48
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'SetupToolStripMenuItem
        '
        Me.SetupToolStripMenuItem.CheckOnClick = True
        Me.SetupToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnableAutoUpdateToolStripMenuItem, Me.UpdateCloudLocationToolStripMenuItem, Me.ViewpointToolStripMenuItem, Me.GooglePause, Me.ClearAllObjectsToolStripMenuItem, Me.ShowCrashLocatorToolStripMenuItem, Me.InstallCAPGridsToolStripMenuItem, Me.ShowPODGridsToolStripMenuItem, Me.InitializeAircraftToolStripMenuItem, Me.LookForNewAircraftToolStripMenuItem, Me.InputSortiePODToolStripMenuItem, Me.TableTopPODGeneratorToolStripMenuItem, Me.RouteSerchGridsToolStripMenuItem, Me.ADSBToolStripMenuItem, Me.SimulatorToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.SetupToolStripMenuItem.Name = "SetupToolStripMenuItem"
        Me.SetupToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.SetupToolStripMenuItem.Text = "File"
        '
        'EnableAutoUpdateToolStripMenuItem
        '
        Me.EnableAutoUpdateToolStripMenuItem.Checked = True
        Me.EnableAutoUpdateToolStripMenuItem.CheckOnClick = True
        Me.EnableAutoUpdateToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EnableAutoUpdateToolStripMenuItem.Name = "EnableAutoUpdateToolStripMenuItem"
        Me.EnableAutoUpdateToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.EnableAutoUpdateToolStripMenuItem.Text = "Enable Auto Update"
        Me.EnableAutoUpdateToolStripMenuItem.Visible = False
        '
        'UpdateCloudLocationToolStripMenuItem
        '
        Me.UpdateCloudLocationToolStripMenuItem.Name = "UpdateCloudLocationToolStripMenuItem"
        Me.UpdateCloudLocationToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.UpdateCloudLocationToolStripMenuItem.Text = "Update Cloud Location"
        Me.UpdateCloudLocationToolStripMenuItem.Visible = False
        '
        'ViewpointToolStripMenuItem
        '
        Me.ViewpointToolStripMenuItem.Name = "ViewpointToolStripMenuItem"
        Me.ViewpointToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.ViewpointToolStripMenuItem.Text = "Viewpoint"
        Me.ViewpointToolStripMenuItem.Visible = False
        '
        'GooglePause
        '
        Me.GooglePause.Name = "GooglePause"
        Me.GooglePause.Size = New System.Drawing.Size(210, 22)
        Me.GooglePause.Text = "Google Delay Time (3 sec)"
        Me.GooglePause.Visible = False
        '
        'ClearAllObjectsToolStripMenuItem
        '
        Me.ClearAllObjectsToolStripMenuItem.Name = "ClearAllObjectsToolStripMenuItem"
        Me.ClearAllObjectsToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.ClearAllObjectsToolStripMenuItem.Text = "Clear all objects"
        Me.ClearAllObjectsToolStripMenuItem.Visible = False
        '
        'ShowCrashLocatorToolStripMenuItem
        '
        Me.ShowCrashLocatorToolStripMenuItem.Name = "ShowCrashLocatorToolStripMenuItem"
        Me.ShowCrashLocatorToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.ShowCrashLocatorToolStripMenuItem.Text = "Show Crash Locator"
        '
        'InstallCAPGridsToolStripMenuItem
        '
        Me.InstallCAPGridsToolStripMenuItem.Name = "InstallCAPGridsToolStripMenuItem"
        Me.InstallCAPGridsToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.InstallCAPGridsToolStripMenuItem.Text = "Install CAP Grids"
        '
        'ShowPODGridsToolStripMenuItem
        '
        Me.ShowPODGridsToolStripMenuItem.Name = "ShowPODGridsToolStripMenuItem"
        Me.ShowPODGridsToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.ShowPODGridsToolStripMenuItem.Text = "Show POD Grids"
        '
        'InitializeAircraftToolStripMenuItem
        '
        Me.InitializeAircraftToolStripMenuItem.Name = "InitializeAircraftToolStripMenuItem"
        Me.InitializeAircraftToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.InitializeAircraftToolStripMenuItem.Text = "Initialize Aircraft"
        Me.InitializeAircraftToolStripMenuItem.Visible = False
        '
        'LookForNewAircraftToolStripMenuItem
        '
        Me.LookForNewAircraftToolStripMenuItem.Enabled = False
        Me.LookForNewAircraftToolStripMenuItem.Name = "LookForNewAircraftToolStripMenuItem"
        Me.LookForNewAircraftToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.LookForNewAircraftToolStripMenuItem.Text = "Look for New Aircraft"
        '
        'InputSortiePODToolStripMenuItem
        '
        Me.InputSortiePODToolStripMenuItem.Name = "InputSortiePODToolStripMenuItem"
        Me.InputSortiePODToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.InputSortiePODToolStripMenuItem.Text = "Input Sortie POD"
        '
        'TableTopPODGeneratorToolStripMenuItem
        '
        Me.TableTopPODGeneratorToolStripMenuItem.Name = "TableTopPODGeneratorToolStripMenuItem"
        Me.TableTopPODGeneratorToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.TableTopPODGeneratorToolStripMenuItem.Text = "TableTop POD generator"
        '
        'RouteSerchGridsToolStripMenuItem
        '
        Me.RouteSerchGridsToolStripMenuItem.Name = "RouteSerchGridsToolStripMenuItem"
        Me.RouteSerchGridsToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.RouteSerchGridsToolStripMenuItem.Text = "Route Serch Grids"
        '
        'ADSBToolStripMenuItem
        '
        Me.ADSBToolStripMenuItem.Name = "ADSBToolStripMenuItem"
        Me.ADSBToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.ADSBToolStripMenuItem.Text = "ADS-B"
        Me.ADSBToolStripMenuItem.Visible = False
        '
        'SimulatorToolStripMenuItem
        '
        Me.SimulatorToolStripMenuItem.Name = "SimulatorToolStripMenuItem"
        Me.SimulatorToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.SimulatorToolStripMenuItem.Text = "Air Operations"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.AboutToolStripMenuItem.Text = "Manual"
        '
        'Timer1
        '
        Me.Timer1.Interval = 150000
        '
        'AircraftObject
        '
        Me.AircraftObject.Controls.Add(Me.Button1)
        Me.AircraftObject.Controls.Add(Me.ACLongMin)
        Me.AircraftObject.Controls.Add(Me.ACLatMIn)
        Me.AircraftObject.Controls.Add(Me.Label10)
        Me.AircraftObject.Controls.Add(Me.Label9)
        Me.AircraftObject.Controls.Add(Me.ACLongDeg)
        Me.AircraftObject.Controls.Add(Me.Label11)
        Me.AircraftObject.Controls.Add(Me.AClatDeg)
        Me.AircraftObject.Controls.Add(Me.Label8)
        Me.AircraftObject.Controls.Add(Me.ACassignment)
        Me.AircraftObject.Controls.Add(Me.Label7)
        Me.AircraftObject.Controls.Add(Me.Label6)
        Me.AircraftObject.Controls.Add(Me.ACstatus)
        Me.AircraftObject.Controls.Add(Me.ACCallsign)
        Me.AircraftObject.Controls.Add(Me.Label5)
        Me.AircraftObject.Controls.Add(Me.ACtype)
        Me.AircraftObject.Controls.Add(Me.Label4)
        Me.AircraftObject.Controls.Add(Me.TailNumber)
        Me.AircraftObject.Controls.Add(Me.Label3)
        Me.AircraftObject.Location = New System.Drawing.Point(790, 37)
        Me.AircraftObject.Name = "AircraftObject"
        Me.AircraftObject.Size = New System.Drawing.Size(585, 173)
        Me.AircraftObject.TabIndex = 55
        Me.AircraftObject.TabStop = False
        Me.AircraftObject.Text = "Aircraft Data"
        Me.AircraftObject.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(245, 144)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 22
        Me.Button1.Text = "Enter/Update"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ACLongMin
        '
        Me.ACLongMin.Location = New System.Drawing.Point(437, 103)
        Me.ACLongMin.MaxLength = 7
        Me.ACLongMin.Name = "ACLongMin"
        Me.ACLongMin.Size = New System.Drawing.Size(74, 20)
        Me.ACLongMin.TabIndex = 21
        '
        'ACLatMIn
        '
        Me.ACLatMIn.Location = New System.Drawing.Point(224, 103)
        Me.ACLatMIn.MaxLength = 7
        Me.ACLatMIn.Name = "ACLatMIn"
        Me.ACLatMIn.Size = New System.Drawing.Size(65, 20)
        Me.ACLatMIn.TabIndex = 17
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(434, 86)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 13)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Long - Minutes"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(221, 86)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(68, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Lat - Minutes"
        '
        'ACLongDeg
        '
        Me.ACLongDeg.Location = New System.Drawing.Point(342, 103)
        Me.ACLongDeg.MaxLength = 3
        Me.ACLongDeg.Name = "ACLongDeg"
        Me.ACLongDeg.Size = New System.Drawing.Size(77, 20)
        Me.ACLongDeg.TabIndex = 19
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(339, 86)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 13)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Long - Degrees"
        '
        'AClatDeg
        '
        Me.AClatDeg.Location = New System.Drawing.Point(129, 103)
        Me.AClatDeg.MaxLength = 2
        Me.AClatDeg.Name = "AClatDeg"
        Me.AClatDeg.Size = New System.Drawing.Size(68, 20)
        Me.AClatDeg.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(126, 86)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(71, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Lat - Degrees"
        '
        'ACassignment
        '
        Me.ACassignment.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ACassignment.Location = New System.Drawing.Point(6, 103)
        Me.ACassignment.Name = "ACassignment"
        Me.ACassignment.Size = New System.Drawing.Size(93, 20)
        Me.ACassignment.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 86)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Assignment"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(360, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Status:"
        '
        'ACstatus
        '
        Me.ACstatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ACstatus.FormattingEnabled = True
        Me.ACstatus.Items.AddRange(New Object() {"Available", "Active", "At Base", "Not Mission Capable"})
        Me.ACstatus.Location = New System.Drawing.Point(363, 48)
        Me.ACstatus.Name = "ACstatus"
        Me.ACstatus.Size = New System.Drawing.Size(175, 21)
        Me.ACstatus.TabIndex = 10
        '
        'ACCallsign
        '
        Me.ACCallsign.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ACCallsign.Location = New System.Drawing.Point(245, 48)
        Me.ACCallsign.Name = "ACCallsign"
        Me.ACCallsign.Size = New System.Drawing.Size(93, 20)
        Me.ACCallsign.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(242, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Callsign"
        '
        'ACtype
        '
        Me.ACtype.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ACtype.Location = New System.Drawing.Point(129, 48)
        Me.ACtype.Name = "ACtype"
        Me.ACtype.Size = New System.Drawing.Size(93, 20)
        Me.ACtype.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(126, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Type"
        '
        'TailNumber
        '
        Me.TailNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TailNumber.Location = New System.Drawing.Point(6, 48)
        Me.TailNumber.Name = "TailNumber"
        Me.TailNumber.Size = New System.Drawing.Size(93, 20)
        Me.TailNumber.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Tail Number"
        '
        'RouteObject
        '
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
        Me.RouteObject.Controls.Add(Me.Label54)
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
        Me.RouteObject.Location = New System.Drawing.Point(769, 149)
        Me.RouteObject.Name = "RouteObject"
        Me.RouteObject.Size = New System.Drawing.Size(559, 173)
        Me.RouteObject.TabIndex = 56
        Me.RouteObject.TabStop = False
        Me.RouteObject.Text = "Route Data"
        Me.RouteObject.Visible = False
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
        Me.RoutePOD.Location = New System.Drawing.Point(475, 97)
        Me.RoutePOD.MaxLength = 7
        Me.RoutePOD.Name = "RoutePOD"
        Me.RoutePOD.Size = New System.Drawing.Size(65, 20)
        Me.RoutePOD.TabIndex = 11
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(472, 80)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(30, 13)
        Me.Label55.TabIndex = 37
        Me.Label55.Text = "POD"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(13, 146)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(26, 13)
        Me.Label50.TabIndex = 36
        Me.Label50.Text = "End"
        '
        'RouteEndLongMin
        '
        Me.RouteEndLongMin.Location = New System.Drawing.Point(338, 144)
        Me.RouteEndLongMin.MaxLength = 7
        Me.RouteEndLongMin.Name = "RouteEndLongMin"
        Me.RouteEndLongMin.Size = New System.Drawing.Size(74, 20)
        Me.RouteEndLongMin.TabIndex = 10
        '
        'RouteEndLatMin
        '
        Me.RouteEndLatMin.Location = New System.Drawing.Point(155, 143)
        Me.RouteEndLatMin.MaxLength = 7
        Me.RouteEndLatMin.Name = "RouteEndLatMin"
        Me.RouteEndLatMin.Size = New System.Drawing.Size(65, 20)
        Me.RouteEndLatMin.TabIndex = 8
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(335, 127)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(77, 13)
        Me.Label51.TabIndex = 34
        Me.Label51.Text = "Long - Minutes"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(152, 126)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(68, 13)
        Me.Label52.TabIndex = 30
        Me.Label52.Text = "Lat - Minutes"
        '
        'RouteEndLongDeg
        '
        Me.RouteEndLongDeg.Location = New System.Drawing.Point(243, 144)
        Me.RouteEndLongDeg.MaxLength = 3
        Me.RouteEndLongDeg.Name = "RouteEndLongDeg"
        Me.RouteEndLongDeg.Size = New System.Drawing.Size(77, 20)
        Me.RouteEndLongDeg.TabIndex = 9
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(240, 127)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(80, 13)
        Me.Label53.TabIndex = 32
        Me.Label53.Text = "Long - Degrees"
        '
        'RouteEndLatDeg
        '
        Me.RouteEndLatDeg.Location = New System.Drawing.Point(72, 143)
        Me.RouteEndLatDeg.MaxLength = 2
        Me.RouteEndLatDeg.Name = "RouteEndLatDeg"
        Me.RouteEndLatDeg.Size = New System.Drawing.Size(68, 20)
        Me.RouteEndLatDeg.TabIndex = 7
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(69, 126)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(71, 13)
        Me.Label54.TabIndex = 28
        Me.Label54.Text = "Lat - Degrees"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(13, 99)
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
        Me.Button6.Location = New System.Drawing.Point(433, 143)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(120, 23)
        Me.Button6.TabIndex = 12
        Me.Button6.Text = "Enter/Update"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'RouteStartLongMin
        '
        Me.RouteStartLongMin.Location = New System.Drawing.Point(338, 97)
        Me.RouteStartLongMin.MaxLength = 7
        Me.RouteStartLongMin.Name = "RouteStartLongMin"
        Me.RouteStartLongMin.Size = New System.Drawing.Size(74, 20)
        Me.RouteStartLongMin.TabIndex = 6
        '
        'RouteStartLatMin
        '
        Me.RouteStartLatMin.Location = New System.Drawing.Point(155, 96)
        Me.RouteStartLatMin.MaxLength = 7
        Me.RouteStartLatMin.Name = "RouteStartLatMin"
        Me.RouteStartLatMin.Size = New System.Drawing.Size(65, 20)
        Me.RouteStartLatMin.TabIndex = 4
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(335, 80)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(77, 13)
        Me.Label43.TabIndex = 20
        Me.Label43.Text = "Long - Minutes"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(152, 79)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(68, 13)
        Me.Label44.TabIndex = 16
        Me.Label44.Text = "Lat - Minutes"
        '
        'RouteStartLongDeg
        '
        Me.RouteStartLongDeg.Location = New System.Drawing.Point(243, 97)
        Me.RouteStartLongDeg.MaxLength = 3
        Me.RouteStartLongDeg.Name = "RouteStartLongDeg"
        Me.RouteStartLongDeg.Size = New System.Drawing.Size(77, 20)
        Me.RouteStartLongDeg.TabIndex = 5
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(240, 80)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(80, 13)
        Me.Label45.TabIndex = 18
        Me.Label45.Text = "Long - Degrees"
        '
        'RouteStartLatDeg
        '
        Me.RouteStartLatDeg.Location = New System.Drawing.Point(72, 96)
        Me.RouteStartLatDeg.MaxLength = 2
        Me.RouteStartLatDeg.Name = "RouteStartLatDeg"
        Me.RouteStartLatDeg.Size = New System.Drawing.Size(68, 20)
        Me.RouteStartLatDeg.TabIndex = 3
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(69, 79)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(71, 13)
        Me.Label46.TabIndex = 14
        Me.Label46.Text = "Lat - Degrees"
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
        'ViewPoint
        '
        Me.ViewPoint.Controls.Add(Me.Button8)
        Me.ViewPoint.Controls.Add(Me.Label66)
        Me.ViewPoint.Controls.Add(Me.viewLatMin)
        Me.ViewPoint.Controls.Add(Me.viewMiles)
        Me.ViewPoint.Controls.Add(Me.Label64)
        Me.ViewPoint.Controls.Add(Me.Label65)
        Me.ViewPoint.Controls.Add(Me.viewLatDeg)
        Me.ViewPoint.Controls.Add(Me.viewLongMin)
        Me.ViewPoint.Controls.Add(Me.Label63)
        Me.ViewPoint.Controls.Add(Me.viewLongDeg)
        Me.ViewPoint.Controls.Add(Me.Label57)
        Me.ViewPoint.Controls.Add(Me.Label59)
        Me.ViewPoint.Location = New System.Drawing.Point(100, 445)
        Me.ViewPoint.Name = "ViewPoint"
        Me.ViewPoint.Size = New System.Drawing.Size(426, 111)
        Me.ViewPoint.TabIndex = 57
        Me.ViewPoint.TabStop = False
        Me.ViewPoint.Text = "Viewpoint"
        Me.ViewPoint.Visible = False
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(226, 77)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(75, 23)
        Me.Button8.TabIndex = 5
        Me.Button8.Text = "Update"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(76, 87)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(31, 13)
        Me.Label66.TabIndex = 32
        Me.Label66.Text = "Miles"
        '
        'viewLatMin
        '
        Me.viewLatMin.Location = New System.Drawing.Point(106, 44)
        Me.viewLatMin.MaxLength = 7
        Me.viewLatMin.Name = "viewLatMin"
        Me.viewLatMin.Size = New System.Drawing.Size(65, 20)
        Me.viewLatMin.TabIndex = 2
        '
        'viewMiles
        '
        Me.viewMiles.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.viewMiles.Location = New System.Drawing.Point(11, 84)
        Me.viewMiles.Name = "viewMiles"
        Me.viewMiles.Size = New System.Drawing.Size(59, 20)
        Me.viewMiles.TabIndex = 4
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(10, 27)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(71, 13)
        Me.Label64.TabIndex = 22
        Me.Label64.Text = "Lat - Degrees"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(8, 67)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(91, 13)
        Me.Label65.TabIndex = 31
        Me.Label65.Text = "Viewpoint Altitude"
        '
        'viewLatDeg
        '
        Me.viewLatDeg.Location = New System.Drawing.Point(11, 44)
        Me.viewLatDeg.MaxLength = 2
        Me.viewLatDeg.Name = "viewLatDeg"
        Me.viewLatDeg.Size = New System.Drawing.Size(68, 20)
        Me.viewLatDeg.TabIndex = 0
        '
        'viewLongMin
        '
        Me.viewLongMin.Location = New System.Drawing.Point(319, 44)
        Me.viewLongMin.MaxLength = 7
        Me.viewLongMin.Name = "viewLongMin"
        Me.viewLongMin.Size = New System.Drawing.Size(74, 20)
        Me.viewLongMin.TabIndex = 3
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(221, 27)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(80, 13)
        Me.Label63.TabIndex = 26
        Me.Label63.Text = "Long - Degrees"
        '
        'viewLongDeg
        '
        Me.viewLongDeg.Location = New System.Drawing.Point(224, 44)
        Me.viewLongDeg.MaxLength = 3
        Me.viewLongDeg.Name = "viewLongDeg"
        Me.viewLongDeg.Size = New System.Drawing.Size(77, 20)
        Me.viewLongDeg.TabIndex = 27
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(316, 27)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(77, 13)
        Me.Label57.TabIndex = 28
        Me.Label57.Text = "Long - Minutes"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(103, 27)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(68, 13)
        Me.Label59.TabIndex = 24
        Me.Label59.Text = "Lat - Minutes"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(2, 113)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(134, 23)
        Me.Button9.TabIndex = 58
        Me.Button9.Text = "Make Me a Master"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'showActive
        '
        Me.showActive.AutoSize = True
        Me.showActive.Checked = True
        Me.showActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.showActive.Location = New System.Drawing.Point(187, 37)
        Me.showActive.Name = "showActive"
        Me.showActive.Size = New System.Drawing.Size(86, 17)
        Me.showActive.TabIndex = 59
        Me.showActive.Text = "Show Active"
        Me.showActive.UseVisualStyleBackColor = True
        '
        'showSituation
        '
        Me.showSituation.AutoSize = True
        Me.showSituation.Location = New System.Drawing.Point(277, 37)
        Me.showSituation.Name = "showSituation"
        Me.showSituation.Size = New System.Drawing.Size(144, 17)
        Me.showSituation.TabIndex = 60
        Me.showSituation.Text = "Show Situational Objects"
        Me.showSituation.UseVisualStyleBackColor = True
        '
        'showResource
        '
        Me.showResource.AutoSize = True
        Me.showResource.Location = New System.Drawing.Point(427, 37)
        Me.showResource.Name = "showResource"
        Me.showResource.Size = New System.Drawing.Size(143, 17)
        Me.showResource.TabIndex = 61
        Me.showResource.Text = "Show Aircraft Resources"
        Me.showResource.UseVisualStyleBackColor = True
        '
        'showPrivate
        '
        Me.showPrivate.AutoSize = True
        Me.showPrivate.Location = New System.Drawing.Point(633, 60)
        Me.showPrivate.Name = "showPrivate"
        Me.showPrivate.Size = New System.Drawing.Size(128, 17)
        Me.showPrivate.TabIndex = 62
        Me.showPrivate.Text = "Show Private Objects"
        Me.showPrivate.UseVisualStyleBackColor = True
        Me.showPrivate.Visible = False
        '
        'showVehResources
        '
        Me.showVehResources.AutoSize = True
        Me.showVehResources.Location = New System.Drawing.Point(576, 37)
        Me.showVehResources.Name = "showVehResources"
        Me.showVehResources.Size = New System.Drawing.Size(145, 17)
        Me.showVehResources.TabIndex = 62
        Me.showVehResources.Text = "Show Vehicle Resources"
        Me.showVehResources.UseVisualStyleBackColor = True
        '
        'SituationUnitManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.showVehResources)
        Me.Controls.Add(Me.showPrivate)
        Me.Controls.Add(Me.showResource)
        Me.Controls.Add(Me.showSituation)
        Me.Controls.Add(Me.showActive)
        Me.Controls.Add(Me.GridObject)
        Me.Controls.Add(Me.VehicleObject)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.ViewPoint)
        Me.Controls.Add(Me.FlagObject)
        Me.Controls.Add(Me.RouteObject)
        Me.Controls.Add(Me.AircraftObject)
        Me.Controls.Add(Me.busy)
        Me.Controls.Add(Me.grid)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnRestorViewpoint)
        Me.Controls.Add(Me.BtnRefresh)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MaximumSize = New System.Drawing.Size(800, 600)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "SituationUnitManager"
        Me.Text = "SituationUnitManager"
        Me.TopMost = True
        Me.GridObject.ResumeLayout(False)
        Me.GridObject.PerformLayout()
        Me.VehicleObject.ResumeLayout(False)
        Me.VehicleObject.PerformLayout()
        Me.FlagObject.ResumeLayout(False)
        Me.FlagObject.PerformLayout()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.AircraftObject.ResumeLayout(False)
        Me.AircraftObject.PerformLayout()
        Me.RouteObject.ResumeLayout(False)
        Me.RouteObject.PerformLayout()
        Me.ViewPoint.ResumeLayout(False)
        Me.ViewPoint.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
