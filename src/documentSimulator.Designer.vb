<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class documentSimulator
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
        Me.BaseTime = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.label2 = New System.Windows.Forms.Label()
        Me.ICS211Delay = New System.Windows.Forms.TextBox()
        Me.ICS202Delay = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ICS203Delay = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ICS205Delay = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ICS206Delay = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ICS208Delay = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BaseTime
        '
        Me.BaseTime.AutoSize = True
        Me.BaseTime.Location = New System.Drawing.Point(40, 38)
        Me.BaseTime.Name = "BaseTime"
        Me.BaseTime.Size = New System.Drawing.Size(39, 13)
        Me.BaseTime.TabIndex = 0
        Me.BaseTime.Text = "Label1"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 10000
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(40, 89)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(75, 13)
        Me.label2.TabIndex = 1
        Me.label2.Text = "ICS-211 Delay"
        '
        'ICS211Delay
        '
        Me.ICS211Delay.Location = New System.Drawing.Point(121, 89)
        Me.ICS211Delay.Name = "ICS211Delay"
        Me.ICS211Delay.Size = New System.Drawing.Size(100, 20)
        Me.ICS211Delay.TabIndex = 2
        Me.ICS211Delay.Text = "30"
        '
        'ICS202Delay
        '
        Me.ICS202Delay.Location = New System.Drawing.Point(121, 125)
        Me.ICS202Delay.Name = "ICS202Delay"
        Me.ICS202Delay.Size = New System.Drawing.Size(100, 20)
        Me.ICS202Delay.TabIndex = 4
        Me.ICS202Delay.Text = "45"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(40, 125)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "ICS-202 Delay"
        '
        'ICS203Delay
        '
        Me.ICS203Delay.Location = New System.Drawing.Point(121, 163)
        Me.ICS203Delay.Name = "ICS203Delay"
        Me.ICS203Delay.Size = New System.Drawing.Size(100, 20)
        Me.ICS203Delay.TabIndex = 6
        Me.ICS203Delay.Text = "60"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(40, 163)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "ICS-204 Delay"
        '
        'ICS205Delay
        '
        Me.ICS205Delay.Location = New System.Drawing.Point(121, 202)
        Me.ICS205Delay.Name = "ICS205Delay"
        Me.ICS205Delay.Size = New System.Drawing.Size(100, 20)
        Me.ICS205Delay.TabIndex = 8
        Me.ICS205Delay.Text = "85"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(40, 202)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "ICS-205 Delay"
        '
        'ICS206Delay
        '
        Me.ICS206Delay.Location = New System.Drawing.Point(121, 243)
        Me.ICS206Delay.Name = "ICS206Delay"
        Me.ICS206Delay.Size = New System.Drawing.Size(100, 20)
        Me.ICS206Delay.TabIndex = 10
        Me.ICS206Delay.Text = "100"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(40, 243)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "ICS-206 Delay"
        '
        'ICS208Delay
        '
        Me.ICS208Delay.Location = New System.Drawing.Point(121, 287)
        Me.ICS208Delay.Name = "ICS208Delay"
        Me.ICS208Delay.Size = New System.Drawing.Size(100, 20)
        Me.ICS208Delay.TabIndex = 12
        Me.ICS208Delay.Text = "120"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(40, 287)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "ICS-208 Delay"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(283, 24)
        Me.MenuStrip1.TabIndex = 13
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(93, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'documentSimulator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(283, 351)
        Me.ControlBox = False
        Me.Controls.Add(Me.ICS208Delay)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ICS206Delay)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ICS205Delay)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ICS203Delay)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ICS202Delay)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ICS211Delay)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.BaseTime)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximumSize = New System.Drawing.Size(299, 390)
        Me.MinimumSize = New System.Drawing.Size(299, 390)
        Me.Name = "documentSimulator"
        Me.Text = "documentSimulator"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BaseTime As Label
    Friend WithEvents Timer1 As Timer
    Friend WithEvents label2 As Label
    Friend WithEvents ICS211Delay As TextBox
    Friend WithEvents ICS202Delay As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ICS203Delay As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents ICS205Delay As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents ICS206Delay As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents ICS208Delay As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
End Class
