<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ICS209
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.i_25 = New System.Windows.Forms.RichTextBox()
        Me.i_26 = New System.Windows.Forms.RichTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.i_27 = New System.Windows.Forms.RichTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.i_28 = New System.Windows.Forms.RichTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.i_40 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.ICPName = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ID = New System.Windows.Forms.Label()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.targetName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.targetAgency = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.targetDesired = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.targetScheduled = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.targetSortie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.targetStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.targetResource = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.targetType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.created1 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.submitted = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.currentForms = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.beginningOpPeriod = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.item5 = New System.Windows.Forms.TextBox()
        Me.reportNo = New System.Windows.Forms.TextBox()
        Me.item4Header = New System.Windows.Forms.GroupBox()
        Me.item4 = New System.Windows.Forms.TextBox()
        Me.initial = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.timePeriodTo = New System.Windows.Forms.TextBox()
        Me.timePeriodFrom = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.update1 = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.final = New System.Windows.Forms.RadioButton()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.i_29 = New System.Windows.Forms.RichTextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.i_30 = New System.Windows.Forms.RichTextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.i_33 = New System.Windows.Forms.RichTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.i_35 = New System.Windows.Forms.RichTextBox()
        Me.i_37 = New System.Windows.Forms.RichTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.i_36 = New System.Windows.Forms.RichTextBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.i_41 = New System.Windows.Forms.RichTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.RichTextBox7 = New System.Windows.Forms.RichTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.i_53 = New System.Windows.Forms.RichTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.i_40.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.item4Header.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(476, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "25. Short Location or Area Description (list all affected areas or a reference po" & _
    "int):"
        '
        'i_25
        '
        Me.i_25.AcceptsTab = True
        Me.i_25.Location = New System.Drawing.Point(7, 29)
        Me.i_25.Name = "i_25"
        Me.i_25.Size = New System.Drawing.Size(836, 79)
        Me.i_25.TabIndex = 1
        Me.i_25.Text = ""
        '
        'i_26
        '
        Me.i_26.AcceptsTab = True
        Me.i_26.Location = New System.Drawing.Point(7, 131)
        Me.i_26.Name = "i_26"
        Me.i_26.Size = New System.Drawing.Size(836, 61)
        Me.i_26.TabIndex = 3
        Me.i_26.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 115)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(131, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "26. UTM Coordinates:"
        '
        'i_27
        '
        Me.i_27.AcceptsTab = True
        Me.i_27.Location = New System.Drawing.Point(7, 234)
        Me.i_27.Name = "i_27"
        Me.i_27.Size = New System.Drawing.Size(836, 79)
        Me.i_27.TabIndex = 5
        Me.i_27.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 218)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(699, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "27. Note any electronic geospatial data included or attached (indicate data forma" & _
    "t, content, and collction time informtion):"
        '
        'i_28
        '
        Me.i_28.AcceptsTab = True
        Me.i_28.Location = New System.Drawing.Point(7, 335)
        Me.i_28.Name = "i_28"
        Me.i_28.Size = New System.Drawing.Size(836, 79)
        Me.i_28.TabIndex = 7
        Me.i_28.Text = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 319)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(522, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "28. Significant Events for the Time Period Reported (summarize significant progre" & _
    "ss made):"
        '
        'i_40
        '
        Me.i_40.Controls.Add(Me.TabPage4)
        Me.i_40.Controls.Add(Me.TabPage1)
        Me.i_40.Controls.Add(Me.TabPage2)
        Me.i_40.Controls.Add(Me.TabPage3)
        Me.i_40.Controls.Add(Me.TabPage5)
        Me.i_40.Controls.Add(Me.TabPage6)
        Me.i_40.Location = New System.Drawing.Point(30, 40)
        Me.i_40.Name = "i_40"
        Me.i_40.SelectedIndex = 0
        Me.i_40.Size = New System.Drawing.Size(870, 518)
        Me.i_40.TabIndex = 1
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.ICPName)
        Me.TabPage4.Controls.Add(Me.Label21)
        Me.TabPage4.Controls.Add(Me.ID)
        Me.TabPage4.Controls.Add(Me.Grid)
        Me.TabPage4.Controls.Add(Me.created1)
        Me.TabPage4.Controls.Add(Me.Label20)
        Me.TabPage4.Controls.Add(Me.submitted)
        Me.TabPage4.Controls.Add(Me.Label19)
        Me.TabPage4.Controls.Add(Me.currentForms)
        Me.TabPage4.Controls.Add(Me.Label18)
        Me.TabPage4.Controls.Add(Me.beginningOpPeriod)
        Me.TabPage4.Controls.Add(Me.Label17)
        Me.TabPage4.Controls.Add(Me.GroupBox2)
        Me.TabPage4.Controls.Add(Me.reportNo)
        Me.TabPage4.Controls.Add(Me.item4Header)
        Me.TabPage4.Controls.Add(Me.initial)
        Me.TabPage4.Controls.Add(Me.GroupBox1)
        Me.TabPage4.Controls.Add(Me.update1)
        Me.TabPage4.Controls.Add(Me.Label10)
        Me.TabPage4.Controls.Add(Me.final)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(862, 492)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "ICS209 Setup"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'ICPName
        '
        Me.ICPName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ICPName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ICPName.FormattingEnabled = True
        Me.ICPName.Location = New System.Drawing.Point(30, 26)
        Me.ICPName.Name = "ICPName"
        Me.ICPName.Size = New System.Drawing.Size(283, 28)
        Me.ICPName.TabIndex = 33
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(27, 10)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(63, 13)
        Me.Label21.TabIndex = 34
        Me.Label21.Text = "ICP Name"
        '
        'ID
        '
        Me.ID.AutoSize = True
        Me.ID.Location = New System.Drawing.Point(27, 228)
        Me.ID.Name = "ID"
        Me.ID.Size = New System.Drawing.Size(52, 13)
        Me.ID.TabIndex = 20
        Me.ID.Text = "Label21"
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.targetName, Me.targetAgency, Me.targetDesired, Me.targetScheduled, Me.targetSortie, Me.targetStatus, Me.targetResource, Me.targetType})
        Me.Grid.Location = New System.Drawing.Point(49, 342)
        Me.Grid.MultiSelect = False
        Me.Grid.Name = "Grid"
        Me.Grid.ReadOnly = True
        Me.Grid.RowHeadersVisible = False
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.Size = New System.Drawing.Size(725, 150)
        Me.Grid.TabIndex = 19
        Me.Grid.Visible = False
        '
        'targetName
        '
        Me.targetName.HeaderText = "targetName"
        Me.targetName.Name = "targetName"
        Me.targetName.ReadOnly = True
        '
        'targetAgency
        '
        Me.targetAgency.HeaderText = "targetAgency"
        Me.targetAgency.Name = "targetAgency"
        Me.targetAgency.ReadOnly = True
        '
        'targetDesired
        '
        Me.targetDesired.HeaderText = "targetDesired"
        Me.targetDesired.Name = "targetDesired"
        Me.targetDesired.ReadOnly = True
        '
        'targetScheduled
        '
        Me.targetScheduled.HeaderText = "targetScheduled"
        Me.targetScheduled.Name = "targetScheduled"
        Me.targetScheduled.ReadOnly = True
        '
        'targetSortie
        '
        Me.targetSortie.HeaderText = "targetSortie"
        Me.targetSortie.Name = "targetSortie"
        Me.targetSortie.ReadOnly = True
        '
        'targetStatus
        '
        Me.targetStatus.HeaderText = "targetStatus"
        Me.targetStatus.Name = "targetStatus"
        Me.targetStatus.ReadOnly = True
        '
        'targetResource
        '
        Me.targetResource.HeaderText = "targetResource"
        Me.targetResource.Name = "targetResource"
        Me.targetResource.ReadOnly = True
        '
        'targetType
        '
        Me.targetType.HeaderText = "targetType"
        Me.targetType.Name = "targetType"
        Me.targetType.ReadOnly = True
        '
        'created1
        '
        Me.created1.Location = New System.Drawing.Point(95, 304)
        Me.created1.Name = "created1"
        Me.created1.Size = New System.Drawing.Size(194, 20)
        Me.created1.TabIndex = 17
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(92, 288)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(90, 13)
        Me.Label20.TabIndex = 18
        Me.Label20.Text = "Created (GMT)"
        '
        'submitted
        '
        Me.submitted.Location = New System.Drawing.Point(419, 304)
        Me.submitted.Name = "submitted"
        Me.submitted.Size = New System.Drawing.Size(194, 20)
        Me.submitted.TabIndex = 15
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(416, 288)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(106, 13)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "Submitted: (GMT)"
        '
        'currentForms
        '
        Me.currentForms.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.currentForms.FormattingEnabled = True
        Me.currentForms.Location = New System.Drawing.Point(27, 160)
        Me.currentForms.Name = "currentForms"
        Me.currentForms.Size = New System.Drawing.Size(286, 28)
        Me.currentForms.TabIndex = 14
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(24, 143)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(195, 13)
        Me.Label18.TabIndex = 13
        Me.Label18.Text = "ICSS209 Forms during this period"
        '
        'beginningOpPeriod
        '
        Me.beginningOpPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.beginningOpPeriod.FormattingEnabled = True
        Me.beginningOpPeriod.Location = New System.Drawing.Point(27, 87)
        Me.beginningOpPeriod.Name = "beginningOpPeriod"
        Me.beginningOpPeriod.Size = New System.Drawing.Size(286, 24)
        Me.beginningOpPeriod.TabIndex = 12
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(24, 70)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(198, 13)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "For Operational Period Beginning:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.item5)
        Me.GroupBox2.Location = New System.Drawing.Point(594, 26)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(216, 93)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Incident Management Organization"
        '
        'item5
        '
        Me.item5.AcceptsReturn = True
        Me.item5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.item5.Location = New System.Drawing.Point(6, 34)
        Me.item5.Multiline = True
        Me.item5.Name = "item5"
        Me.item5.Size = New System.Drawing.Size(189, 38)
        Me.item5.TabIndex = 10
        '
        'reportNo
        '
        Me.reportNo.Location = New System.Drawing.Point(455, 179)
        Me.reportNo.Name = "reportNo"
        Me.reportNo.ReadOnly = True
        Me.reportNo.Size = New System.Drawing.Size(71, 20)
        Me.reportNo.TabIndex = 6
        '
        'item4Header
        '
        Me.item4Header.Controls.Add(Me.item4)
        Me.item4Header.Location = New System.Drawing.Point(327, 26)
        Me.item4Header.Name = "item4Header"
        Me.item4Header.Size = New System.Drawing.Size(233, 93)
        Me.item4Header.TabIndex = 9
        Me.item4Header.TabStop = False
        Me.item4Header.Text = "Incident Commander(s) && Organization"
        '
        'item4
        '
        Me.item4.AcceptsReturn = True
        Me.item4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.item4.Location = New System.Drawing.Point(7, 34)
        Me.item4.Multiline = True
        Me.item4.Name = "item4"
        Me.item4.Size = New System.Drawing.Size(212, 51)
        Me.item4.TabIndex = 10
        '
        'initial
        '
        Me.initial.AutoSize = True
        Me.initial.Location = New System.Drawing.Point(350, 163)
        Me.initial.Name = "initial"
        Me.initial.Size = New System.Drawing.Size(56, 17)
        Me.initial.TabIndex = 3
        Me.initial.TabStop = True
        Me.initial.Text = "Initial"
        Me.initial.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.timePeriodTo)
        Me.GroupBox1.Controls.Add(Me.timePeriodFrom)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Location = New System.Drawing.Point(568, 163)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(251, 93)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "For Time Period: (GMT)"
        '
        'timePeriodTo
        '
        Me.timePeriodTo.Location = New System.Drawing.Point(64, 51)
        Me.timePeriodTo.Name = "timePeriodTo"
        Me.timePeriodTo.Size = New System.Drawing.Size(169, 20)
        Me.timePeriodTo.TabIndex = 11
        '
        'timePeriodFrom
        '
        Me.timePeriodFrom.Location = New System.Drawing.Point(64, 20)
        Me.timePeriodFrom.Name = "timePeriodFrom"
        Me.timePeriodFrom.Size = New System.Drawing.Size(169, 20)
        Me.timePeriodFrom.TabIndex = 10
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(19, 50)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(26, 13)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "To:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(19, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(38, 13)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "From:"
        '
        'update1
        '
        Me.update1.AutoSize = True
        Me.update1.Location = New System.Drawing.Point(350, 186)
        Me.update1.Name = "update1"
        Me.update1.Size = New System.Drawing.Size(66, 17)
        Me.update1.TabIndex = 4
        Me.update1.TabStop = True
        Me.update1.Text = "Update"
        Me.update1.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(452, 163)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(69, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Report No."
        '
        'final
        '
        Me.final.AutoSize = True
        Me.final.Location = New System.Drawing.Point(350, 209)
        Me.final.Name = "final"
        Me.final.Size = New System.Drawing.Size(52, 17)
        Me.final.TabIndex = 5
        Me.final.TabStop = True
        Me.final.Text = "Final"
        Me.final.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.i_25)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.i_26)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.i_27)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.i_28)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(862, 492)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ICS209 Page 1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.i_29)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.i_30)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(862, 492)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "ICS209 Page 1 (Cont)"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(13, 30)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(237, 13)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "29. Primary Material or Hazards Involved"
        '
        'i_29
        '
        Me.i_29.AcceptsTab = True
        Me.i_29.Location = New System.Drawing.Point(13, 46)
        Me.i_29.Name = "i_29"
        Me.i_29.Size = New System.Drawing.Size(836, 171)
        Me.i_29.TabIndex = 9
        Me.i_29.Text = ""
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(13, 249)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(212, 13)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "30. Damage Assessment Information"
        '
        'i_30
        '
        Me.i_30.AcceptsTab = True
        Me.i_30.Location = New System.Drawing.Point(13, 265)
        Me.i_30.Name = "i_30"
        Me.i_30.Size = New System.Drawing.Size(836, 184)
        Me.i_30.TabIndex = 11
        Me.i_30.Text = ""
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.i_33)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.i_35)
        Me.TabPage3.Controls.Add(Me.i_37)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.i_36)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(862, 492)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "ICS209 Page 2"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'i_33
        '
        Me.i_33.AcceptsTab = True
        Me.i_33.Location = New System.Drawing.Point(15, 56)
        Me.i_33.Name = "i_33"
        Me.i_33.Size = New System.Drawing.Size(836, 79)
        Me.i_33.TabIndex = 17
        Me.i_33.Text = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(304, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "33. Life, Safety, and Health Status/Threat Remarks:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 148)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(621, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "35. Weather Concerns (synopsis of current and predicted weather; discuss factors " & _
    "that may cause concern):"
        '
        'i_35
        '
        Me.i_35.AcceptsTab = True
        Me.i_35.Location = New System.Drawing.Point(15, 164)
        Me.i_35.Name = "i_35"
        Me.i_35.Size = New System.Drawing.Size(836, 79)
        Me.i_35.TabIndex = 19
        Me.i_35.Text = ""
        '
        'i_37
        '
        Me.i_37.AcceptsTab = True
        Me.i_37.Location = New System.Drawing.Point(11, 374)
        Me.i_37.Name = "i_37"
        Me.i_37.Size = New System.Drawing.Size(836, 79)
        Me.i_37.TabIndex = 23
        Me.i_37.Text = ""
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(11, 253)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(183, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "36. Projected Incident Activity:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 358)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(369, 13)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "37. Strategic Objectives (define planned end-state for incident):"
        '
        'i_36
        '
        Me.i_36.AcceptsTab = True
        Me.i_36.Location = New System.Drawing.Point(11, 269)
        Me.i_36.Name = "i_36"
        Me.i_36.Size = New System.Drawing.Size(836, 79)
        Me.i_36.TabIndex = 21
        Me.i_36.Text = ""
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.i_41)
        Me.TabPage5.Controls.Add(Me.Label11)
        Me.TabPage5.Controls.Add(Me.RichTextBox7)
        Me.TabPage5.Controls.Add(Me.Label9)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(862, 492)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "ICS209 Page 3"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'i_41
        '
        Me.i_41.AcceptsTab = True
        Me.i_41.Location = New System.Drawing.Point(13, 269)
        Me.i_41.Name = "i_41"
        Me.i_41.Size = New System.Drawing.Size(836, 191)
        Me.i_41.TabIndex = 23
        Me.i_41.Text = ""
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(13, 253)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(283, 13)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "41. Planned Actions for Next Operational Period:"
        '
        'RichTextBox7
        '
        Me.RichTextBox7.AcceptsTab = True
        Me.RichTextBox7.Location = New System.Drawing.Point(13, 59)
        Me.RichTextBox7.Name = "RichTextBox7"
        Me.RichTextBox7.Size = New System.Drawing.Size(836, 157)
        Me.RichTextBox7.TabIndex = 21
        Me.RichTextBox7.Text = ""
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(13, 43)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(149, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "40. Strategic Discussion:"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.i_53)
        Me.TabPage6.Controls.Add(Me.Label12)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(862, 492)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "ICS 209 Page 4"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'i_53
        '
        Me.i_53.AcceptsTab = True
        Me.i_53.Location = New System.Drawing.Point(14, 37)
        Me.i_53.Name = "i_53"
        Me.i_53.Size = New System.Drawing.Size(836, 404)
        Me.i_53.TabIndex = 23
        Me.i_53.Text = ""
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(14, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(93, 13)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "52. Resources:"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(915, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(12, 20)
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveToolStripMenuItem, Me.PrintToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(99, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(99, 22)
        Me.PrintToolStripMenuItem.Text = "Print"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(99, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ICS209
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(915, 561)
        Me.ControlBox = False
        Me.Controls.Add(Me.i_40)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximumSize = New System.Drawing.Size(931, 600)
        Me.MinimumSize = New System.Drawing.Size(931, 600)
        Me.Name = "ICS209"
        Me.Text = "INCIDENT STATUS SUMMARY (ICS 209)                    INCIDENT:  18-1-5550"
        Me.i_40.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.item4Header.ResumeLayout(False)
        Me.item4Header.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents i_28 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents i_27 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents i_26 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents i_25 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents i_40 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents initial As System.Windows.Forms.RadioButton
    Friend WithEvents update1 As System.Windows.Forms.RadioButton
    Friend WithEvents final As System.Windows.Forms.RadioButton
    Friend WithEvents reportNo As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents timePeriodTo As System.Windows.Forms.TextBox
    Friend WithEvents timePeriodFrom As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents item4Header As System.Windows.Forms.GroupBox
    Friend WithEvents item4 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents item5 As System.Windows.Forms.TextBox
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents i_29 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents i_30 As System.Windows.Forms.RichTextBox
    Friend WithEvents i_33 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents i_35 As System.Windows.Forms.RichTextBox
    Friend WithEvents i_37 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents i_36 As System.Windows.Forms.RichTextBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents i_41 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox7 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents i_53 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents beginningOpPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents currentForms As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents submitted As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents created1 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents targetName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents targetAgency As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents targetDesired As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents targetScheduled As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents targetSortie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents targetStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents targetResource As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents targetType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.Label
    Friend WithEvents ICPName As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
End Class
