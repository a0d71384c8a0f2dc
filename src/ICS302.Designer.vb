<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ICS302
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
        Me.leads = New System.Windows.Forms.ComboBox()
        Me.LeadType = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.leadRecieved = New System.Windows.Forms.Label()
        Me.leadClosed = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LeadNum = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenleadsFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.showAll = New System.Windows.Forms.RadioButton()
        Me.showOpen = New System.Windows.Forms.RadioButton()
        Me.showClosed = New System.Windows.Forms.RadioButton()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(30, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "leads"
        '
        'leads
        '
        Me.leads.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.leads.FormattingEnabled = True
        Me.leads.Location = New System.Drawing.Point(33, 47)
        Me.leads.Name = "leads"
        Me.leads.Size = New System.Drawing.Size(215, 21)
        Me.leads.TabIndex = 1
        '
        'LeadType
        '
        Me.LeadType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LeadType.FormattingEnabled = True
        Me.LeadType.Items.AddRange(New Object() {"Sighting", "Burn Area", "Sound", "Pilot Info", "Smoke", "Psngr Info", "aircraft Info", "Wreckage", "Signal", "Bkn Trees", "Other"})
        Me.LeadType.Location = New System.Drawing.Point(33, 153)
        Me.LeadType.Name = "LeadType"
        Me.LeadType.Size = New System.Drawing.Size(121, 21)
        Me.LeadType.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(30, 137)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Lead Type"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(30, 188)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Received"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(30, 248)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Closed  (Right Click to clear)"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(72, 322)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(124, 23)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Save / Update"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'leadRecieved
        '
        Me.leadRecieved.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.leadRecieved.Location = New System.Drawing.Point(33, 205)
        Me.leadRecieved.Name = "leadRecieved"
        Me.leadRecieved.Size = New System.Drawing.Size(215, 32)
        Me.leadRecieved.TabIndex = 9
        '
        'leadClosed
        '
        Me.leadClosed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.leadClosed.Location = New System.Drawing.Point(33, 272)
        Me.leadClosed.Name = "leadClosed"
        Me.leadClosed.Size = New System.Drawing.Size(215, 32)
        Me.leadClosed.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(177, 137)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Lead '"
        '
        'LeadNum
        '
        Me.LeadNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LeadNum.Location = New System.Drawing.Point(183, 153)
        Me.LeadNum.Name = "LeadNum"
        Me.LeadNum.Size = New System.Drawing.Size(65, 30)
        Me.LeadNum.TabIndex = 12
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(276, 24)
        Me.MenuStrip1.TabIndex = 13
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenleadsFolderToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenleadsFolderToolStripMenuItem
        '
        Me.OpenleadsFolderToolStripMenuItem.Name = "OpenleadsFolderToolStripMenuItem"
        Me.OpenleadsFolderToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.OpenleadsFolderToolStripMenuItem.Text = "Open leads Folder"
        '
        'showAll
        '
        Me.showAll.AutoSize = True
        Me.showAll.Checked = True
        Me.showAll.Location = New System.Drawing.Point(33, 74)
        Me.showAll.Name = "showAll"
        Me.showAll.Size = New System.Drawing.Size(36, 17)
        Me.showAll.TabIndex = 14
        Me.showAll.TabStop = True
        Me.showAll.Text = "All"
        Me.showAll.UseVisualStyleBackColor = True
        '
        'showOpen
        '
        Me.showOpen.AutoSize = True
        Me.showOpen.Location = New System.Drawing.Point(84, 74)
        Me.showOpen.Name = "showOpen"
        Me.showOpen.Size = New System.Drawing.Size(51, 17)
        Me.showOpen.TabIndex = 15
        Me.showOpen.Text = "Open"
        Me.showOpen.UseVisualStyleBackColor = True
        '
        'showClosed
        '
        Me.showClosed.AutoSize = True
        Me.showClosed.Location = New System.Drawing.Point(151, 74)
        Me.showClosed.Name = "showClosed"
        Me.showClosed.Size = New System.Drawing.Size(57, 17)
        Me.showClosed.TabIndex = 16
        Me.showClosed.Text = "Closed"
        Me.showClosed.UseVisualStyleBackColor = True
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ICS302
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(276, 361)
        Me.ControlBox = False
        Me.Controls.Add(Me.showClosed)
        Me.Controls.Add(Me.showOpen)
        Me.Controls.Add(Me.showAll)
        Me.Controls.Add(Me.LeadNum)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.leadClosed)
        Me.Controls.Add(Me.leadRecieved)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LeadType)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.leads)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(292, 400)
        Me.MinimumSize = New System.Drawing.Size(292, 400)
        Me.Name = "ICS302"
        Me.Text = "ICS302 - leads"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents leads As ComboBox
    Friend WithEvents LeadType As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents leadRecieved As Label
    Friend WithEvents leadClosed As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents LeadNum As Label
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenleadsFolderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents showAll As RadioButton
    Friend WithEvents showOpen As RadioButton
    Friend WithEvents showClosed As RadioButton
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
End Class
