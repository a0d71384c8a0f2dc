<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TaskBuilder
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.targetList = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.shortName = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TaskNo = New System.Windows.Forms.TextBox()
        Me.RequestNo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.reqstDTG = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dueDTG = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Agency = New System.Windows.Forms.ComboBox()
        Me.Contact = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Phone = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintTaskRequestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.newShortName = New System.Windows.Forms.TextBox()
        Me.assignedToSortie = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SyncToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TaskingstatusSummaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MinimizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteSelectedTaskingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.email = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.priority = New System.Windows.Forms.ComboBox()
        Me.sortieType = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.MissionNumber = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.targetList)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(453, 40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(319, 485)
        Me.Panel1.TabIndex = 0
        '
        'targetList
        '
        Me.targetList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.targetList.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.targetList.FormattingEnabled = True
        Me.targetList.ItemHeight = 18
        Me.targetList.Location = New System.Drawing.Point(24, 36)
        Me.targetList.Name = "targetList"
        Me.targetList.Size = New System.Drawing.Size(278, 418)
        Me.targetList.Sorted = True
        Me.targetList.TabIndex = 5
        Me.targetList.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(21, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(155, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Available Targets (Yellow color)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 305)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Included Targets (Purple color)"
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.ColumnHeadersVisible = False
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1})
        Me.Grid.Enabled = False
        Me.Grid.Location = New System.Drawing.Point(16, 321)
        Me.Grid.Name = "Grid"
        Me.Grid.ReadOnly = True
        Me.Grid.RowHeadersVisible = False
        Me.Grid.Size = New System.Drawing.Size(419, 191)
        Me.Grid.TabIndex = 2
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column1.HeaderText = "Column1"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(27, 531)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(180, 22)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Create / Update Task Request"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 91)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Short Name"
        '
        'shortName
        '
        Me.shortName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.shortName.FormattingEnabled = True
        Me.shortName.Location = New System.Drawing.Point(15, 105)
        Me.shortName.Name = "shortName"
        Me.shortName.Size = New System.Drawing.Size(202, 21)
        Me.shortName.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(244, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Task No."
        '
        'TaskNo
        '
        Me.TaskNo.Location = New System.Drawing.Point(247, 109)
        Me.TaskNo.Name = "TaskNo"
        Me.TaskNo.ReadOnly = True
        Me.TaskNo.Size = New System.Drawing.Size(63, 20)
        Me.TaskNo.TabIndex = 4
        '
        'RequestNo
        '
        Me.RequestNo.Location = New System.Drawing.Point(331, 109)
        Me.RequestNo.Name = "RequestNo"
        Me.RequestNo.Size = New System.Drawing.Size(95, 20)
        Me.RequestNo.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(329, 93)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Request No."
        '
        'reqstDTG
        '
        Me.reqstDTG.Location = New System.Drawing.Point(18, 147)
        Me.reqstDTG.Name = "reqstDTG"
        Me.reqstDTG.Size = New System.Drawing.Size(104, 20)
        Me.reqstDTG.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 131)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Request DTG"
        '
        'dueDTG
        '
        Me.dueDTG.Location = New System.Drawing.Point(139, 147)
        Me.dueDTG.Name = "dueDTG"
        Me.dueDTG.Size = New System.Drawing.Size(96, 20)
        Me.dueDTG.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(136, 131)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Due DTG"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(13, 66)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Agency"
        '
        'Agency
        '
        Me.Agency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Agency.FormattingEnabled = True
        Me.Agency.Location = New System.Drawing.Point(64, 63)
        Me.Agency.Name = "Agency"
        Me.Agency.Size = New System.Drawing.Size(169, 21)
        Me.Agency.TabIndex = 1
        '
        'Contact
        '
        Me.Contact.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Contact.Location = New System.Drawing.Point(15, 192)
        Me.Contact.Name = "Contact"
        Me.Contact.Size = New System.Drawing.Size(216, 20)
        Me.Contact.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 176)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Contact"
        '
        'Phone
        '
        Me.Phone.Location = New System.Drawing.Point(16, 231)
        Me.Phone.Name = "Phone"
        Me.Phone.Size = New System.Drawing.Size(216, 20)
        Me.Phone.TabIndex = 11
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(17, 215)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(38, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Phone"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 24)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(784, 24)
        Me.MenuStrip1.TabIndex = 20
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintTaskRequestToolStripMenuItem, Me.DeleteToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'PrintTaskRequestToolStripMenuItem
        '
        Me.PrintTaskRequestToolStripMenuItem.Name = "PrintTaskRequestToolStripMenuItem"
        Me.PrintTaskRequestToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.PrintTaskRequestToolStripMenuItem.Text = "Print Task Request"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'newShortName
        '
        Me.newShortName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.newShortName.Location = New System.Drawing.Point(16, 107)
        Me.newShortName.MaxLength = 35
        Me.newShortName.Name = "newShortName"
        Me.newShortName.Size = New System.Drawing.Size(201, 20)
        Me.newShortName.TabIndex = 3
        Me.newShortName.Visible = False
        '
        'assignedToSortie
        '
        Me.assignedToSortie.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.assignedToSortie.Location = New System.Drawing.Point(331, 147)
        Me.assignedToSortie.Name = "assignedToSortie"
        Me.assignedToSortie.Size = New System.Drawing.Size(96, 20)
        Me.assignedToSortie.TabIndex = 8
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(329, 131)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(92, 13)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Assigned to Sortie"
        '
        'MenuStrip2
        '
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(784, 24)
        Me.MenuStrip2.TabIndex = 24
        Me.MenuStrip2.Text = "MenuStrip2"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SyncToolStripMenuItem, Me.TaskingstatusSummaryToolStripMenuItem, Me.MinimizeToolStripMenuItem, Me.PrintToolStripMenuItem, Me.DeleteSelectedTaskingToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(37, 20)
        Me.ToolStripMenuItem1.Text = "File"
        '
        'SyncToolStripMenuItem
        '
        Me.SyncToolStripMenuItem.Name = "SyncToolStripMenuItem"
        Me.SyncToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.SyncToolStripMenuItem.Text = "Sync"
        '
        'TaskingstatusSummaryToolStripMenuItem
        '
        Me.TaskingstatusSummaryToolStripMenuItem.Name = "TaskingstatusSummaryToolStripMenuItem"
        Me.TaskingstatusSummaryToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.TaskingstatusSummaryToolStripMenuItem.Text = "Tasking Status Summary"
        '
        'MinimizeToolStripMenuItem
        '
        Me.MinimizeToolStripMenuItem.Name = "MinimizeToolStripMenuItem"
        Me.MinimizeToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.MinimizeToolStripMenuItem.Text = "Minimize"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.PrintToolStripMenuItem.Text = "Print"
        '
        'DeleteSelectedTaskingToolStripMenuItem
        '
        Me.DeleteSelectedTaskingToolStripMenuItem.Name = "DeleteSelectedTaskingToolStripMenuItem"
        Me.DeleteSelectedTaskingToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.DeleteSelectedTaskingToolStripMenuItem.Text = "Delete Selected Tasking"
        Me.DeleteSelectedTaskingToolStripMenuItem.Visible = False
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'email
        '
        Me.email.Location = New System.Drawing.Point(16, 270)
        Me.email.Name = "email"
        Me.email.Size = New System.Drawing.Size(216, 20)
        Me.email.TabIndex = 12
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(21, 254)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(32, 13)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Email"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(259, 68)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(38, 13)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "Priority"
        '
        'priority
        '
        Me.priority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.priority.FormattingEnabled = True
        Me.priority.Items.AddRange(New Object() {"High", "Medium", "Low", "All"})
        Me.priority.Location = New System.Drawing.Point(303, 65)
        Me.priority.Name = "priority"
        Me.priority.Size = New System.Drawing.Size(121, 21)
        Me.priority.TabIndex = 2
        '
        'sortieType
        '
        Me.sortieType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sortieType.FormattingEnabled = True
        Me.sortieType.Items.AddRange(New Object() {"Photo", "Grid", "Recon"})
        Me.sortieType.Location = New System.Drawing.Point(302, 191)
        Me.sortieType.Name = "sortieType"
        Me.sortieType.Size = New System.Drawing.Size(121, 21)
        Me.sortieType.TabIndex = 10
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(265, 194)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(31, 13)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "Type"
        '
        'MissionNumber
        '
        Me.MissionNumber.FormattingEnabled = True
        Me.MissionNumber.Location = New System.Drawing.Point(100, 32)
        Me.MissionNumber.Name = "MissionNumber"
        Me.MissionNumber.Size = New System.Drawing.Size(157, 21)
        Me.MissionNumber.TabIndex = 0
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(12, 35)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(82, 13)
        Me.Label18.TabIndex = 79
        Me.Label18.Text = "Mission Number"
        '
        'TaskBuilder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.ControlBox = False
        Me.Controls.Add(Me.MissionNumber)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.sortieType)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.priority)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.email)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.assignedToSortie)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.newShortName)
        Me.Controls.Add(Me.Phone)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Contact)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Agency)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.dueDTG)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.reqstDTG)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.RequestNo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TaskNo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.shortName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.MenuStrip2)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(800, 600)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "TaskBuilder"
        Me.Text = "TaskBuilder"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents shortName As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TaskNo As System.Windows.Forms.TextBox
    Friend WithEvents RequestNo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents reqstDTG As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dueDTG As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Agency As System.Windows.Forms.ComboBox
    Friend WithEvents Contact As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Phone As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintTaskRequestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents targetList As System.Windows.Forms.ListBox
    Friend WithEvents newShortName As System.Windows.Forms.TextBox
    Friend WithEvents assignedToSortie As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SyncToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents email As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TaskingstatusSummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MinimizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents priority As System.Windows.Forms.ComboBox
    Friend WithEvents sortieType As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteSelectedTaskingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MissionNumber As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
End Class
