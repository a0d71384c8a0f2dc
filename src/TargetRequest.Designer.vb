Partial Class TargetRequest
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TargetSelector = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroundResource = New System.Windows.Forms.RadioButton()
        Me.AirResource = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Customerselector = New System.Windows.Forms.ComboBox()
        Me.Phone = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.eMail = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Contact = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Priority = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Desired = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Received = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Other = New System.Windows.Forms.RadioButton()
        Me.impactAssesssment = New System.Windows.Forms.RadioButton()
        Me.Comm = New System.Windows.Forms.RadioButton()
        Me.Transport = New System.Windows.Forms.RadioButton()
        Me.SAR = New System.Windows.Forms.RadioButton()
        Me.Photo = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.accuracy = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.longMinutes = New System.Windows.Forms.TextBox()
        Me.latMinutes = New System.Windows.Forms.TextBox()
        Me.longDegrees = New System.Windows.Forms.TextBox()
        Me.latDegrees = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.GridSection = New System.Windows.Forms.ComboBox()
        Me.GridNumber = New System.Windows.Forms.ComboBox()
        Me.GridChart = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Deliveryinstructions = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.objectiveSelector = New System.Windows.Forms.ComboBox()
        Me.objective = New System.Windows.Forms.TextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateFromCSVListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearFormToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpreadsheetRequirementsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowExistingTargetsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowUpdateCSVAtEndToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearActiveTargetListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateSpreadsheetFormCurrentTargetsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.deliverySelector = New System.Windows.Forms.ComboBox()
        Me.coordinates = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SqlConnection1 = New System.Data.SqlClient.SqlConnection()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SqlDataAdapter1 = New System.Data.SqlClient.SqlDataAdapter()
        Me.SqlInsertCommand1 = New System.Data.SqlClient.SqlCommand()
        Me.SqlSelectCommand1 = New System.Data.SqlClient.SqlCommand()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.fullAddressVal = New System.Windows.Forms.Label()
        Me.zip = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.State = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.City = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Address = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Sector = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MissionNumber = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.targetFID = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(328, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Target Name:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(129, 648)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(136, 23)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Save Target Information"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(630, 648)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Close"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TargetSelector
        '
        Me.TargetSelector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TargetSelector.FormattingEnabled = True
        Me.TargetSelector.Location = New System.Drawing.Point(410, 27)
        Me.TargetSelector.Name = "TargetSelector"
        Me.TargetSelector.Size = New System.Drawing.Size(343, 21)
        Me.TargetSelector.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroundResource)
        Me.GroupBox1.Controls.Add(Me.AirResource)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 66)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(105, 132)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Resource Type"
        '
        'GroundResource
        '
        Me.GroundResource.AutoSize = True
        Me.GroundResource.Enabled = False
        Me.GroundResource.Location = New System.Drawing.Point(22, 87)
        Me.GroundResource.Name = "GroundResource"
        Me.GroundResource.Size = New System.Drawing.Size(60, 17)
        Me.GroundResource.TabIndex = 1
        Me.GroundResource.Text = "Ground"
        Me.GroundResource.UseVisualStyleBackColor = True
        '
        'AirResource
        '
        Me.AirResource.AutoSize = True
        Me.AirResource.Checked = True
        Me.AirResource.Location = New System.Drawing.Point(19, 40)
        Me.AirResource.Name = "AirResource"
        Me.AirResource.Size = New System.Drawing.Size(37, 17)
        Me.AirResource.TabIndex = 0
        Me.AirResource.TabStop = True
        Me.AirResource.Text = "Air"
        Me.AirResource.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Customerselector)
        Me.GroupBox2.Controls.Add(Me.Phone)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.eMail)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Contact)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(132, 127)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(298, 133)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Customer"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Agency"
        Me.Label3.Visible = False
        '
        'Customerselector
        '
        Me.Customerselector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Customerselector.FormattingEnabled = True
        Me.Customerselector.Location = New System.Drawing.Point(69, 18)
        Me.Customerselector.Name = "Customerselector"
        Me.Customerselector.Size = New System.Drawing.Size(223, 21)
        Me.Customerselector.TabIndex = 0
        '
        'Phone
        '
        Me.Phone.Location = New System.Drawing.Point(69, 104)
        Me.Phone.MaxLength = 15
        Me.Phone.Name = "Phone"
        Me.Phone.Size = New System.Drawing.Size(223, 20)
        Me.Phone.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(22, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Phone:"
        '
        'eMail
        '
        Me.eMail.Location = New System.Drawing.Point(69, 78)
        Me.eMail.MaxLength = 50
        Me.eMail.Name = "eMail"
        Me.eMail.Size = New System.Drawing.Size(223, 20)
        Me.eMail.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(29, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "email:"
        '
        'Contact
        '
        Me.Contact.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Contact.Location = New System.Drawing.Point(69, 52)
        Me.Contact.MaxLength = 50
        Me.Contact.Name = "Contact"
        Me.Contact.Size = New System.Drawing.Size(223, 20)
        Me.Contact.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Contact"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Priority)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 200)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(105, 60)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Priority:"
        '
        'Priority
        '
        Me.Priority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Priority.FormattingEnabled = True
        Me.Priority.Items.AddRange(New Object() {"Low", "Medium", "High", "Urgent"})
        Me.Priority.Location = New System.Drawing.Point(8, 20)
        Me.Priority.Name = "Priority"
        Me.Priority.Size = New System.Drawing.Size(85, 21)
        Me.Priority.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Desired)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Received)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Location = New System.Drawing.Point(448, 133)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(305, 108)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Timeframe"
        '
        'Desired
        '
        Me.Desired.Location = New System.Drawing.Point(60, 72)
        Me.Desired.Name = "Desired"
        Me.Desired.Size = New System.Drawing.Size(184, 20)
        Me.Desired.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(19, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Desired:"
        '
        'Received
        '
        Me.Received.Location = New System.Drawing.Point(60, 27)
        Me.Received.Name = "Received"
        Me.Received.Size = New System.Drawing.Size(184, 20)
        Me.Received.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Received:"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Other)
        Me.GroupBox5.Controls.Add(Me.impactAssesssment)
        Me.GroupBox5.Controls.Add(Me.Comm)
        Me.GroupBox5.Controls.Add(Me.Transport)
        Me.GroupBox5.Controls.Add(Me.SAR)
        Me.GroupBox5.Controls.Add(Me.Photo)
        Me.GroupBox5.Location = New System.Drawing.Point(123, 65)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(630, 56)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Tasking Type"
        '
        'Other
        '
        Me.Other.AutoSize = True
        Me.Other.Enabled = False
        Me.Other.Location = New System.Drawing.Point(552, 20)
        Me.Other.Name = "Other"
        Me.Other.Size = New System.Drawing.Size(51, 17)
        Me.Other.TabIndex = 5
        Me.Other.Text = "Other"
        Me.Other.UseVisualStyleBackColor = True
        '
        'impactAssesssment
        '
        Me.impactAssesssment.AutoSize = True
        Me.impactAssesssment.Location = New System.Drawing.Point(406, 20)
        Me.impactAssesssment.Name = "impactAssesssment"
        Me.impactAssesssment.Size = New System.Drawing.Size(116, 17)
        Me.impactAssesssment.TabIndex = 4
        Me.impactAssesssment.Text = "Impact Assessment"
        Me.impactAssesssment.UseVisualStyleBackColor = True
        '
        'Comm
        '
        Me.Comm.AutoSize = True
        Me.Comm.Enabled = False
        Me.Comm.Location = New System.Drawing.Point(313, 20)
        Me.Comm.Name = "Comm"
        Me.Comm.Size = New System.Drawing.Size(54, 17)
        Me.Comm.TabIndex = 3
        Me.Comm.Text = "Comm"
        Me.Comm.UseVisualStyleBackColor = True
        '
        'Transport
        '
        Me.Transport.AutoSize = True
        Me.Transport.Enabled = False
        Me.Transport.Location = New System.Drawing.Point(114, 19)
        Me.Transport.Name = "Transport"
        Me.Transport.Size = New System.Drawing.Size(70, 17)
        Me.Transport.TabIndex = 2
        Me.Transport.Text = "Transport"
        Me.Transport.UseVisualStyleBackColor = True
        '
        'SAR
        '
        Me.SAR.AutoSize = True
        Me.SAR.Location = New System.Drawing.Point(233, 20)
        Me.SAR.Name = "SAR"
        Me.SAR.Size = New System.Drawing.Size(47, 17)
        Me.SAR.TabIndex = 1
        Me.SAR.Text = "SAR"
        Me.SAR.UseVisualStyleBackColor = True
        '
        'Photo
        '
        Me.Photo.AutoSize = True
        Me.Photo.Checked = True
        Me.Photo.Location = New System.Drawing.Point(22, 20)
        Me.Photo.Name = "Photo"
        Me.Photo.Size = New System.Drawing.Size(53, 17)
        Me.Photo.TabIndex = 0
        Me.Photo.TabStop = True
        Me.Photo.Text = "Photo"
        Me.Photo.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Panel1)
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.longMinutes)
        Me.GroupBox6.Controls.Add(Me.latMinutes)
        Me.GroupBox6.Controls.Add(Me.longDegrees)
        Me.GroupBox6.Controls.Add(Me.latDegrees)
        Me.GroupBox6.Controls.Add(Me.Label9)
        Me.GroupBox6.Controls.Add(Me.Label8)
        Me.GroupBox6.Location = New System.Drawing.Point(12, 361)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(285, 146)
        Me.GroupBox6.TabIndex = 6
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Coordinates"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.accuracy)
        Me.Panel1.Location = New System.Drawing.Point(11, 113)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(232, 27)
        Me.Panel1.TabIndex = 16
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(8, 6)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(55, 13)
        Me.Label23.TabIndex = 14
        Me.Label23.Text = "Accuracy:"
        '
        'accuracy
        '
        Me.accuracy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.accuracy.FormattingEnabled = True
        Me.accuracy.Items.AddRange(New Object() {"HIGH", "GEOMETRIC_CENTER", "RANGE_INTERPOLATED", "APPROXIMATE", "NOT VERIFIED"})
        Me.accuracy.Location = New System.Drawing.Point(69, 3)
        Me.accuracy.Name = "accuracy"
        Me.accuracy.Size = New System.Drawing.Size(160, 21)
        Me.accuracy.TabIndex = 15
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(208, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 13)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Minutes"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(96, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(47, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Degrees"
        '
        'longMinutes
        '
        Me.longMinutes.Location = New System.Drawing.Point(193, 73)
        Me.longMinutes.Name = "longMinutes"
        Me.longMinutes.Size = New System.Drawing.Size(86, 20)
        Me.longMinutes.TabIndex = 3
        '
        'latMinutes
        '
        Me.latMinutes.Location = New System.Drawing.Point(193, 31)
        Me.latMinutes.Name = "latMinutes"
        Me.latMinutes.Size = New System.Drawing.Size(85, 20)
        Me.latMinutes.TabIndex = 1
        '
        'longDegrees
        '
        Me.longDegrees.Location = New System.Drawing.Point(62, 73)
        Me.longDegrees.Name = "longDegrees"
        Me.longDegrees.Size = New System.Drawing.Size(108, 20)
        Me.longDegrees.TabIndex = 2
        '
        'latDegrees
        '
        Me.latDegrees.Location = New System.Drawing.Point(62, 31)
        Me.latDegrees.Name = "latDegrees"
        Me.latDegrees.Size = New System.Drawing.Size(108, 20)
        Me.latDegrees.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 73)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(54, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Longitude"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 31)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Latitude:"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.GridSection)
        Me.GroupBox7.Controls.Add(Me.GridNumber)
        Me.GroupBox7.Controls.Add(Me.GridChart)
        Me.GroupBox7.Controls.Add(Me.Label14)
        Me.GroupBox7.Controls.Add(Me.Label15)
        Me.GroupBox7.Controls.Add(Me.Label16)
        Me.GroupBox7.Controls.Add(Me.Label17)
        Me.GroupBox7.Location = New System.Drawing.Point(12, 358)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(285, 146)
        Me.GroupBox7.TabIndex = 20
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "CAP Grid"
        Me.GroupBox7.Visible = False
        '
        'GridSection
        '
        Me.GridSection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GridSection.FormattingEnabled = True
        Me.GridSection.Items.AddRange(New Object() {"A", "B", "C", "D"})
        Me.GridSection.Location = New System.Drawing.Point(198, 54)
        Me.GridSection.Name = "GridSection"
        Me.GridSection.Size = New System.Drawing.Size(65, 21)
        Me.GridSection.TabIndex = 12
        '
        'GridNumber
        '
        Me.GridNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GridNumber.FormattingEnabled = True
        Me.GridNumber.Location = New System.Drawing.Point(125, 54)
        Me.GridNumber.Name = "GridNumber"
        Me.GridNumber.Size = New System.Drawing.Size(58, 21)
        Me.GridNumber.TabIndex = 11
        '
        'GridChart
        '
        Me.GridChart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GridChart.FormattingEnabled = True
        Me.GridChart.Location = New System.Drawing.Point(43, 54)
        Me.GridChart.Name = "GridChart"
        Me.GridChart.Size = New System.Drawing.Size(64, 21)
        Me.GridChart.TabIndex = 10
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(127, 41)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(44, 13)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "Number"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(42, 41)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(32, 13)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Chart"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(197, 38)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(43, 13)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "Section"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(8, 57)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Grid:"
        '
        'Deliveryinstructions
        '
        Me.Deliveryinstructions.AcceptsReturn = True
        Me.Deliveryinstructions.AcceptsTab = True
        Me.Deliveryinstructions.Location = New System.Drawing.Point(312, 418)
        Me.Deliveryinstructions.Multiline = True
        Me.Deliveryinstructions.Name = "Deliveryinstructions"
        Me.Deliveryinstructions.Size = New System.Drawing.Size(441, 89)
        Me.Deliveryinstructions.TabIndex = 7
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(313, 361)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(101, 13)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Delivery instructions"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(17, 529)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(157, 13)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "Standard sortie type instructions"
        '
        'objectiveSelector
        '
        Me.objectiveSelector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.objectiveSelector.FormattingEnabled = True
        Me.objectiveSelector.Location = New System.Drawing.Point(180, 526)
        Me.objectiveSelector.Name = "objectiveSelector"
        Me.objectiveSelector.Size = New System.Drawing.Size(570, 21)
        Me.objectiveSelector.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.objectiveSelector, "Right Click to edit instructions")
        '
        'objective
        '
        Me.objective.AcceptsReturn = True
        Me.objective.AcceptsTab = True
        Me.objective.Location = New System.Drawing.Point(75, 553)
        Me.objective.Multiline = True
        Me.objective.Name = "objective"
        Me.objective.Size = New System.Drawing.Size(675, 89)
        Me.objective.TabIndex = 8
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.OptionsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(784, 24)
        Me.MenuStrip1.TabIndex = 17
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateFromCSVListToolStripMenuItem, Me.ClearFormToolStripMenuItem, Me.SpreadsheetRequirementsToolStripMenuItem, Me.ShowExistingTargetsToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'CreateFromCSVListToolStripMenuItem
        '
        Me.CreateFromCSVListToolStripMenuItem.Name = "CreateFromCSVListToolStripMenuItem"
        Me.CreateFromCSVListToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.CreateFromCSVListToolStripMenuItem.Text = "Create from Spreadsheet"
        '
        'ClearFormToolStripMenuItem
        '
        Me.ClearFormToolStripMenuItem.Name = "ClearFormToolStripMenuItem"
        Me.ClearFormToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.ClearFormToolStripMenuItem.Text = "Clear Form"
        '
        'SpreadsheetRequirementsToolStripMenuItem
        '
        Me.SpreadsheetRequirementsToolStripMenuItem.Name = "SpreadsheetRequirementsToolStripMenuItem"
        Me.SpreadsheetRequirementsToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.SpreadsheetRequirementsToolStripMenuItem.Text = "Spreadsheet Requirements"
        '
        'ShowExistingTargetsToolStripMenuItem
        '
        Me.ShowExistingTargetsToolStripMenuItem.Name = "ShowExistingTargetsToolStripMenuItem"
        Me.ShowExistingTargetsToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.ShowExistingTargetsToolStripMenuItem.Text = "Show existing Targets"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowUpdateCSVAtEndToolStripMenuItem, Me.ClearActiveTargetListToolStripMenuItem, Me.CreateSpreadsheetFormCurrentTargetsToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'ShowUpdateCSVAtEndToolStripMenuItem
        '
        Me.ShowUpdateCSVAtEndToolStripMenuItem.CheckOnClick = True
        Me.ShowUpdateCSVAtEndToolStripMenuItem.Name = "ShowUpdateCSVAtEndToolStripMenuItem"
        Me.ShowUpdateCSVAtEndToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.ShowUpdateCSVAtEndToolStripMenuItem.Text = "Show update CSV at end of spreadsheet import"
        '
        'ClearActiveTargetListToolStripMenuItem
        '
        Me.ClearActiveTargetListToolStripMenuItem.Name = "ClearActiveTargetListToolStripMenuItem"
        Me.ClearActiveTargetListToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.ClearActiveTargetListToolStripMenuItem.Text = "Clear active target list"
        '
        'CreateSpreadsheetFormCurrentTargetsToolStripMenuItem
        '
        Me.CreateSpreadsheetFormCurrentTargetsToolStripMenuItem.Name = "CreateSpreadsheetFormCurrentTargetsToolStripMenuItem"
        Me.CreateSpreadsheetFormCurrentTargetsToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.CreateSpreadsheetFormCurrentTargetsToolStripMenuItem.Text = "Create Spreadsheet form current targets"
        '
        'deliverySelector
        '
        Me.deliverySelector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.deliverySelector.FormattingEnabled = True
        Me.deliverySelector.Location = New System.Drawing.Point(312, 386)
        Me.deliverySelector.Name = "deliverySelector"
        Me.deliverySelector.Size = New System.Drawing.Size(441, 21)
        Me.deliverySelector.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.deliverySelector, "Right Click to Edit instructions")
        '
        'coordinates
        '
        Me.coordinates.AutoSize = True
        Me.coordinates.Location = New System.Drawing.Point(45, 391)
        Me.coordinates.Name = "coordinates"
        Me.coordinates.Size = New System.Drawing.Size(0, 13)
        Me.coordinates.TabIndex = 19
        Me.coordinates.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 3000
        '
        'SqlConnection1
        '
        Me.SqlConnection1.ConnectionString = r.GetSetting("ICS Toolbox", "SQL Server", "WingInfo", "Data Source=db.example,1450;Initial Catalog=16_wingInfo;User Id=<DB_USER>;Password=<DB_PASSWORD>;")
        Me.SqlConnection1.FireInfoMessageEventOnUserErrors = False
        '
        'SqlDataAdapter1
        '
        Me.SqlDataAdapter1.InsertCommand = Me.SqlInsertCommand1
        Me.SqlDataAdapter1.SelectCommand = Me.SqlSelectCommand1
        Me.SqlDataAdapter1.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Targets", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("Name", "Name"), New System.Data.Common.DataColumnMapping("picture", "picture")})})
        '
        'SqlInsertCommand1
        '
        Me.SqlInsertCommand1.CommandText = "INSERT INTO Targets(targetName, photo) VALUES (@Name, @picture); SELECT Name, Pic" &
    "ture FROM Target"
        Me.SqlInsertCommand1.Connection = Me.SqlConnection1
        Me.SqlInsertCommand1.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@Name", System.Data.SqlDbType.NVarChar, 50, "Name"), New System.Data.SqlClient.SqlParameter("@picture", System.Data.SqlDbType.VarBinary, 2147483647, "picture")})
        '
        'SqlSelectCommand1
        '
        Me.SqlSelectCommand1.CommandText = "SELECT targetName, Photo FROM Targets"
        Me.SqlSelectCommand1.Connection = Me.SqlConnection1
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.fullAddressVal)
        Me.GroupBox8.Controls.Add(Me.zip)
        Me.GroupBox8.Controls.Add(Me.Label22)
        Me.GroupBox8.Controls.Add(Me.State)
        Me.GroupBox8.Controls.Add(Me.Label20)
        Me.GroupBox8.Controls.Add(Me.City)
        Me.GroupBox8.Controls.Add(Me.Label18)
        Me.GroupBox8.Controls.Add(Me.Address)
        Me.GroupBox8.Controls.Add(Me.Label19)
        Me.GroupBox8.Location = New System.Drawing.Point(12, 266)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(748, 86)
        Me.GroupBox8.TabIndex = 5
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Address (If Known)"
        '
        'fullAddressVal
        '
        Me.fullAddressVal.AutoSize = True
        Me.fullAddressVal.Location = New System.Drawing.Point(16, 59)
        Me.fullAddressVal.Name = "fullAddressVal"
        Me.fullAddressVal.Size = New System.Drawing.Size(54, 13)
        Me.fullAddressVal.TabIndex = 13
        Me.fullAddressVal.Text = "fillAddress"
        '
        'zip
        '
        Me.zip.Location = New System.Drawing.Point(646, 27)
        Me.zip.Name = "zip"
        Me.zip.Size = New System.Drawing.Size(95, 20)
        Me.zip.TabIndex = 11
        Me.zip.Text = "TextBox1"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(621, 30)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(24, 13)
        Me.Label22.TabIndex = 12
        Me.Label22.Text = "ZIP"
        '
        'State
        '
        Me.State.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.State.Location = New System.Drawing.Point(558, 27)
        Me.State.Name = "State"
        Me.State.Size = New System.Drawing.Size(57, 20)
        Me.State.TabIndex = 9
        Me.State.Text = "STATE"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(520, 30)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(32, 13)
        Me.Label20.TabIndex = 10
        Me.Label20.Text = "State"
        '
        'City
        '
        Me.City.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.City.Location = New System.Drawing.Point(314, 27)
        Me.City.Name = "City"
        Me.City.Size = New System.Drawing.Size(202, 20)
        Me.City.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(283, 27)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(24, 13)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "City"
        '
        'Address
        '
        Me.Address.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Address.Location = New System.Drawing.Point(47, 27)
        Me.Address.Name = "Address"
        Me.Address.Size = New System.Drawing.Size(231, 20)
        Me.Address.TabIndex = 0
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 27)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(35, 13)
        Me.Label19.TabIndex = 6
        Me.Label19.Text = "Street"
        '
        'Sector
        '
        Me.Sector.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Sector.Location = New System.Drawing.Point(529, 247)
        Me.Sector.MaxLength = 50
        Me.Sector.Name = "Sector"
        Me.Sector.Size = New System.Drawing.Size(159, 20)
        Me.Sector.TabIndex = 20
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(475, 247)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(41, 13)
        Me.Label21.TabIndex = 21
        Me.Label21.Text = "Sector:"
        '
        'MissionNumber
        '
        Me.MissionNumber.FormattingEnabled = True
        Me.MissionNumber.Location = New System.Drawing.Point(111, 28)
        Me.MissionNumber.Name = "MissionNumber"
        Me.MissionNumber.Size = New System.Drawing.Size(157, 21)
        Me.MissionNumber.TabIndex = 80
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(19, 30)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(82, 13)
        Me.Label24.TabIndex = 81
        Me.Label24.Text = "Mission Number"
        '
        'targetFID
        '
        Me.targetFID.AutoSize = True
        Me.targetFID.Location = New System.Drawing.Point(326, 649)
        Me.targetFID.Name = "targetFID"
        Me.targetFID.Size = New System.Drawing.Size(51, 13)
        Me.targetFID.TabIndex = 82
        Me.targetFID.Text = "targetFID"
        '
        'TargetRequest
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(784, 672)
        Me.ControlBox = False
        Me.Controls.Add(Me.targetFID)
        Me.Controls.Add(Me.MissionNumber)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Sector)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.coordinates)
        Me.Controls.Add(Me.deliverySelector)
        Me.Controls.Add(Me.objective)
        Me.Controls.Add(Me.objectiveSelector)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Deliveryinstructions)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TargetSelector)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBox7)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximumSize = New System.Drawing.Size(800, 711)
        Me.MinimumSize = New System.Drawing.Size(800, 711)
        Me.Name = "TargetRequest"
        Me.Text = "Target Requests"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
