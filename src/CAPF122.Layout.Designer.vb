Partial Class CAPF122
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.incidentNumber = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.incidentDate = New System.Windows.Forms.Label()
        Me.ID = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.reportedBy = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dateTimeZ = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.organization = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.WingSelector = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.B1 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.B2 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.B3 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.B4 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.B5 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.B6 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.B7 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.B8 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.B9rte = New System.Windows.Forms.RichTextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.B10 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.B901 = New System.Windows.Forms.TextBox()
        Me.B901A = New System.Windows.Forms.TextBox()
        Me.B901B = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.B902 = New System.Windows.Forms.TextBox()
        Me.B902A = New System.Windows.Forms.TextBox()
        Me.B902B = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.B903 = New System.Windows.Forms.TextBox()
        Me.B903A = New System.Windows.Forms.TextBox()
        Me.B903B = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.B904 = New System.Windows.Forms.TextBox()
        Me.B904A = New System.Windows.Forms.TextBox()
        Me.B904B = New System.Windows.Forms.TextBox()
        Me.B905 = New System.Windows.Forms.TextBox()
        Me.B905A = New System.Windows.Forms.TextBox()
        Me.B905B = New System.Windows.Forms.TextBox()
        Me.B906 = New System.Windows.Forms.TextBox()
        Me.B906A = New System.Windows.Forms.TextBox()
        Me.B906B = New System.Windows.Forms.TextBox()
        Me.B907 = New System.Windows.Forms.TextBox()
        Me.B907A = New System.Windows.Forms.TextBox()
        Me.B907B = New System.Windows.Forms.TextBox()
        Me.B908 = New System.Windows.Forms.TextBox()
        Me.B908A = New System.Windows.Forms.TextBox()
        Me.B908B = New System.Windows.Forms.TextBox()
        Me.B909 = New System.Windows.Forms.TextBox()
        Me.B909A = New System.Windows.Forms.TextBox()
        Me.B909B = New System.Windows.Forms.TextBox()
        Me.B910 = New System.Windows.Forms.TextBox()
        Me.B910A = New System.Windows.Forms.TextBox()
        Me.B910B = New System.Windows.Forms.TextBox()
        Me.B911 = New System.Windows.Forms.TextBox()
        Me.B911A = New System.Windows.Forms.TextBox()
        Me.B911B = New System.Windows.Forms.TextBox()
        Me.B912 = New System.Windows.Forms.TextBox()
        Me.B912A = New System.Windows.Forms.TextBox()
        Me.B912B = New System.Windows.Forms.TextBox()
        Me.B913 = New System.Windows.Forms.TextBox()
        Me.B913A = New System.Windows.Forms.TextBox()
        Me.B913B = New System.Windows.Forms.TextBox()
        Me.B914 = New System.Windows.Forms.TextBox()
        Me.B914A = New System.Windows.Forms.TextBox()
        Me.B914B = New System.Windows.Forms.TextBox()
        Me.B915 = New System.Windows.Forms.TextBox()
        Me.B915A = New System.Windows.Forms.TextBox()
        Me.B915B = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.C1A = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.C1B = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.C2 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.C3 = New System.Windows.Forms.RichTextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.D1 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.D2 = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.D2N = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.D2W = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.D3 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.D3B = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.D3D = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.D4 = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.D4A = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.D5A = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.D5B = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.D5C = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.D5D = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.E1 = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.E2 = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.E3 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.E3N = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.E3W = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.E4 = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.E5 = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.E6A = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.E6B = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.E6C = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.F1 = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.F2 = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.F3 = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.F41 = New System.Windows.Forms.RadioButton()
        Me.F42 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.F4A = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.G1 = New System.Windows.Forms.RichTextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(800, 24)
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RefreshToolStripMenuItem, Me.PrintToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(12, 20)
        '
        'RefreshToolStripMenuItem
        '
        Me.RefreshToolStripMenuItem.Name = "RefreshToolStripMenuItem"
        Me.RefreshToolStripMenuItem.Size = New System.Drawing.Size(113, 22)
        Me.RefreshToolStripMenuItem.Text = "Refresh"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(113, 22)
        Me.PrintToolStripMenuItem.Text = "Print"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(113, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(113, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Mission:"
        '
        'incidentNumber
        '
        Me.incidentNumber.AutoSize = True
        Me.incidentNumber.Location = New System.Drawing.Point(110, 32)
        Me.incidentNumber.Name = "incidentNumber"
        Me.incidentNumber.Size = New System.Drawing.Size(0, 13)
        Me.incidentNumber.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(260, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Date:"
        '
        'incidentDate
        '
        Me.incidentDate.AutoSize = True
        Me.incidentDate.Location = New System.Drawing.Point(300, 32)
        Me.incidentDate.Name = "incidentDate"
        Me.incidentDate.Size = New System.Drawing.Size(0, 13)
        Me.incidentDate.TabIndex = 3
        '
        'ID
        '
        Me.ID.AutoSize = True
        Me.ID.Location = New System.Drawing.Point(700, 32)
        Me.ID.Name = "ID"
        Me.ID.Size = New System.Drawing.Size(0, 13)
        Me.ID.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Reported by:"
        '
        'reportedBy
        '
        Me.reportedBy.Location = New System.Drawing.Point(110, 55)
        Me.reportedBy.Name = "reportedBy"
        Me.reportedBy.Size = New System.Drawing.Size(250, 20)
        Me.reportedBy.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(380, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Date/Time Z:"
        '
        'dateTimeZ
        '
        Me.dateTimeZ.Location = New System.Drawing.Point(470, 55)
        Me.dateTimeZ.Name = "dateTimeZ"
        Me.dateTimeZ.Size = New System.Drawing.Size(100, 20)
        Me.dateTimeZ.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 84)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Organization:"
        '
        'organization
        '
        Me.organization.Location = New System.Drawing.Point(110, 81)
        Me.organization.Name = "organization"
        Me.organization.Size = New System.Drawing.Size(250, 20)
        Me.organization.TabIndex = 10
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Location = New System.Drawing.Point(12, 110)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(776, 500)
        Me.TabControl1.TabIndex = 11
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label55)
        Me.TabPage1.Controls.Add(Me.Label58)
        Me.TabPage1.Controls.Add(Me.WingSelector)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.B1)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.B2)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.B3)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.B4)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.B5)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.B6)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.B7)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.B8)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(768, 474)
        Me.TabPage1.TabIndex = 12
        Me.TabPage1.Text = "B. Search"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.Label27)
        Me.TabPage2.Controls.Add(Me.C1A)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.C1B)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(768, 474)
        Me.TabPage2.TabIndex = 13
        Me.TabPage2.Text = "C. Plans"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label29)
        Me.TabPage3.Controls.Add(Me.Label30)
        Me.TabPage3.Controls.Add(Me.D1)
        Me.TabPage3.Controls.Add(Me.Label31)
        Me.TabPage3.Controls.Add(Me.D2)
        Me.TabPage3.Controls.Add(Me.Label32)
        Me.TabPage3.Controls.Add(Me.D2N)
        Me.TabPage3.Controls.Add(Me.Label33)
        Me.TabPage3.Controls.Add(Me.D2W)
        Me.TabPage3.Controls.Add(Me.Label34)
        Me.TabPage3.Controls.Add(Me.D3)
        Me.TabPage3.Controls.Add(Me.Label36)
        Me.TabPage3.Controls.Add(Me.D3B)
        Me.TabPage3.Controls.Add(Me.Label35)
        Me.TabPage3.Controls.Add(Me.D3D)
        Me.TabPage3.Controls.Add(Me.Label37)
        Me.TabPage3.Controls.Add(Me.D4)
        Me.TabPage3.Controls.Add(Me.Label38)
        Me.TabPage3.Controls.Add(Me.D4A)
        Me.TabPage3.Controls.Add(Me.Label39)
        Me.TabPage3.Controls.Add(Me.D5A)
        Me.TabPage3.Controls.Add(Me.Label40)
        Me.TabPage3.Controls.Add(Me.D5B)
        Me.TabPage3.Controls.Add(Me.Label41)
        Me.TabPage3.Controls.Add(Me.D5C)
        Me.TabPage3.Controls.Add(Me.Label42)
        Me.TabPage3.Controls.Add(Me.D5D)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(768, 474)
        Me.TabPage3.TabIndex = 14
        Me.TabPage3.Text = "D. Find"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label52)
        Me.TabPage4.Controls.Add(Me.Label51)
        Me.TabPage4.Controls.Add(Me.E1)
        Me.TabPage4.Controls.Add(Me.Label50)
        Me.TabPage4.Controls.Add(Me.E2)
        Me.TabPage4.Controls.Add(Me.Label47)
        Me.TabPage4.Controls.Add(Me.E3)
        Me.TabPage4.Controls.Add(Me.Label43)
        Me.TabPage4.Controls.Add(Me.E3N)
        Me.TabPage4.Controls.Add(Me.Label54)
        Me.TabPage4.Controls.Add(Me.E3W)
        Me.TabPage4.Controls.Add(Me.Label44)
        Me.TabPage4.Controls.Add(Me.E4)
        Me.TabPage4.Controls.Add(Me.Label49)
        Me.TabPage4.Controls.Add(Me.E5)
        Me.TabPage4.Controls.Add(Me.Label48)
        Me.TabPage4.Controls.Add(Me.E6A)
        Me.TabPage4.Controls.Add(Me.Label45)
        Me.TabPage4.Controls.Add(Me.E6B)
        Me.TabPage4.Controls.Add(Me.Label46)
        Me.TabPage4.Controls.Add(Me.E6C)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(768, 474)
        Me.TabPage4.TabIndex = 15
        Me.TabPage4.Text = "E. Recovery"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label62)
        Me.TabPage5.Controls.Add(Me.Label61)
        Me.TabPage5.Controls.Add(Me.F1)
        Me.TabPage5.Controls.Add(Me.Label60)
        Me.TabPage5.Controls.Add(Me.F2)
        Me.TabPage5.Controls.Add(Me.Label57)
        Me.TabPage5.Controls.Add(Me.F3)
        Me.TabPage5.Controls.Add(Me.GroupBox6)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(768, 474)
        Me.TabPage5.TabIndex = 16
        Me.TabPage5.Text = "F. Saves / closing"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Label53)
        Me.TabPage6.Controls.Add(Me.G1)
        Me.TabPage6.Controls.Add(Me.Button1)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(768, 474)
        Me.TabPage6.TabIndex = 17
        Me.TabPage6.Text = "G. Remarks"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(6, 8)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(148, 13)
        Me.Label55.TabIndex = 18
        Me.Label55.Text = "B. Search activity today"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(180, 8)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(31, 13)
        Me.Label58.TabIndex = 19
        Me.Label58.Text = "Wing:"
        '
        'WingSelector
        '
        Me.WingSelector.FormattingEnabled = True
        Me.WingSelector.Location = New System.Drawing.Point(220, 5)
        Me.WingSelector.Name = "WingSelector"
        Me.WingSelector.Size = New System.Drawing.Size(100, 21)
        Me.WingSelector.TabIndex = 20
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 39)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Launches"
        '
        'B1
        '
        Me.B1.Location = New System.Drawing.Point(220, 36)
        Me.B1.Name = "B1"
        Me.B1.Size = New System.Drawing.Size(100, 20)
        Me.B1.TabIndex = 22
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 65)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 13)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "ELT"
        '
        'B2
        '
        Me.B2.Location = New System.Drawing.Point(220, 62)
        Me.B2.Name = "B2"
        Me.B2.Size = New System.Drawing.Size(100, 20)
        Me.B2.TabIndex = 24
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 91)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 13)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "Aircraft"
        '
        'B3
        '
        Me.B3.Location = New System.Drawing.Point(220, 88)
        Me.B3.Name = "B3"
        Me.B3.Size = New System.Drawing.Size(100, 20)
        Me.B3.TabIndex = 26
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 117)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Sorties"
        '
        'B4
        '
        Me.B4.Location = New System.Drawing.Point(220, 114)
        Me.B4.Name = "B4"
        Me.B4.Size = New System.Drawing.Size(100, 20)
        Me.B4.TabIndex = 28
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 143)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(74, 13)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "Search hours"
        '
        'B5
        '
        Me.B5.Location = New System.Drawing.Point(220, 140)
        Me.B5.Name = "B5"
        Me.B5.Size = New System.Drawing.Size(100, 20)
        Me.B5.TabIndex = 30
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 169)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(86, 13)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "En route hours"
        '
        'B6
        '
        Me.B6.Location = New System.Drawing.Point(220, 166)
        Me.B6.Name = "B6"
        Me.B6.Size = New System.Drawing.Size(100, 20)
        Me.B6.TabIndex = 32
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 195)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(68, 13)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "Total hours"
        '
        'B7
        '
        Me.B7.Location = New System.Drawing.Point(220, 192)
        Me.B7.Name = "B7"
        Me.B7.Size = New System.Drawing.Size(100, 20)
        Me.B7.TabIndex = 34
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 221)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(55, 13)
        Me.Label13.TabIndex = 35
        Me.Label13.Text = "Personnel"
        '
        'B8
        '
        Me.B8.Location = New System.Drawing.Point(220, 218)
        Me.B8.Name = "B8"
        Me.B8.Size = New System.Drawing.Size(100, 20)
        Me.B8.TabIndex = 36
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.B9rte)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 250)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(320, 105)
        Me.GroupBox2.TabIndex = 37
        Me.GroupBox2.Text = "Other (i.e. route search)"
        '
        'B9rte
        '
        Me.B9rte.Location = New System.Drawing.Point(6, 19)
        Me.B9rte.Name = "B9rte"
        Me.B9rte.Size = New System.Drawing.Size(308, 80)
        Me.B9rte.TabIndex = 38
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.B10)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 360)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(320, 105)
        Me.GroupBox3.TabIndex = 39
        Me.GroupBox3.Text = "Significant weather in search area today"
        '
        'B10
        '
        Me.B10.Location = New System.Drawing.Point(6, 19)
        Me.B10.Name = "B10"
        Me.B10.Size = New System.Drawing.Size(308, 80)
        Me.B10.TabIndex = 40
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.B901)
        Me.GroupBox1.Controls.Add(Me.B901A)
        Me.GroupBox1.Controls.Add(Me.B901B)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.B902)
        Me.GroupBox1.Controls.Add(Me.B902A)
        Me.GroupBox1.Controls.Add(Me.B902B)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.B903)
        Me.GroupBox1.Controls.Add(Me.B903A)
        Me.GroupBox1.Controls.Add(Me.B903B)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.B904)
        Me.GroupBox1.Controls.Add(Me.B904A)
        Me.GroupBox1.Controls.Add(Me.B904B)
        Me.GroupBox1.Controls.Add(Me.B905)
        Me.GroupBox1.Controls.Add(Me.B905A)
        Me.GroupBox1.Controls.Add(Me.B905B)
        Me.GroupBox1.Controls.Add(Me.B906)
        Me.GroupBox1.Controls.Add(Me.B906A)
        Me.GroupBox1.Controls.Add(Me.B906B)
        Me.GroupBox1.Controls.Add(Me.B907)
        Me.GroupBox1.Controls.Add(Me.B907A)
        Me.GroupBox1.Controls.Add(Me.B907B)
        Me.GroupBox1.Controls.Add(Me.B908)
        Me.GroupBox1.Controls.Add(Me.B908A)
        Me.GroupBox1.Controls.Add(Me.B908B)
        Me.GroupBox1.Controls.Add(Me.B909)
        Me.GroupBox1.Controls.Add(Me.B909A)
        Me.GroupBox1.Controls.Add(Me.B909B)
        Me.GroupBox1.Controls.Add(Me.B910)
        Me.GroupBox1.Controls.Add(Me.B910A)
        Me.GroupBox1.Controls.Add(Me.B910B)
        Me.GroupBox1.Controls.Add(Me.B911)
        Me.GroupBox1.Controls.Add(Me.B911A)
        Me.GroupBox1.Controls.Add(Me.B911B)
        Me.GroupBox1.Controls.Add(Me.B912)
        Me.GroupBox1.Controls.Add(Me.B912A)
        Me.GroupBox1.Controls.Add(Me.B912B)
        Me.GroupBox1.Controls.Add(Me.B913)
        Me.GroupBox1.Controls.Add(Me.B913A)
        Me.GroupBox1.Controls.Add(Me.B913B)
        Me.GroupBox1.Controls.Add(Me.B914)
        Me.GroupBox1.Controls.Add(Me.B914A)
        Me.GroupBox1.Controls.Add(Me.B914B)
        Me.GroupBox1.Controls.Add(Me.B915)
        Me.GroupBox1.Controls.Add(Me.B915A)
        Me.GroupBox1.Controls.Add(Me.B915B)
        Me.GroupBox1.Location = New System.Drawing.Point(340, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(420, 420)
        Me.GroupBox1.TabIndex = 41
        Me.GroupBox1.Text = "Grids searched (grid CCCnnn, section, POD)"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(24, 13)
        Me.Label14.TabIndex = 42
        Me.Label14.Text = "Grid"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(140, 23)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(20, 13)
        Me.Label15.TabIndex = 43
        Me.Label15.Text = "Sec"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(222, 23)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(20, 13)
        Me.Label16.TabIndex = 44
        Me.Label16.Text = "POD"
        '
        'B901
        '
        Me.B901.Location = New System.Drawing.Point(50, 20)
        Me.B901.Name = "B901"
        Me.B901.Size = New System.Drawing.Size(80, 20)
        Me.B901.TabIndex = 45
        '
        'B901A
        '
        Me.B901A.Location = New System.Drawing.Point(175, 20)
        Me.B901A.Name = "B901A"
        Me.B901A.Size = New System.Drawing.Size(35, 20)
        Me.B901A.TabIndex = 46
        '
        'B901B
        '
        Me.B901B.Location = New System.Drawing.Point(260, 20)
        Me.B901B.Name = "B901B"
        Me.B901B.Size = New System.Drawing.Size(50, 20)
        Me.B901B.TabIndex = 47
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 49)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(24, 13)
        Me.Label19.TabIndex = 48
        Me.Label19.Text = "Grid"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(140, 49)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(20, 13)
        Me.Label18.TabIndex = 49
        Me.Label18.Text = "Sec"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(222, 49)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(20, 13)
        Me.Label17.TabIndex = 50
        Me.Label17.Text = "POD"
        '
        'B902
        '
        Me.B902.Location = New System.Drawing.Point(50, 46)
        Me.B902.Name = "B902"
        Me.B902.Size = New System.Drawing.Size(80, 20)
        Me.B902.TabIndex = 51
        '
        'B902A
        '
        Me.B902A.Location = New System.Drawing.Point(175, 46)
        Me.B902A.Name = "B902A"
        Me.B902A.Size = New System.Drawing.Size(35, 20)
        Me.B902A.TabIndex = 52
        '
        'B902B
        '
        Me.B902B.Location = New System.Drawing.Point(260, 46)
        Me.B902B.Name = "B902B"
        Me.B902B.Size = New System.Drawing.Size(50, 20)
        Me.B902B.TabIndex = 53
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(8, 75)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(24, 13)
        Me.Label22.TabIndex = 54
        Me.Label22.Text = "Grid"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(140, 75)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(20, 13)
        Me.Label21.TabIndex = 55
        Me.Label21.Text = "Sec"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(222, 75)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(20, 13)
        Me.Label20.TabIndex = 56
        Me.Label20.Text = "POD"
        '
        'B903
        '
        Me.B903.Location = New System.Drawing.Point(50, 72)
        Me.B903.Name = "B903"
        Me.B903.Size = New System.Drawing.Size(80, 20)
        Me.B903.TabIndex = 57
        '
        'B903A
        '
        Me.B903A.Location = New System.Drawing.Point(175, 72)
        Me.B903A.Name = "B903A"
        Me.B903A.Size = New System.Drawing.Size(35, 20)
        Me.B903A.TabIndex = 58
        '
        'B903B
        '
        Me.B903B.Location = New System.Drawing.Point(260, 72)
        Me.B903B.Name = "B903B"
        Me.B903B.Size = New System.Drawing.Size(50, 20)
        Me.B903B.TabIndex = 59
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(8, 101)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(24, 13)
        Me.Label25.TabIndex = 60
        Me.Label25.Text = "Grid"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(140, 101)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(20, 13)
        Me.Label24.TabIndex = 61
        Me.Label24.Text = "Sec"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(222, 101)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(20, 13)
        Me.Label23.TabIndex = 62
        Me.Label23.Text = "POD"
        '
        'B904
        '
        Me.B904.Location = New System.Drawing.Point(50, 98)
        Me.B904.Name = "B904"
        Me.B904.Size = New System.Drawing.Size(80, 20)
        Me.B904.TabIndex = 63
        '
        'B904A
        '
        Me.B904A.Location = New System.Drawing.Point(175, 98)
        Me.B904A.Name = "B904A"
        Me.B904A.Size = New System.Drawing.Size(35, 20)
        Me.B904A.TabIndex = 64
        '
        'B904B
        '
        Me.B904B.Location = New System.Drawing.Point(260, 98)
        Me.B904B.Name = "B904B"
        Me.B904B.Size = New System.Drawing.Size(50, 20)
        Me.B904B.TabIndex = 65
        '
        'B905
        '
        Me.B905.Location = New System.Drawing.Point(50, 124)
        Me.B905.Name = "B905"
        Me.B905.Size = New System.Drawing.Size(80, 20)
        Me.B905.TabIndex = 66
        '
        'B905A
        '
        Me.B905A.Location = New System.Drawing.Point(175, 124)
        Me.B905A.Name = "B905A"
        Me.B905A.Size = New System.Drawing.Size(35, 20)
        Me.B905A.TabIndex = 67
        '
        'B905B
        '
        Me.B905B.Location = New System.Drawing.Point(260, 124)
        Me.B905B.Name = "B905B"
        Me.B905B.Size = New System.Drawing.Size(50, 20)
        Me.B905B.TabIndex = 68
        '
        'B906
        '
        Me.B906.Location = New System.Drawing.Point(50, 150)
        Me.B906.Name = "B906"
        Me.B906.Size = New System.Drawing.Size(80, 20)
        Me.B906.TabIndex = 69
        '
        'B906A
        '
        Me.B906A.Location = New System.Drawing.Point(175, 150)
        Me.B906A.Name = "B906A"
        Me.B906A.Size = New System.Drawing.Size(35, 20)
        Me.B906A.TabIndex = 70
        '
        'B906B
        '
        Me.B906B.Location = New System.Drawing.Point(260, 150)
        Me.B906B.Name = "B906B"
        Me.B906B.Size = New System.Drawing.Size(50, 20)
        Me.B906B.TabIndex = 71
        '
        'B907
        '
        Me.B907.Location = New System.Drawing.Point(50, 176)
        Me.B907.Name = "B907"
        Me.B907.Size = New System.Drawing.Size(80, 20)
        Me.B907.TabIndex = 72
        '
        'B907A
        '
        Me.B907A.Location = New System.Drawing.Point(175, 176)
        Me.B907A.Name = "B907A"
        Me.B907A.Size = New System.Drawing.Size(35, 20)
        Me.B907A.TabIndex = 73
        '
        'B907B
        '
        Me.B907B.Location = New System.Drawing.Point(260, 176)
        Me.B907B.Name = "B907B"
        Me.B907B.Size = New System.Drawing.Size(50, 20)
        Me.B907B.TabIndex = 74
        '
        'B908
        '
        Me.B908.Location = New System.Drawing.Point(50, 202)
        Me.B908.Name = "B908"
        Me.B908.Size = New System.Drawing.Size(80, 20)
        Me.B908.TabIndex = 75
        '
        'B908A
        '
        Me.B908A.Location = New System.Drawing.Point(175, 202)
        Me.B908A.Name = "B908A"
        Me.B908A.Size = New System.Drawing.Size(35, 20)
        Me.B908A.TabIndex = 76
        '
        'B908B
        '
        Me.B908B.Location = New System.Drawing.Point(260, 202)
        Me.B908B.Name = "B908B"
        Me.B908B.Size = New System.Drawing.Size(50, 20)
        Me.B908B.TabIndex = 77
        '
        'B909
        '
        Me.B909.Location = New System.Drawing.Point(50, 228)
        Me.B909.Name = "B909"
        Me.B909.Size = New System.Drawing.Size(80, 20)
        Me.B909.TabIndex = 78
        '
        'B909A
        '
        Me.B909A.Location = New System.Drawing.Point(175, 228)
        Me.B909A.Name = "B909A"
        Me.B909A.Size = New System.Drawing.Size(35, 20)
        Me.B909A.TabIndex = 79
        '
        'B909B
        '
        Me.B909B.Location = New System.Drawing.Point(260, 228)
        Me.B909B.Name = "B909B"
        Me.B909B.Size = New System.Drawing.Size(50, 20)
        Me.B909B.TabIndex = 80
        '
        'B910
        '
        Me.B910.Location = New System.Drawing.Point(50, 254)
        Me.B910.Name = "B910"
        Me.B910.Size = New System.Drawing.Size(80, 20)
        Me.B910.TabIndex = 81
        '
        'B910A
        '
        Me.B910A.Location = New System.Drawing.Point(175, 254)
        Me.B910A.Name = "B910A"
        Me.B910A.Size = New System.Drawing.Size(35, 20)
        Me.B910A.TabIndex = 82
        '
        'B910B
        '
        Me.B910B.Location = New System.Drawing.Point(260, 254)
        Me.B910B.Name = "B910B"
        Me.B910B.Size = New System.Drawing.Size(50, 20)
        Me.B910B.TabIndex = 83
        '
        'B911
        '
        Me.B911.Location = New System.Drawing.Point(50, 280)
        Me.B911.Name = "B911"
        Me.B911.Size = New System.Drawing.Size(80, 20)
        Me.B911.TabIndex = 84
        '
        'B911A
        '
        Me.B911A.Location = New System.Drawing.Point(175, 280)
        Me.B911A.Name = "B911A"
        Me.B911A.Size = New System.Drawing.Size(35, 20)
        Me.B911A.TabIndex = 85
        '
        'B911B
        '
        Me.B911B.Location = New System.Drawing.Point(260, 280)
        Me.B911B.Name = "B911B"
        Me.B911B.Size = New System.Drawing.Size(50, 20)
        Me.B911B.TabIndex = 86
        '
        'B912
        '
        Me.B912.Location = New System.Drawing.Point(50, 306)
        Me.B912.Name = "B912"
        Me.B912.Size = New System.Drawing.Size(80, 20)
        Me.B912.TabIndex = 87
        '
        'B912A
        '
        Me.B912A.Location = New System.Drawing.Point(175, 306)
        Me.B912A.Name = "B912A"
        Me.B912A.Size = New System.Drawing.Size(35, 20)
        Me.B912A.TabIndex = 88
        '
        'B912B
        '
        Me.B912B.Location = New System.Drawing.Point(260, 306)
        Me.B912B.Name = "B912B"
        Me.B912B.Size = New System.Drawing.Size(50, 20)
        Me.B912B.TabIndex = 89
        '
        'B913
        '
        Me.B913.Location = New System.Drawing.Point(50, 332)
        Me.B913.Name = "B913"
        Me.B913.Size = New System.Drawing.Size(80, 20)
        Me.B913.TabIndex = 90
        '
        'B913A
        '
        Me.B913A.Location = New System.Drawing.Point(175, 332)
        Me.B913A.Name = "B913A"
        Me.B913A.Size = New System.Drawing.Size(35, 20)
        Me.B913A.TabIndex = 91
        '
        'B913B
        '
        Me.B913B.Location = New System.Drawing.Point(260, 332)
        Me.B913B.Name = "B913B"
        Me.B913B.Size = New System.Drawing.Size(50, 20)
        Me.B913B.TabIndex = 92
        '
        'B914
        '
        Me.B914.Location = New System.Drawing.Point(50, 358)
        Me.B914.Name = "B914"
        Me.B914.Size = New System.Drawing.Size(80, 20)
        Me.B914.TabIndex = 93
        '
        'B914A
        '
        Me.B914A.Location = New System.Drawing.Point(175, 358)
        Me.B914A.Name = "B914A"
        Me.B914A.Size = New System.Drawing.Size(35, 20)
        Me.B914A.TabIndex = 94
        '
        'B914B
        '
        Me.B914B.Location = New System.Drawing.Point(260, 358)
        Me.B914B.Name = "B914B"
        Me.B914B.Size = New System.Drawing.Size(50, 20)
        Me.B914B.TabIndex = 95
        '
        'B915
        '
        Me.B915.Location = New System.Drawing.Point(50, 384)
        Me.B915.Name = "B915"
        Me.B915.Size = New System.Drawing.Size(80, 20)
        Me.B915.TabIndex = 96
        '
        'B915A
        '
        Me.B915A.Location = New System.Drawing.Point(175, 384)
        Me.B915A.Name = "B915A"
        Me.B915A.Size = New System.Drawing.Size(35, 20)
        Me.B915A.TabIndex = 97
        '
        'B915B
        '
        Me.B915B.Location = New System.Drawing.Point(260, 384)
        Me.B915B.Name = "B915B"
        Me.B915B.Size = New System.Drawing.Size(50, 20)
        Me.B915B.TabIndex = 98
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(6, 8)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(130, 13)
        Me.Label28.TabIndex = 99
        Me.Label28.Text = "C. Plans for tomorrow"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 36)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(55, 13)
        Me.Label27.TabIndex = 100
        Me.Label27.Text = "Aircraft:"
        '
        'C1A
        '
        Me.C1A.Location = New System.Drawing.Point(110, 33)
        Me.C1A.Name = "C1A"
        Me.C1A.Size = New System.Drawing.Size(100, 20)
        Me.C1A.TabIndex = 101
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(230, 36)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(62, 13)
        Me.Label26.TabIndex = 102
        Me.Label26.Text = "Personnel:"
        '
        'C1B
        '
        Me.C1B.Location = New System.Drawing.Point(310, 33)
        Me.C1B.Name = "C1B"
        Me.C1B.Size = New System.Drawing.Size(100, 20)
        Me.C1B.TabIndex = 103
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.C2)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 65)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(750, 190)
        Me.GroupBox4.TabIndex = 104
        Me.GroupBox4.Text = "Planned search area"
        '
        'C2
        '
        Me.C2.Location = New System.Drawing.Point(6, 19)
        Me.C2.Name = "C2"
        Me.C2.Size = New System.Drawing.Size(738, 165)
        Me.C2.TabIndex = 105
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.C3)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 265)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(750, 190)
        Me.GroupBox5.TabIndex = 106
        Me.GroupBox5.Text = "Forecasted weather"
        '
        'C3
        '
        Me.C3.Location = New System.Drawing.Point(6, 19)
        Me.C3.Name = "C3"
        Me.C3.Size = New System.Drawing.Size(738, 165)
        Me.C3.TabIndex = 107
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(6, 8)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(43, 13)
        Me.Label29.TabIndex = 108
        Me.Label29.Text = "D. Find"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(6, 39)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(217, 13)
        Me.Label30.TabIndex = 109
        Me.Label30.Text = "Organization locating the objective"
        '
        'D1
        '
        Me.D1.Location = New System.Drawing.Point(230, 36)
        Me.D1.Name = "D1"
        Me.D1.Size = New System.Drawing.Size(300, 20)
        Me.D1.TabIndex = 110
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(6, 65)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(93, 13)
        Me.Label31.TabIndex = 111
        Me.Label31.Text = "Actual location"
        '
        'D2
        '
        Me.D2.Location = New System.Drawing.Point(230, 62)
        Me.D2.Name = "D2"
        Me.D2.Size = New System.Drawing.Size(300, 20)
        Me.D2.TabIndex = 112
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(6, 91)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(62, 13)
        Me.Label32.TabIndex = 113
        Me.Label32.Text = "Latitude N"
        '
        'D2N
        '
        Me.D2N.Location = New System.Drawing.Point(230, 88)
        Me.D2N.Name = "D2N"
        Me.D2N.Size = New System.Drawing.Size(300, 20)
        Me.D2N.TabIndex = 114
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(6, 117)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(68, 13)
        Me.Label33.TabIndex = 115
        Me.Label33.Text = "Longitude W"
        '
        'D2W
        '
        Me.D2W.Location = New System.Drawing.Point(230, 114)
        Me.D2W.Name = "D2W"
        Me.D2W.Size = New System.Drawing.Size(300, 20)
        Me.D2W.TabIndex = 116
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(6, 143)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(99, 13)
        Me.Label34.TabIndex = 117
        Me.Label34.Text = "Time ELT located"
        '
        'D3
        '
        Me.D3.Location = New System.Drawing.Point(230, 140)
        Me.D3.Name = "D3"
        Me.D3.Size = New System.Drawing.Size(300, 20)
        Me.D3.TabIndex = 118
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(6, 169)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(105, 13)
        Me.Label36.TabIndex = 119
        Me.Label36.Text = "ELT coordinates N"
        '
        'D3B
        '
        Me.D3B.Location = New System.Drawing.Point(230, 166)
        Me.D3B.Name = "D3B"
        Me.D3B.Size = New System.Drawing.Size(300, 20)
        Me.D3B.TabIndex = 120
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(6, 195)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(105, 13)
        Me.Label35.TabIndex = 121
        Me.Label35.Text = "ELT coordinates W"
        '
        'D3D
        '
        Me.D3D.Location = New System.Drawing.Point(230, 192)
        Me.D3D.Name = "D3D"
        Me.D3D.Size = New System.Drawing.Size(300, 20)
        Me.D3D.TabIndex = 122
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(6, 221)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(43, 13)
        Me.Label37.TabIndex = 123
        Me.Label37.Text = "Terrain"
        '
        'D4
        '
        Me.D4.Location = New System.Drawing.Point(230, 218)
        Me.D4.Name = "D4"
        Me.D4.Size = New System.Drawing.Size(300, 20)
        Me.D4.TabIndex = 124
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(6, 247)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(93, 13)
        Me.Label38.TabIndex = 125
        Me.Label38.Text = "ELT silenced by"
        '
        'D4A
        '
        Me.D4A.Location = New System.Drawing.Point(230, 244)
        Me.D4A.Name = "D4A"
        Me.D4A.Size = New System.Drawing.Size(300, 20)
        Me.D4A.TabIndex = 126
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(6, 273)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(49, 13)
        Me.Label39.TabIndex = 127
        Me.Label39.Text = "Subjects"
        '
        'D5A
        '
        Me.D5A.Location = New System.Drawing.Point(230, 270)
        Me.D5A.Name = "D5A"
        Me.D5A.Size = New System.Drawing.Size(300, 20)
        Me.D5A.TabIndex = 128
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(6, 299)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(124, 13)
        Me.Label40.TabIndex = 129
        Me.Label40.Text = "Number located alive"
        '
        'D5B
        '
        Me.D5B.Location = New System.Drawing.Point(230, 296)
        Me.D5B.Name = "D5B"
        Me.D5B.Size = New System.Drawing.Size(300, 20)
        Me.D5B.TabIndex = 130
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(6, 325)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(49, 13)
        Me.Label41.TabIndex = 131
        Me.Label41.Text = "Deceased"
        '
        'D5C
        '
        Me.D5C.Location = New System.Drawing.Point(230, 322)
        Me.D5C.Name = "D5C"
        Me.D5C.Size = New System.Drawing.Size(300, 20)
        Me.D5C.TabIndex = 132
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(6, 351)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(43, 13)
        Me.Label42.TabIndex = 133
        Me.Label42.Text = "Missing"
        '
        'D5D
        '
        Me.D5D.Location = New System.Drawing.Point(230, 348)
        Me.D5D.Name = "D5D"
        Me.D5D.Size = New System.Drawing.Size(300, 20)
        Me.D5D.TabIndex = 134
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(6, 8)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(68, 13)
        Me.Label52.TabIndex = 135
        Me.Label52.Text = "E. Recovery"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(6, 39)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(173, 13)
        Me.Label51.TabIndex = 136
        Me.Label51.Text = "Organization making recovery"
        '
        'E1
        '
        Me.E1.Location = New System.Drawing.Point(230, 36)
        Me.E1.Name = "E1"
        Me.E1.Size = New System.Drawing.Size(300, 20)
        Me.E1.TabIndex = 137
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(6, 65)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(43, 13)
        Me.Label50.TabIndex = 138
        Me.Label50.Text = "Began Z"
        '
        'E2
        '
        Me.E2.Location = New System.Drawing.Point(230, 62)
        Me.E2.Name = "E2"
        Me.E2.Size = New System.Drawing.Size(300, 20)
        Me.E2.TabIndex = 139
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(6, 91)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(130, 13)
        Me.Label47.TabIndex = 140
        Me.Label47.Text = "Subjects delivered to"
        '
        'E3
        '
        Me.E3.Location = New System.Drawing.Point(230, 88)
        Me.E3.Name = "E3"
        Me.E3.Size = New System.Drawing.Size(300, 20)
        Me.E3.TabIndex = 141
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(6, 117)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(93, 13)
        Me.Label43.TabIndex = 142
        Me.Label43.Text = "Safe location N"
        '
        'E3N
        '
        Me.E3N.Location = New System.Drawing.Point(230, 114)
        Me.E3N.Name = "E3N"
        Me.E3N.Size = New System.Drawing.Size(300, 20)
        Me.E3N.TabIndex = 143
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(6, 143)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(93, 13)
        Me.Label54.TabIndex = 144
        Me.Label54.Text = "Safe location W"
        '
        'E3W
        '
        Me.E3W.Location = New System.Drawing.Point(230, 140)
        Me.E3W.Name = "E3W"
        Me.E3W.Size = New System.Drawing.Size(300, 20)
        Me.E3W.TabIndex = 145
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(6, 169)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(68, 13)
        Me.Label44.TabIndex = 146
        Me.Label44.Text = "Completed Z"
        '
        'E4
        '
        Me.E4.Location = New System.Drawing.Point(230, 166)
        Me.E4.Name = "E4"
        Me.E4.Size = New System.Drawing.Size(300, 20)
        Me.E4.TabIndex = 147
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(6, 195)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(93, 13)
        Me.Label49.TabIndex = 148
        Me.Label49.Text = "Recovery method"
        '
        'E5
        '
        Me.E5.Location = New System.Drawing.Point(230, 192)
        Me.E5.Name = "E5"
        Me.E5.Size = New System.Drawing.Size(300, 20)
        Me.E5.TabIndex = 149
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(6, 221)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(136, 13)
        Me.Label48.TabIndex = 150
        Me.Label48.Text = "Number recovered alive"
        '
        'E6A
        '
        Me.E6A.Location = New System.Drawing.Point(230, 218)
        Me.E6A.Name = "E6A"
        Me.E6A.Size = New System.Drawing.Size(300, 20)
        Me.E6A.TabIndex = 151
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(6, 247)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(155, 13)
        Me.Label45.TabIndex = 152
        Me.Label45.Text = "Number recovered deceased"
        '
        'E6B
        '
        Me.E6B.Location = New System.Drawing.Point(230, 244)
        Me.E6B.Name = "E6B"
        Me.E6B.Size = New System.Drawing.Size(300, 20)
        Me.E6B.TabIndex = 153
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(6, 273)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(130, 13)
        Me.Label46.TabIndex = 154
        Me.Label46.Text = "Number self recovered"
        '
        'E6C
        '
        Me.E6C.Location = New System.Drawing.Point(230, 270)
        Me.E6C.Name = "E6C"
        Me.E6C.Size = New System.Drawing.Size(300, 20)
        Me.E6C.TabIndex = 155
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(6, 8)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(49, 13)
        Me.Label62.TabIndex = 156
        Me.Label62.Text = "F. Saves"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(6, 39)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(86, 13)
        Me.Label61.TabIndex = 157
        Me.Label61.Text = "Subjects saved"
        '
        'F1
        '
        Me.F1.Location = New System.Drawing.Point(230, 36)
        Me.F1.Name = "F1"
        Me.F1.Size = New System.Drawing.Size(300, 20)
        Me.F1.TabIndex = 158
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(6, 65)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(167, 13)
        Me.Label60.TabIndex = 159
        Me.Label60.Text = "Number of subjects assisted"
        '
        'F2
        '
        Me.F2.Location = New System.Drawing.Point(230, 62)
        Me.F2.Name = "F2"
        Me.F2.Size = New System.Drawing.Size(300, 20)
        Me.F2.TabIndex = 160
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(6, 91)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(186, 13)
        Me.Label57.TabIndex = 161
        Me.Label57.Text = "Organization saves credited to"
        '
        'F3
        '
        Me.F3.Location = New System.Drawing.Point(230, 88)
        Me.F3.Name = "F3"
        Me.F3.Size = New System.Drawing.Size(300, 20)
        Me.F3.TabIndex = 162
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.F41)
        Me.GroupBox6.Controls.Add(Me.F42)
        Me.GroupBox6.Controls.Add(Me.RadioButton1)
        Me.GroupBox6.Controls.Add(Me.Label56)
        Me.GroupBox6.Controls.Add(Me.F4A)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 120)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(524, 80)
        Me.GroupBox6.TabIndex = 163
        Me.GroupBox6.Text = "Mission closing / suspending"
        '
        'F41
        '
        Me.F41.AutoSize = True
        Me.F41.Location = New System.Drawing.Point(10, 22)
        Me.F41.Name = "F41"
        Me.F41.Size = New System.Drawing.Size(65, 17)
        Me.F41.TabIndex = 164
        Me.F41.Text = "Closing"
        Me.F41.UseVisualStyleBackColor = True
        '
        'F42
        '
        Me.F42.AutoSize = True
        Me.F42.Location = New System.Drawing.Point(110, 22)
        Me.F42.Name = "F42"
        Me.F42.Size = New System.Drawing.Size(83, 17)
        Me.F42.TabIndex = 165
        Me.F42.Text = "Suspending"
        Me.F42.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(230, 22)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(63, 17)
        Me.RadioButton1.TabIndex = 166
        Me.RadioButton1.Text = "Neither"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(10, 52)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(93, 13)
        Me.Label56.TabIndex = 167
        Me.Label56.Text = "Time (DDHHMMZ):"
        '
        'F4A
        '
        Me.F4A.Location = New System.Drawing.Point(130, 49)
        Me.F4A.Name = "F4A"
        Me.F4A.Size = New System.Drawing.Size(100, 20)
        Me.F4A.TabIndex = 168
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(6, 8)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(62, 13)
        Me.Label53.TabIndex = 169
        Me.Label53.Text = "G. Remarks"
        '
        'G1
        '
        Me.G1.Location = New System.Drawing.Point(6, 30)
        Me.G1.Name = "G1"
        Me.G1.Size = New System.Drawing.Size(660, 430)
        Me.G1.TabIndex = 170
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(675, 30)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 171
        Me.Button1.Text = "Save"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CAPF122
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 622)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.incidentNumber)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.incidentDate)
        Me.Controls.Add(Me.ID)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.reportedBy)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dateTimeZ)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.organization)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "CAPF122"
        Me.Text = "CAPF 122"
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
