<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ICS202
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
        Me.F018 = New System.Windows.Forms.Label()
        Me.F015 = New System.Windows.Forms.Label()
        Me.F014 = New System.Windows.Forms.Label()
        Me.F016 = New System.Windows.Forms.Label()
        Me.ICApproval = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.F022 = New System.Windows.Forms.TextBox()
        Me.F023 = New System.Windows.Forms.CheckBox()
        Me.F021 = New System.Windows.Forms.TextBox()
        Me.F032 = New System.Windows.Forms.CheckBox()
        Me.F020 = New System.Windows.Forms.TextBox()
        Me.F029 = New System.Windows.Forms.CheckBox()
        Me.F019 = New System.Windows.Forms.TextBox()
        Me.F026 = New System.Windows.Forms.CheckBox()
        Me.F034 = New System.Windows.Forms.CheckBox()
        Me.F031 = New System.Windows.Forms.CheckBox()
        Me.F028 = New System.Windows.Forms.CheckBox()
        Me.F025 = New System.Windows.Forms.CheckBox()
        Me.F013 = New System.Windows.Forms.CheckBox()
        Me.F033 = New System.Windows.Forms.CheckBox()
        Me.F030 = New System.Windows.Forms.CheckBox()
        Me.F027 = New System.Windows.Forms.CheckBox()
        Me.F024 = New System.Windows.Forms.CheckBox()
        Me.F012 = New System.Windows.Forms.CheckBox()
        Me.F009 = New System.Windows.Forms.TextBox()
        Me.F011 = New System.Windows.Forms.CheckBox()
        Me.Ohours = New System.Windows.Forms.Label()
        Me.ICS202Beginning = New System.Windows.Forms.TextBox()
        Me.id = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ICS202new = New System.Windows.Forms.Button()
        Me.ICS202Enter = New System.Windows.Forms.Button()
        Me.ICS202Safety = New System.Windows.Forms.RichTextBox()
        Me.ICS202Weather = New System.Windows.Forms.RichTextBox()
        Me.ICS202Control = New System.Windows.Forms.RichTextBox()
        Me.ICS202Objective = New System.Windows.Forms.RichTextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreparedDate = New System.Windows.Forms.TextBox()
        Me.PreparedBy = New System.Windows.Forms.TextBox()
        Me.PeriodSelector = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ICPname = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'F018
        '
        Me.F018.AutoSize = True
        Me.F018.Location = New System.Drawing.Point(439, 511)
        Me.F018.Name = "F018"
        Me.F018.Size = New System.Drawing.Size(31, 13)
        Me.F018.TabIndex = 66
        Me.F018.Text = "F018"
        Me.F018.Visible = False
        '
        'F015
        '
        Me.F015.AutoSize = True
        Me.F015.Location = New System.Drawing.Point(484, 491)
        Me.F015.Name = "F015"
        Me.F015.Size = New System.Drawing.Size(31, 13)
        Me.F015.TabIndex = 65
        Me.F015.Text = "F015"
        Me.F015.Visible = False
        '
        'F014
        '
        Me.F014.AutoSize = True
        Me.F014.Location = New System.Drawing.Point(484, 511)
        Me.F014.Name = "F014"
        Me.F014.Size = New System.Drawing.Size(31, 13)
        Me.F014.TabIndex = 64
        Me.F014.Text = "F014"
        Me.F014.Visible = False
        '
        'F016
        '
        Me.F016.AutoSize = True
        Me.F016.Location = New System.Drawing.Point(255, 501)
        Me.F016.Name = "F016"
        Me.F016.Size = New System.Drawing.Size(31, 13)
        Me.F016.TabIndex = 63
        Me.F016.Text = "F016"
        '
        'ICApproval
        '
        Me.ICApproval.AutoSize = True
        Me.ICApproval.Location = New System.Drawing.Point(159, 500)
        Me.ICApproval.Name = "ICApproval"
        Me.ICApproval.Size = New System.Drawing.Size(84, 17)
        Me.ICApproval.TabIndex = 62
        Me.ICApproval.Text = "IC Approval:"
        Me.ICApproval.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.F022)
        Me.GroupBox1.Controls.Add(Me.F023)
        Me.GroupBox1.Controls.Add(Me.F021)
        Me.GroupBox1.Controls.Add(Me.F032)
        Me.GroupBox1.Controls.Add(Me.F020)
        Me.GroupBox1.Controls.Add(Me.F029)
        Me.GroupBox1.Controls.Add(Me.F019)
        Me.GroupBox1.Controls.Add(Me.F026)
        Me.GroupBox1.Controls.Add(Me.F034)
        Me.GroupBox1.Controls.Add(Me.F031)
        Me.GroupBox1.Controls.Add(Me.F028)
        Me.GroupBox1.Controls.Add(Me.F025)
        Me.GroupBox1.Controls.Add(Me.F013)
        Me.GroupBox1.Controls.Add(Me.F033)
        Me.GroupBox1.Controls.Add(Me.F030)
        Me.GroupBox1.Controls.Add(Me.F027)
        Me.GroupBox1.Controls.Add(Me.F024)
        Me.GroupBox1.Controls.Add(Me.F012)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 329)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(637, 116)
        Me.GroupBox1.TabIndex = 61
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Attachments:"
        '
        'F022
        '
        Me.F022.AutoSize = True
        Me.F022.Location = New System.Drawing.Point(303, 96)
        Me.F022.Name = "F022"
        Me.F022.Size = New System.Drawing.Size(328, 20)
        Me.F022.TabIndex = 36
        '
        'F023
        '
        Me.F023.AutoSize = True
        Me.F023.Location = New System.Drawing.Point(282, 98)
        Me.F023.Name = "F023"
        Me.F023.Size = New System.Drawing.Size(15, 14)
        Me.F023.TabIndex = 35
        Me.F023.UseVisualStyleBackColor = True
        '
        'F021
        '
        Me.F021.Location = New System.Drawing.Point(303, 69)
        Me.F021.Name = "F021"
        Me.F021.Size = New System.Drawing.Size(328, 20)
        Me.F021.TabIndex = 34
        '
        'F032
        '
        Me.F032.AutoSize = True
        Me.F032.Location = New System.Drawing.Point(282, 71)
        Me.F032.Name = "F032"
        Me.F032.Size = New System.Drawing.Size(15, 14)
        Me.F032.TabIndex = 33
        Me.F032.UseVisualStyleBackColor = True
        '
        'F020
        '
        Me.F020.Location = New System.Drawing.Point(303, 43)
        Me.F020.Name = "F020"
        Me.F020.Size = New System.Drawing.Size(328, 20)
        Me.F020.TabIndex = 32
        '
        'F029
        '
        Me.F029.AutoSize = True
        Me.F029.Location = New System.Drawing.Point(282, 45)
        Me.F029.Name = "F029"
        Me.F029.Size = New System.Drawing.Size(15, 14)
        Me.F029.TabIndex = 31
        Me.F029.UseVisualStyleBackColor = True
        '
        'F019
        '
        Me.F019.Location = New System.Drawing.Point(303, 17)
        Me.F019.Name = "F019"
        Me.F019.Size = New System.Drawing.Size(328, 20)
        Me.F019.TabIndex = 30
        '
        'F026
        '
        Me.F026.AutoSize = True
        Me.F026.Location = New System.Drawing.Point(282, 19)
        Me.F026.Name = "F026"
        Me.F026.Size = New System.Drawing.Size(15, 14)
        Me.F026.TabIndex = 10
        Me.F026.UseVisualStyleBackColor = True
        '
        'F034
        '
        Me.F034.AutoSize = True
        Me.F034.Location = New System.Drawing.Point(170, 43)
        Me.F034.Name = "F034"
        Me.F034.Size = New System.Drawing.Size(88, 17)
        Me.F034.TabIndex = 9
        Me.F034.Text = "WX Forecast"
        Me.F034.UseVisualStyleBackColor = True
        '
        'F031
        '
        Me.F031.AutoSize = True
        Me.F031.Location = New System.Drawing.Point(170, 20)
        Me.F031.Name = "F031"
        Me.F031.Size = New System.Drawing.Size(77, 17)
        Me.F031.TabIndex = 8
        Me.F031.Text = "Map/Chart"
        Me.F031.UseVisualStyleBackColor = True
        '
        'F028
        '
        Me.F028.AutoSize = True
        Me.F028.Location = New System.Drawing.Point(88, 89)
        Me.F028.Name = "F028"
        Me.F028.Size = New System.Drawing.Size(64, 17)
        Me.F028.TabIndex = 7
        Me.F028.Text = "ICS 208"
        Me.F028.UseVisualStyleBackColor = True
        '
        'F025
        '
        Me.F025.AutoSize = True
        Me.F025.Location = New System.Drawing.Point(88, 66)
        Me.F025.Name = "F025"
        Me.F025.Size = New System.Drawing.Size(64, 17)
        Me.F025.TabIndex = 6
        Me.F025.Text = "ICS 207"
        Me.F025.UseVisualStyleBackColor = True
        '
        'F013
        '
        Me.F013.AutoSize = True
        Me.F013.Location = New System.Drawing.Point(88, 43)
        Me.F013.Name = "F013"
        Me.F013.Size = New System.Drawing.Size(64, 17)
        Me.F013.TabIndex = 5
        Me.F013.Text = "ICS 206"
        Me.F013.UseVisualStyleBackColor = True
        '
        'F033
        '
        Me.F033.AutoSize = True
        Me.F033.Location = New System.Drawing.Point(88, 20)
        Me.F033.Name = "F033"
        Me.F033.Size = New System.Drawing.Size(71, 17)
        Me.F033.TabIndex = 4
        Me.F033.Text = "ICS 205A"
        Me.F033.UseVisualStyleBackColor = True
        '
        'F030
        '
        Me.F030.AutoSize = True
        Me.F030.Location = New System.Drawing.Point(6, 89)
        Me.F030.Name = "F030"
        Me.F030.Size = New System.Drawing.Size(64, 17)
        Me.F030.TabIndex = 3
        Me.F030.Text = "ICS 205"
        Me.F030.UseVisualStyleBackColor = True
        '
        'F027
        '
        Me.F027.AutoSize = True
        Me.F027.Location = New System.Drawing.Point(6, 66)
        Me.F027.Name = "F027"
        Me.F027.Size = New System.Drawing.Size(64, 17)
        Me.F027.TabIndex = 2
        Me.F027.Text = "ICS 204"
        Me.F027.UseVisualStyleBackColor = True
        '
        'F024
        '
        Me.F024.AutoSize = True
        Me.F024.Location = New System.Drawing.Point(6, 43)
        Me.F024.Name = "F024"
        Me.F024.Size = New System.Drawing.Size(64, 17)
        Me.F024.TabIndex = 1
        Me.F024.Text = "ICS 203"
        Me.F024.UseVisualStyleBackColor = True
        '
        'F012
        '
        Me.F012.AutoSize = True
        Me.F012.Location = New System.Drawing.Point(7, 20)
        Me.F012.Name = "F012"
        Me.F012.Size = New System.Drawing.Size(64, 17)
        Me.F012.TabIndex = 0
        Me.F012.Text = "ICS 202"
        Me.F012.UseVisualStyleBackColor = True
        '
        'F009
        '
        Me.F009.Location = New System.Drawing.Point(359, 302)
        Me.F009.Name = "F009"
        Me.F009.Size = New System.Drawing.Size(288, 20)
        Me.F009.TabIndex = 60
        '
        'F011
        '
        Me.F011.AutoSize = True
        Me.F011.Location = New System.Drawing.Point(9, 305)
        Me.F011.Name = "F011"
        Me.F011.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.F011.Size = New System.Drawing.Size(147, 17)
        Me.F011.TabIndex = 59
        Me.F011.Text = "Site Safety Plan Required"
        Me.F011.UseVisualStyleBackColor = True
        '
        'Ohours
        '
        Me.Ohours.Location = New System.Drawing.Point(4, 500)
        Me.Ohours.Name = "Ohours"
        Me.Ohours.Size = New System.Drawing.Size(48, 24)
        Me.Ohours.TabIndex = 58
        Me.Ohours.Text = "Label2"
        Me.Ohours.Visible = False
        '
        'ICS202Beginning
        '
        Me.ICS202Beginning.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ICS202Beginning.Location = New System.Drawing.Point(554, 83)
        Me.ICS202Beginning.Name = "ICS202Beginning"
        Me.ICS202Beginning.Size = New System.Drawing.Size(136, 22)
        Me.ICS202Beginning.TabIndex = 54
        Me.ICS202Beginning.Text = "TextBox1"
        Me.ICS202Beginning.Visible = False
        '
        'id
        '
        Me.id.AutoSize = True
        Me.id.Location = New System.Drawing.Point(538, 83)
        Me.id.Name = "id"
        Me.id.Size = New System.Drawing.Size(13, 13)
        Me.id.TabIndex = 53
        Me.id.Text = "0"
        Me.id.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(167, 306)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(189, 13)
        Me.Label14.TabIndex = 49
        Me.Label14.Text = "Approved Site Safety Plan Located At:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(7, 227)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(389, 13)
        Me.Label13.TabIndex = 47
        Me.Label13.Text = "General Situational Awareness: (Indicate precipitation, extreme temperatures, etc" &
    ")"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(7, 135)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(559, 13)
        Me.Label12.TabIndex = 45
        Me.Label12.Text = "Command Emphasis: (i.e., What specific techniques are to be used in this period t" &
    "o accomplish the Mission Objective)"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(7, 76)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(435, 13)
        Me.Label11.TabIndex = 43
        Me.Label11.Text = "Mission Objective (i.e., To locate a specific aircraft or to assist an agency to " &
    "perform a task)"
        '
        'ICS202new
        '
        Me.ICS202new.Location = New System.Drawing.Point(529, 494)
        Me.ICS202new.Name = "ICS202new"
        Me.ICS202new.Size = New System.Drawing.Size(126, 24)
        Me.ICS202new.TabIndex = 52
        Me.ICS202new.Text = "Create New Entry Form"
        Me.ICS202new.Visible = False
        '
        'ICS202Enter
        '
        Me.ICS202Enter.Location = New System.Drawing.Point(15, 494)
        Me.ICS202Enter.Name = "ICS202Enter"
        Me.ICS202Enter.Size = New System.Drawing.Size(124, 24)
        Me.ICS202Enter.TabIndex = 51
        Me.ICS202Enter.Text = "Enter into ICS 202"
        '
        'ICS202Safety
        '
        Me.ICS202Safety.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ICS202Safety.Location = New System.Drawing.Point(10, 414)
        Me.ICS202Safety.MaxLength = 500
        Me.ICS202Safety.Name = "ICS202Safety"
        Me.ICS202Safety.Size = New System.Drawing.Size(640, 21)
        Me.ICS202Safety.TabIndex = 50
        Me.ICS202Safety.Text = "ICS202Safety"
        Me.ICS202Safety.Visible = False
        '
        'ICS202Weather
        '
        Me.ICS202Weather.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ICS202Weather.Location = New System.Drawing.Point(7, 243)
        Me.ICS202Weather.MaxLength = 250
        Me.ICS202Weather.Name = "ICS202Weather"
        Me.ICS202Weather.Size = New System.Drawing.Size(640, 56)
        Me.ICS202Weather.TabIndex = 48
        Me.ICS202Weather.Text = "ICS202Weather"
        '
        'ICS202Control
        '
        Me.ICS202Control.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ICS202Control.Location = New System.Drawing.Point(7, 151)
        Me.ICS202Control.MaxLength = 500
        Me.ICS202Control.Name = "ICS202Control"
        Me.ICS202Control.Size = New System.Drawing.Size(640, 73)
        Me.ICS202Control.TabIndex = 46
        Me.ICS202Control.Text = "ICS202Control"
        '
        'ICS202Objective
        '
        Me.ICS202Objective.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ICS202Objective.Location = New System.Drawing.Point(7, 92)
        Me.ICS202Objective.MaxLength = 250
        Me.ICS202Objective.Name = "ICS202Objective"
        Me.ICS202Objective.Size = New System.Drawing.Size(640, 40)
        Me.ICS202Objective.TabIndex = 44
        Me.ICS202Objective.Text = "ICS202Objective"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(688, 24)
        Me.MenuStrip1.TabIndex = 67
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem3, Me.MenuItem2, Me.MenuItem4, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'MenuItem3
        '
        Me.MenuItem3.Name = "MenuItem3"
        Me.MenuItem3.Size = New System.Drawing.Size(115, 22)
        Me.MenuItem3.Text = "Show ..."
        '
        'MenuItem2
        '
        Me.MenuItem2.Name = "MenuItem2"
        Me.MenuItem2.Size = New System.Drawing.Size(115, 22)
        Me.MenuItem2.Text = "Delete"
        '
        'MenuItem4
        '
        Me.MenuItem4.Name = "MenuItem4"
        Me.MenuItem4.Size = New System.Drawing.Size(115, 22)
        Me.MenuItem4.Text = "Print"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'PreparedDate
        '
        Me.PreparedDate.Location = New System.Drawing.Point(258, 451)
        Me.PreparedDate.Name = "PreparedDate"
        Me.PreparedDate.Size = New System.Drawing.Size(145, 20)
        Me.PreparedDate.TabIndex = 73
        '
        'PreparedBy
        '
        Me.PreparedBy.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.PreparedBy.Location = New System.Drawing.Point(62, 451)
        Me.PreparedBy.Name = "PreparedBy"
        Me.PreparedBy.Size = New System.Drawing.Size(137, 20)
        Me.PreparedBy.TabIndex = 72
        '
        'PeriodSelector
        '
        Me.PeriodSelector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PeriodSelector.FormattingEnabled = True
        Me.PeriodSelector.Location = New System.Drawing.Point(69, 32)
        Me.PeriodSelector.Name = "PeriodSelector"
        Me.PeriodSelector.Size = New System.Drawing.Size(199, 21)
        Me.PeriodSelector.TabIndex = 71
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(205, 449)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 26)
        Me.Label3.TabIndex = 70
        Me.Label3.Text = "Date Prepared:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 449)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 36)
        Me.Label2.TabIndex = 69
        Me.Label2.Text = "Prepared By:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 29)
        Me.Label1.TabIndex = 68
        Me.Label1.Text = "Operational Period"
        '
        'ICPname
        '
        Me.ICPname.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ICPname.FormattingEnabled = True
        Me.ICPname.Location = New System.Drawing.Point(365, 32)
        Me.ICPname.Name = "ICPname"
        Me.ICPname.Size = New System.Drawing.Size(290, 21)
        Me.ICPname.TabIndex = 75
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(301, 35)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(58, 13)
        Me.Label23.TabIndex = 74
        Me.Label23.Text = "ICP Name:"
        '
        'ICS202
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(688, 541)
        Me.ControlBox = False
        Me.Controls.Add(Me.ICPname)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.PreparedDate)
        Me.Controls.Add(Me.PreparedBy)
        Me.Controls.Add(Me.PeriodSelector)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.F018)
        Me.Controls.Add(Me.F015)
        Me.Controls.Add(Me.F014)
        Me.Controls.Add(Me.F016)
        Me.Controls.Add(Me.ICApproval)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.F009)
        Me.Controls.Add(Me.F011)
        Me.Controls.Add(Me.Ohours)
        Me.Controls.Add(Me.ICS202Beginning)
        Me.Controls.Add(Me.id)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.ICS202new)
        Me.Controls.Add(Me.ICS202Enter)
        Me.Controls.Add(Me.ICS202Safety)
        Me.Controls.Add(Me.ICS202Weather)
        Me.Controls.Add(Me.ICS202Control)
        Me.Controls.Add(Me.ICS202Objective)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(704, 580)
        Me.MinimumSize = New System.Drawing.Size(704, 580)
        Me.Name = "ICS202"
        Me.Text = "ICS202"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents F018 As System.Windows.Forms.Label
    Friend WithEvents F015 As System.Windows.Forms.Label
    Friend WithEvents F014 As System.Windows.Forms.Label
    Friend WithEvents F016 As System.Windows.Forms.Label
    Friend WithEvents ICApproval As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents F022 As System.Windows.Forms.TextBox
    Friend WithEvents F023 As System.Windows.Forms.CheckBox
    Friend WithEvents F021 As System.Windows.Forms.TextBox
    Friend WithEvents F032 As System.Windows.Forms.CheckBox
    Friend WithEvents F020 As System.Windows.Forms.TextBox
    Friend WithEvents F029 As System.Windows.Forms.CheckBox
    Friend WithEvents F019 As System.Windows.Forms.TextBox
    Friend WithEvents F026 As System.Windows.Forms.CheckBox
    Friend WithEvents F034 As System.Windows.Forms.CheckBox
    Friend WithEvents F031 As System.Windows.Forms.CheckBox
    Friend WithEvents F028 As System.Windows.Forms.CheckBox
    Friend WithEvents F025 As System.Windows.Forms.CheckBox
    Friend WithEvents F013 As System.Windows.Forms.CheckBox
    Friend WithEvents F033 As System.Windows.Forms.CheckBox
    Friend WithEvents F030 As System.Windows.Forms.CheckBox
    Friend WithEvents F027 As System.Windows.Forms.CheckBox
    Friend WithEvents F024 As System.Windows.Forms.CheckBox
    Friend WithEvents F012 As System.Windows.Forms.CheckBox
    Friend WithEvents F009 As System.Windows.Forms.TextBox
    Friend WithEvents F011 As System.Windows.Forms.CheckBox
    Friend WithEvents Ohours As System.Windows.Forms.Label
    Friend WithEvents ICS202Beginning As System.Windows.Forms.TextBox
    Friend WithEvents id As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ICS202new As System.Windows.Forms.Button
    Friend WithEvents ICS202Enter As System.Windows.Forms.Button
    Friend WithEvents ICS202Safety As System.Windows.Forms.RichTextBox
    Friend WithEvents ICS202Weather As System.Windows.Forms.RichTextBox
    Friend WithEvents ICS202Control As System.Windows.Forms.RichTextBox
    Friend WithEvents ICS202Objective As System.Windows.Forms.RichTextBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreparedDate As System.Windows.Forms.TextBox
    Friend WithEvents PreparedBy As System.Windows.Forms.TextBox
    Friend WithEvents PeriodSelector As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ICPname As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
End Class
