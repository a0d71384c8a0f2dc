Partial Class AssignmentList
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.LO = New System.Windows.Forms.TextBox()
        Me.PIO = New System.Windows.Forms.TextBox()
        Me.SO = New System.Windows.Forms.TextBox()
        Me.ICD = New System.Windows.Forms.TextBox()
        Me.UC2 = New System.Windows.Forms.TextBox()
        Me.UC1 = New System.Windows.Forms.TextBox()
        Me.IC = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.UC2Label = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.UC1Label = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pList = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.pList1 = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.AR6 = New System.Windows.Forms.TextBox()
        Me.AR5 = New System.Windows.Forms.TextBox()
        Me.AR6label = New System.Windows.Forms.TextBox()
        Me.AR5label = New System.Windows.Forms.TextBox()
        Me.AR4 = New System.Windows.Forms.TextBox()
        Me.AR3 = New System.Windows.Forms.TextBox()
        Me.AR4label = New System.Windows.Forms.TextBox()
        Me.AR3label = New System.Windows.Forms.TextBox()
        Me.AR2 = New System.Windows.Forms.TextBox()
        Me.AR1 = New System.Windows.Forms.TextBox()
        Me.AR2label = New System.Windows.Forms.TextBox()
        Me.AR1label = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TS4 = New System.Windows.Forms.TextBox()
        Me.TS3 = New System.Windows.Forms.TextBox()
        Me.TS2 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TS1 = New System.Windows.Forms.TextBox()
        Me.pList2 = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.DMU = New System.Windows.Forms.TextBox()
        Me.DU = New System.Windows.Forms.TextBox()
        Me.SU = New System.Windows.Forms.TextBox()
        Me.RU = New System.Windows.Forms.TextBox()
        Me.TS4label = New System.Windows.Forms.TextBox()
        Me.DPSC = New System.Windows.Forms.TextBox()
        Me.PSC = New System.Windows.Forms.TextBox()
        Me.TS3label = New System.Windows.Forms.TextBox()
        Me.TS2label = New System.Windows.Forms.TextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.SB2label = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.SB1label = New System.Windows.Forms.TextBox()
        Me.SB2FU = New System.Windows.Forms.TextBox()
        Me.SB2MU = New System.Windows.Forms.TextBox()
        Me.SB2COM = New System.Windows.Forms.TextBox()
        Me.SB2DIR = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.SB1GU = New System.Windows.Forms.TextBox()
        Me.SB1FU = New System.Windows.Forms.TextBox()
        Me.SB1SU = New System.Windows.Forms.TextBox()
        Me.SB1DIR = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.DLSC = New System.Windows.Forms.TextBox()
        Me.LSC = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.pList3 = New System.Windows.Forms.ComboBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.AODB2 = New System.Windows.Forms.TextBox()
        Me.AODB2label = New System.Windows.Forms.TextBox()
        Me.AOBD1 = New System.Windows.Forms.TextBox()
        Me.AOBD1label = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.AOBD = New System.Windows.Forms.TextBox()
        Me.DG15 = New System.Windows.Forms.TextBox()
        Me.DG15label = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.DG14 = New System.Windows.Forms.TextBox()
        Me.DG14label = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.DG13 = New System.Windows.Forms.TextBox()
        Me.DG13label = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.DG12 = New System.Windows.Forms.TextBox()
        Me.DG12label = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.DG11 = New System.Windows.Forms.TextBox()
        Me.DG11label = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.DOBD3 = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.OPB3label = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.OBD3 = New System.Windows.Forms.TextBox()
        Me.DG10 = New System.Windows.Forms.TextBox()
        Me.DG10label = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.DG9 = New System.Windows.Forms.TextBox()
        Me.DG9label = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.DG8 = New System.Windows.Forms.TextBox()
        Me.DG8label = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.DG7 = New System.Windows.Forms.TextBox()
        Me.DG7label = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.DG6 = New System.Windows.Forms.TextBox()
        Me.DG6label = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.DOBD2 = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.OPB2label = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.ODB2 = New System.Windows.Forms.TextBox()
        Me.DG5 = New System.Windows.Forms.TextBox()
        Me.DG5label = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.DG4 = New System.Windows.Forms.TextBox()
        Me.DG4label = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.DG3 = New System.Windows.Forms.TextBox()
        Me.DG3label = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.DG2 = New System.Windows.Forms.TextBox()
        Me.DG2label = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.DG1 = New System.Windows.Forms.TextBox()
        Me.DG1label = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.DODB1 = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.STGM = New System.Windows.Forms.TextBox()
        Me.OSCP1 = New System.Windows.Forms.TextBox()
        Me.OSCP1label = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.OPB1label = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.OBD1 = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.DOSC = New System.Windows.Forms.TextBox()
        Me.OSC = New System.Windows.Forms.TextBox()
        Me.pList4 = New System.Windows.Forms.ComboBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.CU = New System.Windows.Forms.TextBox()
        Me.CCU = New System.Windows.Forms.TextBox()
        Me.PU = New System.Windows.Forms.TextBox()
        Me.TU = New System.Windows.Forms.TextBox()
        Me.DFASC = New System.Windows.Forms.TextBox()
        Me.FASC = New System.Windows.Forms.TextBox()
        Me.pList5 = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintICS203ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.PeriodSelector = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ICPname = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(52, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Incident:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(106, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Label2"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(312, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(123, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Operational Period From:"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Location = New System.Drawing.Point(55, 91)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1134, 580)
        Me.TabControl1.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.LO)
        Me.TabPage1.Controls.Add(Me.PIO)
        Me.TabPage1.Controls.Add(Me.SO)
        Me.TabPage1.Controls.Add(Me.ICD)
        Me.TabPage1.Controls.Add(Me.UC2)
        Me.TabPage1.Controls.Add(Me.UC1)
        Me.TabPage1.Controls.Add(Me.IC)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.UC2Label)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.UC1Label)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.pList)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1126, 554)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Incident Commander & Command Staff"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'LO
        '
        Me.LO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LO.Location = New System.Drawing.Point(188, 319)
        Me.LO.Name = "LO"
        Me.LO.ReadOnly = True
        Me.LO.Size = New System.Drawing.Size(216, 22)
        Me.LO.TabIndex = 23
        '
        'PIO
        '
        Me.PIO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PIO.Location = New System.Drawing.Point(188, 264)
        Me.PIO.Name = "PIO"
        Me.PIO.ReadOnly = True
        Me.PIO.Size = New System.Drawing.Size(216, 22)
        Me.PIO.TabIndex = 22
        '
        'SO
        '
        Me.SO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SO.Location = New System.Drawing.Point(188, 219)
        Me.SO.Name = "SO"
        Me.SO.ReadOnly = True
        Me.SO.Size = New System.Drawing.Size(216, 22)
        Me.SO.TabIndex = 21
        '
        'ICD
        '
        Me.ICD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ICD.Location = New System.Drawing.Point(188, 166)
        Me.ICD.Name = "ICD"
        Me.ICD.ReadOnly = True
        Me.ICD.Size = New System.Drawing.Size(216, 22)
        Me.ICD.TabIndex = 20
        '
        'UC2
        '
        Me.UC2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UC2.Location = New System.Drawing.Point(188, 115)
        Me.UC2.Name = "UC2"
        Me.UC2.ReadOnly = True
        Me.UC2.Size = New System.Drawing.Size(216, 22)
        Me.UC2.TabIndex = 19
        '
        'UC1
        '
        Me.UC1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UC1.Location = New System.Drawing.Point(188, 67)
        Me.UC1.Name = "UC1"
        Me.UC1.ReadOnly = True
        Me.UC1.Size = New System.Drawing.Size(216, 22)
        Me.UC1.TabIndex = 18
        '
        'IC
        '
        Me.IC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IC.Location = New System.Drawing.Point(188, 25)
        Me.IC.Name = "IC"
        Me.IC.ReadOnly = True
        Me.IC.Size = New System.Drawing.Size(216, 22)
        Me.IC.TabIndex = 17
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(91, 328)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 13)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "Liaison Officer:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(74, 269)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(94, 13)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "Public Info Officer:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(94, 224)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(74, 13)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Safety Officer:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(124, 175)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Deputy:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UC2Label
        '
        Me.UC2Label.Location = New System.Drawing.Point(68, 118)
        Me.UC2Label.Name = "UC2Label"
        Me.UC2Label.Size = New System.Drawing.Size(100, 20)
        Me.UC2Label.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(36, 124)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(25, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "UC:"
        '
        'UC1Label
        '
        Me.UC1Label.Location = New System.Drawing.Point(68, 70)
        Me.UC1Label.Name = "UC1Label"
        Me.UC1Label.Size = New System.Drawing.Size(100, 20)
        Me.UC1Label.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(36, 76)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(25, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "UC:"
        '
        'pList
        '
        Me.pList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pList.FormattingEnabled = True
        Me.pList.Items.AddRange(New Object() {"", "adrian", "Bruno", "Cedric", "delphine", "Elsa", "fenna", "Gustav", "Hilde", "Igor", "Jorge", "Knut", "leon"})
        Me.pList.Location = New System.Drawing.Point(39, 400)
        Me.pList.Name = "pList"
        Me.pList.Size = New System.Drawing.Size(216, 24)
        Me.pList.Sorted = True
        Me.pList.TabIndex = 2
        Me.pList.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(36, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(107, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Incident Commander:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.pList1)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.AR6)
        Me.TabPage2.Controls.Add(Me.AR5)
        Me.TabPage2.Controls.Add(Me.AR6label)
        Me.TabPage2.Controls.Add(Me.AR5label)
        Me.TabPage2.Controls.Add(Me.AR4)
        Me.TabPage2.Controls.Add(Me.AR3)
        Me.TabPage2.Controls.Add(Me.AR4label)
        Me.TabPage2.Controls.Add(Me.AR3label)
        Me.TabPage2.Controls.Add(Me.AR2)
        Me.TabPage2.Controls.Add(Me.AR1)
        Me.TabPage2.Controls.Add(Me.AR2label)
        Me.TabPage2.Controls.Add(Me.AR1label)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1126, 554)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Agency/Organization Representatives"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'pList1
        '
        Me.pList1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pList1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pList1.FormattingEnabled = True
        Me.pList1.Items.AddRange(New Object() {"", "adrian", "Bruno", "Cedric", "delphine", "Elsa", "fenna", "Gustav", "Hilde", "Igor", "Jorge", "Knut", "leon"})
        Me.pList1.Location = New System.Drawing.Point(141, 399)
        Me.pList1.Name = "pList1"
        Me.pList1.Size = New System.Drawing.Size(216, 24)
        Me.pList1.Sorted = True
        Me.pList1.TabIndex = 40
        Me.pList1.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(344, 60)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(110, 13)
        Me.Label21.TabIndex = 39
        Me.Label21.Text = "Representative Name"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(138, 60)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(107, 13)
        Me.Label20.TabIndex = 38
        Me.Label20.Text = "Agency/Organization"
        '
        'AR6
        '
        Me.AR6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AR6.Location = New System.Drawing.Point(347, 330)
        Me.AR6.Name = "AR6"
        Me.AR6.ReadOnly = True
        Me.AR6.Size = New System.Drawing.Size(216, 22)
        Me.AR6.TabIndex = 37
        '
        'AR5
        '
        Me.AR5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AR5.Location = New System.Drawing.Point(347, 282)
        Me.AR5.Name = "AR5"
        Me.AR5.ReadOnly = True
        Me.AR5.Size = New System.Drawing.Size(216, 22)
        Me.AR5.TabIndex = 36
        '
        'AR6label
        '
        Me.AR6label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AR6label.Location = New System.Drawing.Point(141, 333)
        Me.AR6label.Name = "AR6label"
        Me.AR6label.Size = New System.Drawing.Size(186, 20)
        Me.AR6label.TabIndex = 35
        '
        'AR5label
        '
        Me.AR5label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AR5label.Location = New System.Drawing.Point(141, 285)
        Me.AR5label.Name = "AR5label"
        Me.AR5label.Size = New System.Drawing.Size(186, 20)
        Me.AR5label.TabIndex = 33
        '
        'AR4
        '
        Me.AR4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AR4.Location = New System.Drawing.Point(347, 238)
        Me.AR4.Name = "AR4"
        Me.AR4.ReadOnly = True
        Me.AR4.Size = New System.Drawing.Size(216, 22)
        Me.AR4.TabIndex = 31
        '
        'AR3
        '
        Me.AR3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AR3.Location = New System.Drawing.Point(347, 190)
        Me.AR3.Name = "AR3"
        Me.AR3.ReadOnly = True
        Me.AR3.Size = New System.Drawing.Size(216, 22)
        Me.AR3.TabIndex = 30
        '
        'AR4label
        '
        Me.AR4label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AR4label.Location = New System.Drawing.Point(141, 241)
        Me.AR4label.Name = "AR4label"
        Me.AR4label.Size = New System.Drawing.Size(186, 20)
        Me.AR4label.TabIndex = 29
        '
        'AR3label
        '
        Me.AR3label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AR3label.Location = New System.Drawing.Point(141, 193)
        Me.AR3label.Name = "AR3label"
        Me.AR3label.Size = New System.Drawing.Size(186, 20)
        Me.AR3label.TabIndex = 27
        '
        'AR2
        '
        Me.AR2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AR2.Location = New System.Drawing.Point(347, 141)
        Me.AR2.Name = "AR2"
        Me.AR2.ReadOnly = True
        Me.AR2.Size = New System.Drawing.Size(216, 22)
        Me.AR2.TabIndex = 25
        '
        'AR1
        '
        Me.AR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AR1.Location = New System.Drawing.Point(347, 93)
        Me.AR1.Name = "AR1"
        Me.AR1.ReadOnly = True
        Me.AR1.Size = New System.Drawing.Size(216, 22)
        Me.AR1.TabIndex = 24
        '
        'AR2label
        '
        Me.AR2label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AR2label.Location = New System.Drawing.Point(141, 144)
        Me.AR2label.Name = "AR2label"
        Me.AR2label.Size = New System.Drawing.Size(186, 20)
        Me.AR2label.TabIndex = 23
        '
        'AR1label
        '
        Me.AR1label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AR1label.Location = New System.Drawing.Point(141, 96)
        Me.AR1label.Name = "AR1label"
        Me.AR1label.Size = New System.Drawing.Size(186, 20)
        Me.AR1label.TabIndex = 21
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label26)
        Me.TabPage3.Controls.Add(Me.TS4)
        Me.TabPage3.Controls.Add(Me.TS3)
        Me.TabPage3.Controls.Add(Me.TS2)
        Me.TabPage3.Controls.Add(Me.Label25)
        Me.TabPage3.Controls.Add(Me.Label24)
        Me.TabPage3.Controls.Add(Me.Label23)
        Me.TabPage3.Controls.Add(Me.Label22)
        Me.TabPage3.Controls.Add(Me.Label16)
        Me.TabPage3.Controls.Add(Me.Label17)
        Me.TabPage3.Controls.Add(Me.Label18)
        Me.TabPage3.Controls.Add(Me.Label19)
        Me.TabPage3.Controls.Add(Me.TS1)
        Me.TabPage3.Controls.Add(Me.pList2)
        Me.TabPage3.Controls.Add(Me.Label14)
        Me.TabPage3.Controls.Add(Me.Label15)
        Me.TabPage3.Controls.Add(Me.DMU)
        Me.TabPage3.Controls.Add(Me.DU)
        Me.TabPage3.Controls.Add(Me.SU)
        Me.TabPage3.Controls.Add(Me.RU)
        Me.TabPage3.Controls.Add(Me.TS4label)
        Me.TabPage3.Controls.Add(Me.DPSC)
        Me.TabPage3.Controls.Add(Me.PSC)
        Me.TabPage3.Controls.Add(Me.TS3label)
        Me.TabPage3.Controls.Add(Me.TS2label)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1126, 554)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Planning Section"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(701, 231)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(65, 13)
        Me.Label26.TabIndex = 68
        Me.Label26.Text = "Assigned to:"
        '
        'TS4
        '
        Me.TS4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TS4.Location = New System.Drawing.Point(704, 344)
        Me.TS4.Name = "TS4"
        Me.TS4.ReadOnly = True
        Me.TS4.Size = New System.Drawing.Size(216, 22)
        Me.TS4.TabIndex = 67
        '
        'TS3
        '
        Me.TS3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TS3.Location = New System.Drawing.Point(704, 296)
        Me.TS3.Name = "TS3"
        Me.TS3.ReadOnly = True
        Me.TS3.Size = New System.Drawing.Size(216, 22)
        Me.TS3.TabIndex = 66
        '
        'TS2
        '
        Me.TS2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TS2.Location = New System.Drawing.Point(704, 247)
        Me.TS2.Name = "TS2"
        Me.TS2.ReadOnly = True
        Me.TS2.Size = New System.Drawing.Size(216, 22)
        Me.TS2.TabIndex = 65
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(416, 19)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(190, 25)
        Me.Label25.TabIndex = 64
        Me.Label25.Text = "Planning Section"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(608, 120)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(172, 18)
        Me.Label24.TabIndex = 63
        Me.Label24.Text = "Technical Specialists:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(44, 351)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(100, 13)
        Me.Label23.TabIndex = 62
        Me.Label23.Text = "Demobilization Unit:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(43, 307)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(101, 13)
        Me.Label22.TabIndex = 61
        Me.Label22.Text = "Documentation Unit"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(71, 258)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(73, 13)
        Me.Label16.TabIndex = 60
        Me.Label16.Text = "Situation Unit:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(61, 210)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(83, 13)
        Me.Label17.TabIndex = 59
        Me.Label17.Text = "Resources Unit:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(100, 157)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(44, 13)
        Me.Label18.TabIndex = 58
        Me.Label18.Text = "Deputy:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(110, 109)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(34, 13)
        Me.Label19.TabIndex = 57
        Me.Label19.Text = "Chief:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TS1
        '
        Me.TS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TS1.Location = New System.Drawing.Point(683, 435)
        Me.TS1.Name = "TS1"
        Me.TS1.ReadOnly = True
        Me.TS1.Size = New System.Drawing.Size(216, 22)
        Me.TS1.TabIndex = 56
        Me.TS1.Visible = False
        '
        'pList2
        '
        Me.pList2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pList2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pList2.FormattingEnabled = True
        Me.pList2.Items.AddRange(New Object() {"", "adrian", "Bruno", "Cedric", "delphine", "Elsa", "fenna", "Gustav", "Hilde", "Igor", "Jorge", "Knut", "leon"})
        Me.pList2.Location = New System.Drawing.Point(356, 435)
        Me.pList2.Name = "pList2"
        Me.pList2.Size = New System.Drawing.Size(216, 24)
        Me.pList2.Sorted = True
        Me.pList2.TabIndex = 55
        Me.pList2.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(149, 71)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 13)
        Me.Label14.TabIndex = 54
        Me.Label14.Text = "Assigned to:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(593, 233)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(30, 13)
        Me.Label15.TabIndex = 53
        Me.Label15.Text = "Title:"
        '
        'DMU
        '
        Me.DMU.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DMU.Location = New System.Drawing.Point(152, 346)
        Me.DMU.Name = "DMU"
        Me.DMU.ReadOnly = True
        Me.DMU.Size = New System.Drawing.Size(216, 22)
        Me.DMU.TabIndex = 52
        '
        'DU
        '
        Me.DU.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DU.Location = New System.Drawing.Point(152, 298)
        Me.DU.Name = "DU"
        Me.DU.ReadOnly = True
        Me.DU.Size = New System.Drawing.Size(216, 22)
        Me.DU.TabIndex = 51
        '
        'SU
        '
        Me.SU.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SU.Location = New System.Drawing.Point(152, 249)
        Me.SU.Name = "SU"
        Me.SU.ReadOnly = True
        Me.SU.Size = New System.Drawing.Size(216, 22)
        Me.SU.TabIndex = 48
        '
        'RU
        '
        Me.RU.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RU.Location = New System.Drawing.Point(152, 201)
        Me.RU.Name = "RU"
        Me.RU.ReadOnly = True
        Me.RU.Size = New System.Drawing.Size(216, 22)
        Me.RU.TabIndex = 47
        '
        'TS4label
        '
        Me.TS4label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TS4label.Location = New System.Drawing.Point(512, 346)
        Me.TS4label.Name = "TS4label"
        Me.TS4label.Size = New System.Drawing.Size(186, 20)
        Me.TS4label.TabIndex = 45
        Me.TS4label.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DPSC
        '
        Me.DPSC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DPSC.Location = New System.Drawing.Point(152, 152)
        Me.DPSC.Name = "DPSC"
        Me.DPSC.ReadOnly = True
        Me.DPSC.Size = New System.Drawing.Size(216, 22)
        Me.DPSC.TabIndex = 44
        '
        'PSC
        '
        Me.PSC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PSC.Location = New System.Drawing.Point(152, 104)
        Me.PSC.Name = "PSC"
        Me.PSC.ReadOnly = True
        Me.PSC.Size = New System.Drawing.Size(216, 22)
        Me.PSC.TabIndex = 43
        '
        'TS3label
        '
        Me.TS3label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TS3label.Location = New System.Drawing.Point(512, 298)
        Me.TS3label.Name = "TS3label"
        Me.TS3label.Size = New System.Drawing.Size(186, 20)
        Me.TS3label.TabIndex = 42
        Me.TS3label.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TS2label
        '
        Me.TS2label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TS2label.Location = New System.Drawing.Point(512, 249)
        Me.TS2label.Name = "TS2label"
        Me.TS2label.Size = New System.Drawing.Size(186, 20)
        Me.TS2label.TabIndex = 41
        Me.TS2label.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label35)
        Me.TabPage4.Controls.Add(Me.Label36)
        Me.TabPage4.Controls.Add(Me.Label37)
        Me.TabPage4.Controls.Add(Me.Label38)
        Me.TabPage4.Controls.Add(Me.Label41)
        Me.TabPage4.Controls.Add(Me.SB2label)
        Me.TabPage4.Controls.Add(Me.Label39)
        Me.TabPage4.Controls.Add(Me.SB1label)
        Me.TabPage4.Controls.Add(Me.SB2FU)
        Me.TabPage4.Controls.Add(Me.SB2MU)
        Me.TabPage4.Controls.Add(Me.SB2COM)
        Me.TabPage4.Controls.Add(Me.SB2DIR)
        Me.TabPage4.Controls.Add(Me.Label31)
        Me.TabPage4.Controls.Add(Me.Label32)
        Me.TabPage4.Controls.Add(Me.Label33)
        Me.TabPage4.Controls.Add(Me.Label34)
        Me.TabPage4.Controls.Add(Me.SB1GU)
        Me.TabPage4.Controls.Add(Me.SB1FU)
        Me.TabPage4.Controls.Add(Me.SB1SU)
        Me.TabPage4.Controls.Add(Me.SB1DIR)
        Me.TabPage4.Controls.Add(Me.Label28)
        Me.TabPage4.Controls.Add(Me.Label29)
        Me.TabPage4.Controls.Add(Me.Label30)
        Me.TabPage4.Controls.Add(Me.DLSC)
        Me.TabPage4.Controls.Add(Me.LSC)
        Me.TabPage4.Controls.Add(Me.Label27)
        Me.TabPage4.Controls.Add(Me.pList3)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1126, 554)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Logistics Section"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(767, 284)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(56, 13)
        Me.Label35.TabIndex = 95
        Me.Label35.Text = "Food Unit:"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(754, 236)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(69, 13)
        Me.Label36.TabIndex = 94
        Me.Label36.Text = "Medical Unit:"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(717, 187)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(109, 13)
        Me.Label37.TabIndex = 93
        Me.Label37.Text = "Communications Unit:"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(779, 143)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(47, 13)
        Me.Label38.TabIndex = 92
        Me.Label38.Text = "Director:"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(876, 72)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(81, 13)
        Me.Label41.TabIndex = 91
        Me.Label41.Text = "Support Branch"
        '
        'SB2label
        '
        Me.SB2label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.SB2label.Location = New System.Drawing.Point(832, 88)
        Me.SB2label.Name = "SB2label"
        Me.SB2label.Size = New System.Drawing.Size(186, 20)
        Me.SB2label.TabIndex = 89
        Me.SB2label.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(513, 72)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(81, 13)
        Me.Label39.TabIndex = 88
        Me.Label39.Text = "Support Branch"
        '
        'SB1label
        '
        Me.SB1label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.SB1label.Location = New System.Drawing.Point(457, 88)
        Me.SB1label.Name = "SB1label"
        Me.SB1label.Size = New System.Drawing.Size(186, 20)
        Me.SB1label.TabIndex = 87
        Me.SB1label.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SB2FU
        '
        Me.SB2FU.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SB2FU.Location = New System.Drawing.Point(832, 279)
        Me.SB2FU.Name = "SB2FU"
        Me.SB2FU.ReadOnly = True
        Me.SB2FU.Size = New System.Drawing.Size(216, 22)
        Me.SB2FU.TabIndex = 82
        '
        'SB2MU
        '
        Me.SB2MU.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SB2MU.Location = New System.Drawing.Point(832, 231)
        Me.SB2MU.Name = "SB2MU"
        Me.SB2MU.ReadOnly = True
        Me.SB2MU.Size = New System.Drawing.Size(216, 22)
        Me.SB2MU.TabIndex = 81
        '
        'SB2COM
        '
        Me.SB2COM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SB2COM.Location = New System.Drawing.Point(832, 182)
        Me.SB2COM.Name = "SB2COM"
        Me.SB2COM.ReadOnly = True
        Me.SB2COM.Size = New System.Drawing.Size(216, 22)
        Me.SB2COM.TabIndex = 80
        '
        'SB2DIR
        '
        Me.SB2DIR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SB2DIR.Location = New System.Drawing.Point(832, 134)
        Me.SB2DIR.Name = "SB2DIR"
        Me.SB2DIR.ReadOnly = True
        Me.SB2DIR.Size = New System.Drawing.Size(216, 22)
        Me.SB2DIR.TabIndex = 79
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(344, 284)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(107, 13)
        Me.Label31.TabIndex = 78
        Me.Label31.Text = "Ground Support Unit:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(379, 236)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(72, 13)
        Me.Label32.TabIndex = 77
        Me.Label32.Text = "Facilities Unit:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(387, 187)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(64, 13)
        Me.Label33.TabIndex = 76
        Me.Label33.Text = "Supply Unit:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(404, 143)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(47, 13)
        Me.Label34.TabIndex = 75
        Me.Label34.Text = "Director:"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SB1GU
        '
        Me.SB1GU.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SB1GU.Location = New System.Drawing.Point(457, 279)
        Me.SB1GU.Name = "SB1GU"
        Me.SB1GU.ReadOnly = True
        Me.SB1GU.Size = New System.Drawing.Size(216, 22)
        Me.SB1GU.TabIndex = 74
        '
        'SB1FU
        '
        Me.SB1FU.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SB1FU.Location = New System.Drawing.Point(457, 231)
        Me.SB1FU.Name = "SB1FU"
        Me.SB1FU.ReadOnly = True
        Me.SB1FU.Size = New System.Drawing.Size(216, 22)
        Me.SB1FU.TabIndex = 73
        '
        'SB1SU
        '
        Me.SB1SU.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SB1SU.Location = New System.Drawing.Point(457, 182)
        Me.SB1SU.Name = "SB1SU"
        Me.SB1SU.ReadOnly = True
        Me.SB1SU.Size = New System.Drawing.Size(216, 22)
        Me.SB1SU.TabIndex = 72
        '
        'SB1DIR
        '
        Me.SB1DIR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SB1DIR.Location = New System.Drawing.Point(457, 134)
        Me.SB1DIR.Name = "SB1DIR"
        Me.SB1DIR.ReadOnly = True
        Me.SB1DIR.Size = New System.Drawing.Size(216, 22)
        Me.SB1DIR.TabIndex = 71
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(57, 143)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(44, 13)
        Me.Label28.TabIndex = 70
        Me.Label28.Text = "Deputy:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(67, 95)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(34, 13)
        Me.Label29.TabIndex = 69
        Me.Label29.Text = "Chief:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(106, 57)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(65, 13)
        Me.Label30.TabIndex = 68
        Me.Label30.Text = "Assigned to:"
        '
        'DLSC
        '
        Me.DLSC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DLSC.Location = New System.Drawing.Point(109, 138)
        Me.DLSC.Name = "DLSC"
        Me.DLSC.ReadOnly = True
        Me.DLSC.Size = New System.Drawing.Size(216, 22)
        Me.DLSC.TabIndex = 67
        '
        'LSC
        '
        Me.LSC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LSC.Location = New System.Drawing.Point(109, 90)
        Me.LSC.Name = "LSC"
        Me.LSC.ReadOnly = True
        Me.LSC.Size = New System.Drawing.Size(216, 22)
        Me.LSC.TabIndex = 66
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(385, 18)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(192, 25)
        Me.Label27.TabIndex = 65
        Me.Label27.Text = "Logistics Section"
        '
        'pList3
        '
        Me.pList3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pList3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pList3.FormattingEnabled = True
        Me.pList3.Items.AddRange(New Object() {"", "adrian", "Bruno", "Cedric", "delphine", "Elsa", "fenna", "Gustav", "Hilde", "Igor", "Jorge", "Knut", "leon"})
        Me.pList3.Location = New System.Drawing.Point(428, 464)
        Me.pList3.Name = "pList3"
        Me.pList3.Size = New System.Drawing.Size(216, 24)
        Me.pList3.Sorted = True
        Me.pList3.TabIndex = 56
        Me.pList3.Visible = False
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.AODB2)
        Me.TabPage5.Controls.Add(Me.AODB2label)
        Me.TabPage5.Controls.Add(Me.AOBD1)
        Me.TabPage5.Controls.Add(Me.AOBD1label)
        Me.TabPage5.Controls.Add(Me.Label75)
        Me.TabPage5.Controls.Add(Me.Label74)
        Me.TabPage5.Controls.Add(Me.AOBD)
        Me.TabPage5.Controls.Add(Me.DG15)
        Me.TabPage5.Controls.Add(Me.DG15label)
        Me.TabPage5.Controls.Add(Me.Label40)
        Me.TabPage5.Controls.Add(Me.DG14)
        Me.TabPage5.Controls.Add(Me.DG14label)
        Me.TabPage5.Controls.Add(Me.Label42)
        Me.TabPage5.Controls.Add(Me.DG13)
        Me.TabPage5.Controls.Add(Me.DG13label)
        Me.TabPage5.Controls.Add(Me.Label43)
        Me.TabPage5.Controls.Add(Me.DG12)
        Me.TabPage5.Controls.Add(Me.DG12label)
        Me.TabPage5.Controls.Add(Me.Label44)
        Me.TabPage5.Controls.Add(Me.DG11)
        Me.TabPage5.Controls.Add(Me.DG11label)
        Me.TabPage5.Controls.Add(Me.Label45)
        Me.TabPage5.Controls.Add(Me.Label69)
        Me.TabPage5.Controls.Add(Me.DOBD3)
        Me.TabPage5.Controls.Add(Me.Label72)
        Me.TabPage5.Controls.Add(Me.OPB3label)
        Me.TabPage5.Controls.Add(Me.Label73)
        Me.TabPage5.Controls.Add(Me.OBD3)
        Me.TabPage5.Controls.Add(Me.DG10)
        Me.TabPage5.Controls.Add(Me.DG10label)
        Me.TabPage5.Controls.Add(Me.Label63)
        Me.TabPage5.Controls.Add(Me.DG9)
        Me.TabPage5.Controls.Add(Me.DG9label)
        Me.TabPage5.Controls.Add(Me.Label64)
        Me.TabPage5.Controls.Add(Me.DG8)
        Me.TabPage5.Controls.Add(Me.DG8label)
        Me.TabPage5.Controls.Add(Me.Label65)
        Me.TabPage5.Controls.Add(Me.DG7)
        Me.TabPage5.Controls.Add(Me.DG7label)
        Me.TabPage5.Controls.Add(Me.Label66)
        Me.TabPage5.Controls.Add(Me.DG6)
        Me.TabPage5.Controls.Add(Me.DG6label)
        Me.TabPage5.Controls.Add(Me.Label67)
        Me.TabPage5.Controls.Add(Me.Label68)
        Me.TabPage5.Controls.Add(Me.DOBD2)
        Me.TabPage5.Controls.Add(Me.Label70)
        Me.TabPage5.Controls.Add(Me.OPB2label)
        Me.TabPage5.Controls.Add(Me.Label71)
        Me.TabPage5.Controls.Add(Me.ODB2)
        Me.TabPage5.Controls.Add(Me.DG5)
        Me.TabPage5.Controls.Add(Me.DG5label)
        Me.TabPage5.Controls.Add(Me.Label62)
        Me.TabPage5.Controls.Add(Me.DG4)
        Me.TabPage5.Controls.Add(Me.DG4label)
        Me.TabPage5.Controls.Add(Me.Label61)
        Me.TabPage5.Controls.Add(Me.DG3)
        Me.TabPage5.Controls.Add(Me.DG3label)
        Me.TabPage5.Controls.Add(Me.Label60)
        Me.TabPage5.Controls.Add(Me.DG2)
        Me.TabPage5.Controls.Add(Me.DG2label)
        Me.TabPage5.Controls.Add(Me.Label59)
        Me.TabPage5.Controls.Add(Me.DG1)
        Me.TabPage5.Controls.Add(Me.DG1label)
        Me.TabPage5.Controls.Add(Me.Label58)
        Me.TabPage5.Controls.Add(Me.Label57)
        Me.TabPage5.Controls.Add(Me.DODB1)
        Me.TabPage5.Controls.Add(Me.Label56)
        Me.TabPage5.Controls.Add(Me.STGM)
        Me.TabPage5.Controls.Add(Me.OSCP1)
        Me.TabPage5.Controls.Add(Me.OSCP1label)
        Me.TabPage5.Controls.Add(Me.Label55)
        Me.TabPage5.Controls.Add(Me.Label54)
        Me.TabPage5.Controls.Add(Me.Label46)
        Me.TabPage5.Controls.Add(Me.OPB1label)
        Me.TabPage5.Controls.Add(Me.Label50)
        Me.TabPage5.Controls.Add(Me.OBD1)
        Me.TabPage5.Controls.Add(Me.Label51)
        Me.TabPage5.Controls.Add(Me.Label52)
        Me.TabPage5.Controls.Add(Me.Label53)
        Me.TabPage5.Controls.Add(Me.DOSC)
        Me.TabPage5.Controls.Add(Me.OSC)
        Me.TabPage5.Controls.Add(Me.pList4)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(1126, 554)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Operations Section"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'AODB2
        '
        Me.AODB2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AODB2.Location = New System.Drawing.Point(812, 416)
        Me.AODB2.Name = "AODB2"
        Me.AODB2.ReadOnly = True
        Me.AODB2.Size = New System.Drawing.Size(163, 22)
        Me.AODB2.TabIndex = 193
        '
        'AODB2label
        '
        Me.AODB2label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AODB2label.Location = New System.Drawing.Point(706, 418)
        Me.AODB2label.Name = "AODB2label"
        Me.AODB2label.Size = New System.Drawing.Size(100, 20)
        Me.AODB2label.TabIndex = 192
        '
        'AOBD1
        '
        Me.AOBD1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AOBD1.Location = New System.Drawing.Point(812, 383)
        Me.AOBD1.Name = "AOBD1"
        Me.AOBD1.ReadOnly = True
        Me.AOBD1.Size = New System.Drawing.Size(163, 22)
        Me.AOBD1.TabIndex = 191
        '
        'AOBD1label
        '
        Me.AOBD1label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AOBD1label.Location = New System.Drawing.Point(706, 385)
        Me.AOBD1label.Name = "AOBD1label"
        Me.AOBD1label.Size = New System.Drawing.Size(100, 20)
        Me.AOBD1label.TabIndex = 190
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(785, 324)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(110, 13)
        Me.Label75.TabIndex = 189
        Me.Label75.Text = "Air Operations Branch"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(706, 355)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(100, 13)
        Me.Label74.TabIndex = 188
        Me.Label74.Text = "Air Ops Branch Dir.:"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AOBD
        '
        Me.AOBD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AOBD.Location = New System.Drawing.Point(812, 349)
        Me.AOBD.Name = "AOBD"
        Me.AOBD.ReadOnly = True
        Me.AOBD.Size = New System.Drawing.Size(163, 22)
        Me.AOBD.TabIndex = 187
        '
        'DG15
        '
        Me.DG15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DG15.Location = New System.Drawing.Point(918, 280)
        Me.DG15.Name = "DG15"
        Me.DG15.ReadOnly = True
        Me.DG15.Size = New System.Drawing.Size(163, 22)
        Me.DG15.TabIndex = 186
        '
        'DG15label
        '
        Me.DG15label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DG15label.Location = New System.Drawing.Point(812, 282)
        Me.DG15label.Name = "DG15label"
        Me.DG15label.Size = New System.Drawing.Size(100, 20)
        Me.DG15label.TabIndex = 185
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(730, 289)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(81, 13)
        Me.Label40.TabIndex = 184
        Me.Label40.Text = "Division/Group:"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DG14
        '
        Me.DG14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DG14.Location = New System.Drawing.Point(918, 252)
        Me.DG14.Name = "DG14"
        Me.DG14.ReadOnly = True
        Me.DG14.Size = New System.Drawing.Size(163, 22)
        Me.DG14.TabIndex = 183
        '
        'DG14label
        '
        Me.DG14label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DG14label.Location = New System.Drawing.Point(812, 254)
        Me.DG14label.Name = "DG14label"
        Me.DG14label.Size = New System.Drawing.Size(100, 20)
        Me.DG14label.TabIndex = 182
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(730, 261)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(81, 13)
        Me.Label42.TabIndex = 181
        Me.Label42.Text = "Division/Group:"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DG13
        '
        Me.DG13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DG13.Location = New System.Drawing.Point(918, 224)
        Me.DG13.Name = "DG13"
        Me.DG13.ReadOnly = True
        Me.DG13.Size = New System.Drawing.Size(163, 22)
        Me.DG13.TabIndex = 180
        '
        'DG13label
        '
        Me.DG13label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DG13label.Location = New System.Drawing.Point(812, 226)
        Me.DG13label.Name = "DG13label"
        Me.DG13label.Size = New System.Drawing.Size(100, 20)
        Me.DG13label.TabIndex = 179
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(730, 233)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(81, 13)
        Me.Label43.TabIndex = 178
        Me.Label43.Text = "Division/Group:"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DG12
        '
        Me.DG12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DG12.Location = New System.Drawing.Point(918, 196)
        Me.DG12.Name = "DG12"
        Me.DG12.ReadOnly = True
        Me.DG12.Size = New System.Drawing.Size(163, 22)
        Me.DG12.TabIndex = 177
        '
        'DG12label
        '
        Me.DG12label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DG12label.Location = New System.Drawing.Point(812, 198)
        Me.DG12label.Name = "DG12label"
        Me.DG12label.Size = New System.Drawing.Size(100, 20)
        Me.DG12label.TabIndex = 176
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(730, 205)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(81, 13)
        Me.Label44.TabIndex = 175
        Me.Label44.Text = "Division/Group:"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DG11
        '
        Me.DG11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DG11.Location = New System.Drawing.Point(918, 168)
        Me.DG11.Name = "DG11"
        Me.DG11.ReadOnly = True
        Me.DG11.Size = New System.Drawing.Size(163, 22)
        Me.DG11.TabIndex = 174
        '
        'DG11label
        '
        Me.DG11label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DG11label.Location = New System.Drawing.Point(812, 170)
        Me.DG11label.Name = "DG11label"
        Me.DG11label.Size = New System.Drawing.Size(100, 20)
        Me.DG11label.TabIndex = 173
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(730, 177)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(81, 13)
        Me.Label45.TabIndex = 172
        Me.Label45.Text = "Division/Group:"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(750, 149)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(44, 13)
        Me.Label69.TabIndex = 171
        Me.Label69.Text = "Deputy:"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DOBD3
        '
        Me.DOBD3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DOBD3.Location = New System.Drawing.Point(803, 140)
        Me.DOBD3.Name = "DOBD3"
        Me.DOBD3.ReadOnly = True
        Me.DOBD3.Size = New System.Drawing.Size(163, 22)
        Me.DOBD3.TabIndex = 170
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(809, 69)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(44, 13)
        Me.Label72.TabIndex = 169
        Me.Label72.Text = " Branch"
        '
        'OPB3label
        '
        Me.OPB3label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.OPB3label.Location = New System.Drawing.Point(753, 85)
        Me.OPB3label.Name = "OPB3label"
        Me.OPB3label.Size = New System.Drawing.Size(186, 20)
        Me.OPB3label.TabIndex = 168
        Me.OPB3label.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(716, 120)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(81, 13)
        Me.Label73.TabIndex = 167
        Me.Label73.Text = "Branch Director"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'OBD3
        '
        Me.OBD3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OBD3.Location = New System.Drawing.Point(803, 111)
        Me.OBD3.Name = "OBD3"
        Me.OBD3.ReadOnly = True
        Me.OBD3.Size = New System.Drawing.Size(163, 22)
        Me.OBD3.TabIndex = 166
        '
        'DG10
        '
        Me.DG10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DG10.Location = New System.Drawing.Point(511, 516)
        Me.DG10.Name = "DG10"
        Me.DG10.ReadOnly = True
        Me.DG10.Size = New System.Drawing.Size(163, 22)
        Me.DG10.TabIndex = 165
        '
        'DG10label
        '
        Me.DG10label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DG10label.Location = New System.Drawing.Point(405, 518)
        Me.DG10label.Name = "DG10label"
        Me.DG10label.Size = New System.Drawing.Size(100, 20)
        Me.DG10label.TabIndex = 164
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(323, 525)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(81, 13)
        Me.Label63.TabIndex = 163
        Me.Label63.Text = "Division/Group:"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DG9
        '
        Me.DG9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DG9.Location = New System.Drawing.Point(511, 488)
        Me.DG9.Name = "DG9"
        Me.DG9.ReadOnly = True
        Me.DG9.Size = New System.Drawing.Size(163, 22)
        Me.DG9.TabIndex = 162
        '
        'DG9label
        '
        Me.DG9label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DG9label.Location = New System.Drawing.Point(405, 490)
        Me.DG9label.Name = "DG9label"
        Me.DG9label.Size = New System.Drawing.Size(100, 20)
        Me.DG9label.TabIndex = 161
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(323, 497)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(81, 13)
        Me.Label64.TabIndex = 160
        Me.Label64.Text = "Division/Group:"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DG8
        '
        Me.DG8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DG8.Location = New System.Drawing.Point(511, 460)
        Me.DG8.Name = "DG8"
        Me.DG8.ReadOnly = True
        Me.DG8.Size = New System.Drawing.Size(163, 22)
        Me.DG8.TabIndex = 159
        '
        'DG8label
        '
        Me.DG8label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DG8label.Location = New System.Drawing.Point(405, 462)
        Me.DG8label.Name = "DG8label"
        Me.DG8label.Size = New System.Drawing.Size(100, 20)
        Me.DG8label.TabIndex = 158
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(323, 469)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(81, 13)
        Me.Label65.TabIndex = 157
        Me.Label65.Text = "Division/Group:"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DG7
        '
        Me.DG7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DG7.Location = New System.Drawing.Point(511, 432)
        Me.DG7.Name = "DG7"
        Me.DG7.ReadOnly = True
        Me.DG7.Size = New System.Drawing.Size(163, 22)
        Me.DG7.TabIndex = 156
        '
        'DG7label
        '
        Me.DG7label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DG7label.Location = New System.Drawing.Point(405, 434)
        Me.DG7label.Name = "DG7label"
        Me.DG7label.Size = New System.Drawing.Size(100, 20)
        Me.DG7label.TabIndex = 155
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(323, 441)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(81, 13)
        Me.Label66.TabIndex = 154
        Me.Label66.Text = "Division/Group:"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DG6
        '
        Me.DG6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DG6.Location = New System.Drawing.Point(511, 404)
        Me.DG6.Name = "DG6"
        Me.DG6.ReadOnly = True
        Me.DG6.Size = New System.Drawing.Size(163, 22)
        Me.DG6.TabIndex = 153
        '
        'DG6label
        '
        Me.DG6label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DG6label.Location = New System.Drawing.Point(405, 406)
        Me.DG6label.Name = "DG6label"
        Me.DG6label.Size = New System.Drawing.Size(100, 20)
        Me.DG6label.TabIndex = 152
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(323, 413)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(81, 13)
        Me.Label67.TabIndex = 151
        Me.Label67.Text = "Division/Group:"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(343, 385)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(44, 13)
        Me.Label68.TabIndex = 150
        Me.Label68.Text = "Deputy:"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DOBD2
        '
        Me.DOBD2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DOBD2.Location = New System.Drawing.Point(396, 376)
        Me.DOBD2.Name = "DOBD2"
        Me.DOBD2.ReadOnly = True
        Me.DOBD2.Size = New System.Drawing.Size(163, 22)
        Me.DOBD2.TabIndex = 149
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(402, 305)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(44, 13)
        Me.Label70.TabIndex = 147
        Me.Label70.Text = " Branch"
        '
        'OPB2label
        '
        Me.OPB2label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.OPB2label.Location = New System.Drawing.Point(346, 321)
        Me.OPB2label.Name = "OPB2label"
        Me.OPB2label.Size = New System.Drawing.Size(186, 20)
        Me.OPB2label.TabIndex = 146
        Me.OPB2label.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(300, 356)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(84, 13)
        Me.Label71.TabIndex = 145
        Me.Label71.Text = "Branch Director:"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ODB2
        '
        Me.ODB2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ODB2.Location = New System.Drawing.Point(396, 347)
        Me.ODB2.Name = "ODB2"
        Me.ODB2.ReadOnly = True
        Me.ODB2.Size = New System.Drawing.Size(163, 22)
        Me.ODB2.TabIndex = 144
        '
        'DG5
        '
        Me.DG5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DG5.Location = New System.Drawing.Point(508, 277)
        Me.DG5.Name = "DG5"
        Me.DG5.ReadOnly = True
        Me.DG5.Size = New System.Drawing.Size(163, 22)
        Me.DG5.TabIndex = 143
        '
        'DG5label
        '
        Me.DG5label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DG5label.Location = New System.Drawing.Point(402, 279)
        Me.DG5label.Name = "DG5label"
        Me.DG5label.Size = New System.Drawing.Size(100, 20)
        Me.DG5label.TabIndex = 142
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(320, 286)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(81, 13)
        Me.Label62.TabIndex = 141
        Me.Label62.Text = "Division/Group:"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DG4
        '
        Me.DG4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DG4.Location = New System.Drawing.Point(508, 249)
        Me.DG4.Name = "DG4"
        Me.DG4.ReadOnly = True
        Me.DG4.Size = New System.Drawing.Size(163, 22)
        Me.DG4.TabIndex = 140
        '
        'DG4label
        '
        Me.DG4label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DG4label.Location = New System.Drawing.Point(402, 251)
        Me.DG4label.Name = "DG4label"
        Me.DG4label.Size = New System.Drawing.Size(100, 20)
        Me.DG4label.TabIndex = 139
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(320, 258)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(81, 13)
        Me.Label61.TabIndex = 138
        Me.Label61.Text = "Division/Group:"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DG3
        '
        Me.DG3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DG3.Location = New System.Drawing.Point(508, 221)
        Me.DG3.Name = "DG3"
        Me.DG3.ReadOnly = True
        Me.DG3.Size = New System.Drawing.Size(163, 22)
        Me.DG3.TabIndex = 137
        '
        'DG3label
        '
        Me.DG3label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DG3label.Location = New System.Drawing.Point(402, 223)
        Me.DG3label.Name = "DG3label"
        Me.DG3label.Size = New System.Drawing.Size(100, 20)
        Me.DG3label.TabIndex = 136
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(320, 230)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(81, 13)
        Me.Label60.TabIndex = 135
        Me.Label60.Text = "Division/Group:"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DG2
        '
        Me.DG2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DG2.Location = New System.Drawing.Point(508, 193)
        Me.DG2.Name = "DG2"
        Me.DG2.ReadOnly = True
        Me.DG2.Size = New System.Drawing.Size(163, 22)
        Me.DG2.TabIndex = 134
        '
        'DG2label
        '
        Me.DG2label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DG2label.Location = New System.Drawing.Point(402, 195)
        Me.DG2label.Name = "DG2label"
        Me.DG2label.Size = New System.Drawing.Size(100, 20)
        Me.DG2label.TabIndex = 133
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(320, 202)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(81, 13)
        Me.Label59.TabIndex = 132
        Me.Label59.Text = "Division/Group:"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DG1
        '
        Me.DG1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DG1.Location = New System.Drawing.Point(508, 165)
        Me.DG1.Name = "DG1"
        Me.DG1.ReadOnly = True
        Me.DG1.Size = New System.Drawing.Size(163, 22)
        Me.DG1.TabIndex = 131
        '
        'DG1label
        '
        Me.DG1label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DG1label.Location = New System.Drawing.Point(402, 167)
        Me.DG1label.Name = "DG1label"
        Me.DG1label.Size = New System.Drawing.Size(100, 20)
        Me.DG1label.TabIndex = 130
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(320, 174)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(81, 13)
        Me.Label58.TabIndex = 129
        Me.Label58.Text = "Division/Group:"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(340, 146)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(44, 13)
        Me.Label57.TabIndex = 128
        Me.Label57.Text = "Deputy:"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DODB1
        '
        Me.DODB1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DODB1.Location = New System.Drawing.Point(393, 137)
        Me.DODB1.Name = "DODB1"
        Me.DODB1.ReadOnly = True
        Me.DODB1.Size = New System.Drawing.Size(163, 22)
        Me.DODB1.TabIndex = 127
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(33, 222)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(71, 13)
        Me.Label56.TabIndex = 126
        Me.Label56.Text = "Staging Area:"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'STGM
        '
        Me.STGM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.STGM.Location = New System.Drawing.Point(112, 217)
        Me.STGM.Name = "STGM"
        Me.STGM.ReadOnly = True
        Me.STGM.Size = New System.Drawing.Size(163, 22)
        Me.STGM.TabIndex = 125
        '
        'OSCP1
        '
        Me.OSCP1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OSCP1.Location = New System.Drawing.Point(112, 175)
        Me.OSCP1.Name = "OSCP1"
        Me.OSCP1.ReadOnly = True
        Me.OSCP1.Size = New System.Drawing.Size(163, 22)
        Me.OSCP1.TabIndex = 124
        '
        'OSCP1label
        '
        Me.OSCP1label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.OSCP1label.Location = New System.Drawing.Point(6, 177)
        Me.OSCP1label.Name = "OSCP1label"
        Me.OSCP1label.Size = New System.Drawing.Size(100, 20)
        Me.OSCP1label.TabIndex = 123
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(-30, 273)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(25, 13)
        Me.Label55.TabIndex = 122
        Me.Label55.Text = "UC:"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(492, 32)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(213, 25)
        Me.Label54.TabIndex = 121
        Me.Label54.Text = "Operations Section"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(399, 66)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(44, 13)
        Me.Label46.TabIndex = 114
        Me.Label46.Text = " Branch"
        '
        'OPB1label
        '
        Me.OPB1label.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.OPB1label.Location = New System.Drawing.Point(343, 82)
        Me.OPB1label.Name = "OPB1label"
        Me.OPB1label.Size = New System.Drawing.Size(186, 20)
        Me.OPB1label.TabIndex = 113
        Me.OPB1label.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(303, 117)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(84, 13)
        Me.Label50.TabIndex = 105
        Me.Label50.Text = "Branch Director:"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'OBD1
        '
        Me.OBD1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OBD1.Location = New System.Drawing.Point(393, 108)
        Me.OBD1.Name = "OBD1"
        Me.OBD1.ReadOnly = True
        Me.OBD1.Size = New System.Drawing.Size(163, 22)
        Me.OBD1.TabIndex = 101
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(60, 133)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(44, 13)
        Me.Label51.TabIndex = 100
        Me.Label51.Text = "Deputy:"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(70, 85)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(34, 13)
        Me.Label52.TabIndex = 99
        Me.Label52.Text = "Chief:"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(120, 62)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(65, 13)
        Me.Label53.TabIndex = 98
        Me.Label53.Text = "Assigned to:"
        '
        'DOSC
        '
        Me.DOSC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DOSC.Location = New System.Drawing.Point(112, 128)
        Me.DOSC.Name = "DOSC"
        Me.DOSC.ReadOnly = True
        Me.DOSC.Size = New System.Drawing.Size(163, 22)
        Me.DOSC.TabIndex = 97
        '
        'OSC
        '
        Me.OSC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OSC.Location = New System.Drawing.Point(112, 80)
        Me.OSC.Name = "OSC"
        Me.OSC.ReadOnly = True
        Me.OSC.Size = New System.Drawing.Size(163, 22)
        Me.OSC.TabIndex = 96
        '
        'pList4
        '
        Me.pList4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pList4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pList4.FormattingEnabled = True
        Me.pList4.Items.AddRange(New Object() {"", "adrian", "Bruno", "Cedric", "delphine", "Elsa", "fenna", "Gustav", "Hilde", "Igor", "Jorge", "Knut", "leon"})
        Me.pList4.Location = New System.Drawing.Point(22, 527)
        Me.pList4.Name = "pList4"
        Me.pList4.Size = New System.Drawing.Size(163, 24)
        Me.pList4.Sorted = True
        Me.pList4.TabIndex = 56
        Me.pList4.Visible = False
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Label80)
        Me.TabPage6.Controls.Add(Me.Label47)
        Me.TabPage6.Controls.Add(Me.Label48)
        Me.TabPage6.Controls.Add(Me.Label49)
        Me.TabPage6.Controls.Add(Me.Label76)
        Me.TabPage6.Controls.Add(Me.Label77)
        Me.TabPage6.Controls.Add(Me.Label78)
        Me.TabPage6.Controls.Add(Me.Label79)
        Me.TabPage6.Controls.Add(Me.CU)
        Me.TabPage6.Controls.Add(Me.CCU)
        Me.TabPage6.Controls.Add(Me.PU)
        Me.TabPage6.Controls.Add(Me.TU)
        Me.TabPage6.Controls.Add(Me.DFASC)
        Me.TabPage6.Controls.Add(Me.FASC)
        Me.TabPage6.Controls.Add(Me.pList5)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(1126, 554)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Finance/Administration"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.Location = New System.Drawing.Point(370, 22)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(339, 25)
        Me.Label80.TabIndex = 122
        Me.Label80.Text = "Finance/Administration Section"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(356, 384)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(53, 13)
        Me.Label47.TabIndex = 75
        Me.Label47.Text = "Cost Unit:"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(315, 340)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(94, 13)
        Me.Label48.TabIndex = 74
        Me.Label48.Text = "Comp/Claims Unit:"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(317, 291)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(92, 13)
        Me.Label49.TabIndex = 73
        Me.Label49.Text = "Procurement Unit:"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(354, 239)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(55, 13)
        Me.Label76.TabIndex = 72
        Me.Label76.Text = "Time Unit:"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(372, 190)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(44, 13)
        Me.Label77.TabIndex = 71
        Me.Label77.Text = "Deputy:"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(382, 142)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(34, 13)
        Me.Label78.TabIndex = 70
        Me.Label78.Text = "Chief:"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(421, 104)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(65, 13)
        Me.Label79.TabIndex = 69
        Me.Label79.Text = "Assigned to:"
        '
        'CU
        '
        Me.CU.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CU.Location = New System.Drawing.Point(424, 379)
        Me.CU.Name = "CU"
        Me.CU.ReadOnly = True
        Me.CU.Size = New System.Drawing.Size(216, 22)
        Me.CU.TabIndex = 68
        '
        'CCU
        '
        Me.CCU.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCU.Location = New System.Drawing.Point(424, 331)
        Me.CCU.Name = "CCU"
        Me.CCU.ReadOnly = True
        Me.CCU.Size = New System.Drawing.Size(216, 22)
        Me.CCU.TabIndex = 67
        '
        'PU
        '
        Me.PU.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PU.Location = New System.Drawing.Point(424, 282)
        Me.PU.Name = "PU"
        Me.PU.ReadOnly = True
        Me.PU.Size = New System.Drawing.Size(216, 22)
        Me.PU.TabIndex = 66
        '
        'TU
        '
        Me.TU.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TU.Location = New System.Drawing.Point(424, 234)
        Me.TU.Name = "TU"
        Me.TU.ReadOnly = True
        Me.TU.Size = New System.Drawing.Size(216, 22)
        Me.TU.TabIndex = 65
        '
        'DFASC
        '
        Me.DFASC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DFASC.Location = New System.Drawing.Point(424, 185)
        Me.DFASC.Name = "DFASC"
        Me.DFASC.ReadOnly = True
        Me.DFASC.Size = New System.Drawing.Size(216, 22)
        Me.DFASC.TabIndex = 64
        '
        'FASC
        '
        Me.FASC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FASC.Location = New System.Drawing.Point(424, 137)
        Me.FASC.Name = "FASC"
        Me.FASC.ReadOnly = True
        Me.FASC.Size = New System.Drawing.Size(216, 22)
        Me.FASC.TabIndex = 63
        '
        'pList5
        '
        Me.pList5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pList5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pList5.FormattingEnabled = True
        Me.pList5.Items.AddRange(New Object() {"", "adrian", "Bruno", "Cedric", "delphine", "Elsa", "fenna", "Gustav", "Hilde", "Igor", "Jorge", "Knut", "leon"})
        Me.pList5.Location = New System.Drawing.Point(454, 462)
        Me.pList5.Name = "pList5"
        Me.pList5.Size = New System.Drawing.Size(216, 24)
        Me.pList5.Sorted = True
        Me.pList5.TabIndex = 56
        Me.pList5.Visible = False
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(109, 692)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(144, 48)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Save && Exit"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1264, 24)
        Me.MenuStrip1.TabIndex = 8
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintICS203ToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'PrintICS203ToolStripMenuItem
        '
        Me.PrintICS203ToolStripMenuItem.Enabled = False
        Me.PrintICS203ToolStripMenuItem.Name = "PrintICS203ToolStripMenuItem"
        Me.PrintICS203ToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.PrintICS203ToolStripMenuItem.Text = "Print ICS-203"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(1005, 692)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(144, 48)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'PeriodSelector
        '
        Me.PeriodSelector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PeriodSelector.FormattingEnabled = True
        Me.PeriodSelector.Location = New System.Drawing.Point(441, 41)
        Me.PeriodSelector.Name = "PeriodSelector"
        Me.PeriodSelector.Size = New System.Drawing.Size(199, 21)
        Me.PeriodSelector.TabIndex = 72
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(523, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 9)
        Me.Label3.TabIndex = 73
        Me.Label3.Text = "ICP Time"
        '
        'ICPname
        '
        Me.ICPname.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ICPname.FormattingEnabled = True
        Me.ICPname.Location = New System.Drawing.Point(761, 41)
        Me.ICPname.Name = "ICPname"
        Me.ICPname.Size = New System.Drawing.Size(290, 21)
        Me.ICPname.TabIndex = 77
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(697, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 13)
        Me.Label5.TabIndex = 76
        Me.Label5.Text = "ICP Name:"
        '
        'AssignmentList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 761)
        Me.ControlBox = False
        Me.Controls.Add(Me.ICPname)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.PeriodSelector)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1280, 800)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1280, 800)
        Me.Name = "AssignmentList"
        Me.Text = "Mission Assignment Tool"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
