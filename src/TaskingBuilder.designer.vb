<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TaskingBuilder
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
        Me.ID = New System.Windows.Forms.Label()
        Me.RequestNames = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ICS202Objectives = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.MissionNumber = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.taskNo = New System.Windows.Forms.TextBox()
        Me.SortieNo = New System.Windows.Forms.TextBox()
        Me.btnEnterUpdate = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.safetyTime = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.safetyName = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.phone = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.preparedBy = New System.Windows.Forms.TextBox()
        Me.position = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.taskDeliverables = New System.Windows.Forms.RichTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.taskDescription = New System.Windows.Forms.RichTextBox()
        Me.status = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.requestNo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.durDTG = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RequestDTG = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ContactPhone = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ContactName = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.AgencyName = New System.Windows.Forms.ComboBox()
        Me.AgencyNameLabel = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ID
        '
        Me.ID.AutoSize = True
        Me.ID.Location = New System.Drawing.Point(752, 30)
        Me.ID.Name = "ID"
        Me.ID.Size = New System.Drawing.Size(18, 13)
        Me.ID.TabIndex = 30
        Me.ID.Text = "ID"
        '
        'RequestNames
        '
        Me.RequestNames.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RequestNames.FormattingEnabled = True
        Me.RequestNames.Items.AddRange(New Object() {"AFRCC", "ST. AERONAUTICS"})
        Me.RequestNames.Location = New System.Drawing.Point(371, 100)
        Me.RequestNames.Name = "RequestNames"
        Me.RequestNames.Size = New System.Drawing.Size(231, 21)
        Me.RequestNames.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(290, 103)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(71, 13)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "Short Names:"
        '
        'ICS202Objectives
        '
        Me.ICS202Objectives.Location = New System.Drawing.Point(118, 33)
        Me.ICS202Objectives.Name = "ICS202Objectives"
        Me.ICS202Objectives.Size = New System.Drawing.Size(612, 64)
        Me.ICS202Objectives.TabIndex = 18
        Me.ICS202Objectives.Text = "Continue to locate Red Cessna 152 N1234H missing on flight from ABH to INU." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Focus on Grid searches along route with attempts to obtain a minimum POD" & _
    " of 70%."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 30)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(101, 13)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "ICS-202 Objectives:"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(784, 24)
        Me.MenuStrip1.TabIndex = 53
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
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
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.SortieNo)
        Me.Panel1.Controls.Add(Me.btnEnterUpdate)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.taskDeliverables)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.taskDescription)
        Me.Panel1.Controls.Add(Me.status)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.requestNo)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.durDTG)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.RequestDTG)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.ContactPhone)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.ContactName)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.AgencyName)
        Me.Panel1.Controls.Add(Me.AgencyNameLabel)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(0, 127)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(784, 435)
        Me.Panel1.TabIndex = 54
        '
        'MissionNumber
        '
        Me.MissionNumber.FormattingEnabled = True
        Me.MissionNumber.Location = New System.Drawing.Point(108, 100)
        Me.MissionNumber.Name = "MissionNumber"
        Me.MissionNumber.Size = New System.Drawing.Size(157, 21)
        Me.MissionNumber.TabIndex = 76
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(20, 103)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(82, 13)
        Me.Label18.TabIndex = 77
        Me.Label18.Text = "Mission Number"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(495, 76)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 13)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Sortie"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.taskNo)
        Me.Panel2.Location = New System.Drawing.Point(631, 10)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(114, 35)
        Me.Panel2.TabIndex = 75
        Me.Panel2.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(13, 11)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(51, 13)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "Task No."
        '
        'taskNo
        '
        Me.taskNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.taskNo.Location = New System.Drawing.Point(66, 8)
        Me.taskNo.Name = "taskNo"
        Me.taskNo.ReadOnly = True
        Me.taskNo.Size = New System.Drawing.Size(45, 20)
        Me.taskNo.TabIndex = 1
        '
        'SortieNo
        '
        Me.SortieNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.SortieNo.Location = New System.Drawing.Point(535, 73)
        Me.SortieNo.Name = "SortieNo"
        Me.SortieNo.Size = New System.Drawing.Size(45, 20)
        Me.SortieNo.TabIndex = 7
        '
        'btnEnterUpdate
        '
        Me.btnEnterUpdate.Location = New System.Drawing.Point(380, 378)
        Me.btnEnterUpdate.Name = "btnEnterUpdate"
        Me.btnEnterUpdate.Size = New System.Drawing.Size(119, 46)
        Me.btnEnterUpdate.TabIndex = 62
        Me.btnEnterUpdate.Text = "Enter / Update"
        Me.btnEnterUpdate.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.safetyTime)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.safetyName)
        Me.GroupBox2.Location = New System.Drawing.Point(524, 364)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(250, 71)
        Me.GroupBox2.TabIndex = 74
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Safety Approval"
        '
        'safetyTime
        '
        Me.safetyTime.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.safetyTime.Location = New System.Drawing.Point(143, 40)
        Me.safetyTime.Name = "safetyTime"
        Me.safetyTime.Size = New System.Drawing.Size(95, 20)
        Me.safetyTime.TabIndex = 15
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(16, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(114, 17)
        Me.Label15.TabIndex = 43
        Me.Label15.Text = "Name:"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(140, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(114, 17)
        Me.Label16.TabIndex = 47
        Me.Label16.Text = "Time"
        '
        'safetyName
        '
        Me.safetyName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.safetyName.Location = New System.Drawing.Point(19, 40)
        Me.safetyName.Name = "safetyName"
        Me.safetyName.Size = New System.Drawing.Size(118, 20)
        Me.safetyName.TabIndex = 14
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.phone)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.preparedBy)
        Me.GroupBox1.Controls.Add(Me.position)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 364)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(342, 71)
        Me.GroupBox1.TabIndex = 73
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Prepared By:"
        '
        'phone
        '
        Me.phone.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.phone.Location = New System.Drawing.Point(214, 40)
        Me.phone.Name = "phone"
        Me.phone.Size = New System.Drawing.Size(95, 20)
        Me.phone.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(114, 17)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = "Name:"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(211, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(114, 17)
        Me.Label14.TabIndex = 47
        Me.Label14.Text = "Phone"
        '
        'preparedBy
        '
        Me.preparedBy.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.preparedBy.Location = New System.Drawing.Point(19, 40)
        Me.preparedBy.Name = "preparedBy"
        Me.preparedBy.Size = New System.Drawing.Size(118, 20)
        Me.preparedBy.TabIndex = 11
        '
        'position
        '
        Me.position.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.position.Location = New System.Drawing.Point(146, 40)
        Me.position.Name = "position"
        Me.position.Size = New System.Drawing.Size(59, 20)
        Me.position.TabIndex = 12
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(143, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(114, 17)
        Me.Label9.TabIndex = 45
        Me.Label9.Text = "Position:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 240)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 13)
        Me.Label6.TabIndex = 72
        Me.Label6.Text = "Deliverables"
        '
        'taskDeliverables
        '
        Me.taskDeliverables.AcceptsTab = True
        Me.taskDeliverables.Location = New System.Drawing.Point(14, 260)
        Me.taskDeliverables.Name = "taskDeliverables"
        Me.taskDeliverables.Size = New System.Drawing.Size(758, 98)
        Me.taskDeliverables.TabIndex = 61
        Me.taskDeliverables.Text = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(18, 116)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(114, 17)
        Me.Label5.TabIndex = 71
        Me.Label5.Text = "Task Description"
        '
        'taskDescription
        '
        Me.taskDescription.AcceptsTab = True
        Me.taskDescription.Location = New System.Drawing.Point(14, 136)
        Me.taskDescription.Name = "taskDescription"
        Me.taskDescription.Size = New System.Drawing.Size(753, 96)
        Me.taskDescription.TabIndex = 60
        Me.taskDescription.Text = ""
        '
        'status
        '
        Me.status.FormattingEnabled = True
        Me.status.Items.AddRange(New Object() {"Queued", "Complete", "Pending Release", "Approved/Released", "Cancel"})
        Me.status.Location = New System.Drawing.Point(644, 70)
        Me.status.Name = "status"
        Me.status.Size = New System.Drawing.Size(114, 21)
        Me.status.TabIndex = 59
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(603, 73)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 70
        Me.Label4.Text = "Status"
        '
        'requestNo
        '
        Me.requestNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.requestNo.Location = New System.Drawing.Point(366, 73)
        Me.requestNo.Name = "requestNo"
        Me.requestNo.Size = New System.Drawing.Size(96, 20)
        Me.requestNo.TabIndex = 58
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(313, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 29)
        Me.Label3.TabIndex = 69
        Me.Label3.Text = "Request Number"
        '
        'durDTG
        '
        Me.durDTG.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.durDTG.Location = New System.Drawing.Point(211, 73)
        Me.durDTG.Name = "durDTG"
        Me.durDTG.Size = New System.Drawing.Size(96, 20)
        Me.durDTG.TabIndex = 57
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(177, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 29)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "Time Due"
        '
        'RequestDTG
        '
        Me.RequestDTG.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RequestDTG.Location = New System.Drawing.Point(75, 73)
        Me.RequestDTG.Name = "RequestDTG"
        Me.RequestDTG.Size = New System.Drawing.Size(96, 20)
        Me.RequestDTG.TabIndex = 56
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(22, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 29)
        Me.Label1.TabIndex = 67
        Me.Label1.Text = "Request Time"
        '
        'ContactPhone
        '
        Me.ContactPhone.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ContactPhone.Location = New System.Drawing.Point(489, 21)
        Me.ContactPhone.Name = "ContactPhone"
        Me.ContactPhone.Size = New System.Drawing.Size(114, 20)
        Me.ContactPhone.TabIndex = 55
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(449, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(38, 13)
        Me.Label12.TabIndex = 66
        Me.Label12.Text = "Phone"
        '
        'ContactName
        '
        Me.ContactName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ContactName.Location = New System.Drawing.Point(232, 23)
        Me.ContactName.Name = "ContactName"
        Me.ContactName.Size = New System.Drawing.Size(201, 20)
        Me.ContactName.TabIndex = 54
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(182, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(54, 35)
        Me.Label11.TabIndex = 65
        Me.Label11.Text = "Contact Name"
        '
        'AgencyName
        '
        Me.AgencyName.FormattingEnabled = True
        Me.AgencyName.Items.AddRange(New Object() {"AFRCC", "ST. AERONAUTICS"})
        Me.AgencyName.Location = New System.Drawing.Point(62, 24)
        Me.AgencyName.Name = "AgencyName"
        Me.AgencyName.Size = New System.Drawing.Size(114, 21)
        Me.AgencyName.TabIndex = 53
        '
        'AgencyNameLabel
        '
        Me.AgencyNameLabel.Location = New System.Drawing.Point(21, 27)
        Me.AgencyNameLabel.Name = "AgencyNameLabel"
        Me.AgencyNameLabel.Size = New System.Drawing.Size(43, 13)
        Me.AgencyNameLabel.TabIndex = 64
        Me.AgencyNameLabel.Text = "Agency"
        '
        'TaskingBuilder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.ControlBox = False
        Me.Controls.Add(Me.MissionNumber)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.ID)
        Me.Controls.Add(Me.RequestNames)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.ICS202Objectives)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximumSize = New System.Drawing.Size(800, 600)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "TaskingBuilder"
        Me.Text = "TASK REQUEST FORM (All times are GMT)"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ID As System.Windows.Forms.Label
    Friend WithEvents RequestNames As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ICS202Objectives As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents taskNo As System.Windows.Forms.TextBox
    Friend WithEvents btnEnterUpdate As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents safetyTime As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents safetyName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents phone As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents preparedBy As System.Windows.Forms.TextBox
    Friend WithEvents position As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents taskDeliverables As System.Windows.Forms.RichTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents taskDescription As System.Windows.Forms.RichTextBox
    Friend WithEvents status As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents requestNo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents durDTG As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RequestDTG As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents SortieNo As System.Windows.Forms.TextBox
    Friend WithEvents ContactPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ContactName As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents AgencyName As System.Windows.Forms.ComboBox
    Friend WithEvents AgencyNameLabel As System.Windows.Forms.Label
    Friend WithEvents MissionNumber As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
End Class
