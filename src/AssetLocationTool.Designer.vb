<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AssetLocationTool
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LatDegrees = New System.Windows.Forms.TextBox()
        Me.LatMinutes = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LongMinutes = New System.Windows.Forms.TextBox()
        Me.LongDegrees = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.eventDate = New System.Windows.Forms.TextBox()
        Me.FAAapt = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CancelButton1 = New System.Windows.Forms.Button()
        Me.EnterButton = New System.Windows.Forms.Button()
        Me.ATA = New System.Windows.Forms.RadioButton()
        Me.Enroute = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.AssetID = New System.Windows.Forms.ComboBox()
        Me.EventTime = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.WMIRSsortie = New System.Windows.Forms.ComboBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(300, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 13)
        Me.Label9.TabIndex = 39
        Me.Label9.Text = "Sortie:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.LatDegrees)
        Me.Panel1.Controls.Add(Me.LatMinutes)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.LongMinutes)
        Me.Panel1.Controls.Add(Me.LongDegrees)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Location = New System.Drawing.Point(47, 166)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(424, 84)
        Me.Panel1.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Latitude Degrees:"
        '
        'LatDegrees
        '
        Me.LatDegrees.Location = New System.Drawing.Point(116, 14)
        Me.LatDegrees.Name = "LatDegrees"
        Me.LatDegrees.Size = New System.Drawing.Size(65, 20)
        Me.LatDegrees.TabIndex = 0
        '
        'LatMinutes
        '
        Me.LatMinutes.Location = New System.Drawing.Point(296, 14)
        Me.LatMinutes.Name = "LatMinutes"
        Me.LatMinutes.Size = New System.Drawing.Size(103, 20)
        Me.LatMinutes.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(193, 55)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Longitude Minutes:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(202, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Latitude Minutes:"
        '
        'LongMinutes
        '
        Me.LongMinutes.Location = New System.Drawing.Point(296, 52)
        Me.LongMinutes.Name = "LongMinutes"
        Me.LongMinutes.Size = New System.Drawing.Size(103, 20)
        Me.LongMinutes.TabIndex = 3
        '
        'LongDegrees
        '
        Me.LongDegrees.Location = New System.Drawing.Point(116, 52)
        Me.LongDegrees.Name = "LongDegrees"
        Me.LongDegrees.Size = New System.Drawing.Size(65, 20)
        Me.LongDegrees.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Longitude Degrees:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(51, 121)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 13)
        Me.Label8.TabIndex = 38
        Me.Label8.Text = "Event Date:"
        '
        'eventDate
        '
        Me.eventDate.Location = New System.Drawing.Point(123, 116)
        Me.eventDate.Name = "eventDate"
        Me.eventDate.Size = New System.Drawing.Size(78, 20)
        Me.eventDate.TabIndex = 2
        '
        'FAAapt
        '
        Me.FAAapt.Location = New System.Drawing.Point(245, 202)
        Me.FAAapt.Name = "FAAapt"
        Me.FAAapt.Size = New System.Drawing.Size(65, 20)
        Me.FAAapt.TabIndex = 36
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(139, 205)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(106, 13)
        Me.Label7.TabIndex = 37
        Me.Label7.Text = "FAA Airport Identifier:"
        '
        'CancelButton1
        '
        Me.CancelButton1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton1.Location = New System.Drawing.Point(330, 273)
        Me.CancelButton1.Name = "CancelButton1"
        Me.CancelButton1.Size = New System.Drawing.Size(75, 23)
        Me.CancelButton1.TabIndex = 8
        Me.CancelButton1.Text = "Cancel"
        Me.CancelButton1.UseVisualStyleBackColor = True
        '
        'EnterButton
        '
        Me.EnterButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.EnterButton.Location = New System.Drawing.Point(149, 273)
        Me.EnterButton.Name = "EnterButton"
        Me.EnterButton.Size = New System.Drawing.Size(75, 23)
        Me.EnterButton.TabIndex = 7
        Me.EnterButton.Text = "Enter"
        Me.EnterButton.UseVisualStyleBackColor = True
        '
        'ATA
        '
        Me.ATA.AutoSize = True
        Me.ATA.Location = New System.Drawing.Point(425, 120)
        Me.ATA.Name = "ATA"
        Me.ATA.Size = New System.Drawing.Size(46, 17)
        Me.ATA.TabIndex = 5
        Me.ATA.Text = "ATA"
        Me.ATA.UseVisualStyleBackColor = True
        '
        'Enroute
        '
        Me.Enroute.AutoSize = True
        Me.Enroute.Checked = True
        Me.Enroute.Location = New System.Drawing.Point(357, 119)
        Me.Enroute.Name = "Enroute"
        Me.Enroute.Size = New System.Drawing.Size(62, 17)
        Me.Enroute.TabIndex = 4
        Me.Enroute.TabStop = True
        Me.Enroute.Text = "Enroute"
        Me.Enroute.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(207, 119)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 13)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Time: (24 hr)"
        '
        'AssetID
        '
        Me.AssetID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.AssetID.FormattingEnabled = True
        Me.AssetID.Location = New System.Drawing.Point(107, 50)
        Me.AssetID.Name = "AssetID"
        Me.AssetID.Size = New System.Drawing.Size(121, 21)
        Me.AssetID.TabIndex = 0
        '
        'EventTime
        '
        Me.EventTime.Location = New System.Drawing.Point(279, 117)
        Me.EventTime.Name = "EventTime"
        Me.EventTime.Size = New System.Drawing.Size(67, 20)
        Me.EventTime.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(50, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Call Sign:"
        '
        'WMIRSsortie
        '
        Me.WMIRSsortie.FormattingEnabled = True
        Me.WMIRSsortie.Location = New System.Drawing.Point(357, 53)
        Me.WMIRSsortie.Name = "WMIRSsortie"
        Me.WMIRSsortie.Size = New System.Drawing.Size(121, 21)
        Me.WMIRSsortie.TabIndex = 1
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(514, 24)
        Me.MenuStrip1.TabIndex = 40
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
        'AssetLocationTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(514, 316)
        Me.ControlBox = False
        Me.Controls.Add(Me.WMIRSsortie)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.eventDate)
        Me.Controls.Add(Me.FAAapt)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.CancelButton1)
        Me.Controls.Add(Me.EnterButton)
        Me.Controls.Add(Me.ATA)
        Me.Controls.Add(Me.Enroute)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.AssetID)
        Me.Controls.Add(Me.EventTime)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "AssetLocationTool"
        Me.Text = "AssetLocationTool"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LatDegrees As System.Windows.Forms.TextBox
    Friend WithEvents LatMinutes As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LongMinutes As System.Windows.Forms.TextBox
    Friend WithEvents LongDegrees As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents eventDate As System.Windows.Forms.TextBox
    Friend WithEvents FAAapt As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CancelButton1 As System.Windows.Forms.Button
    Friend WithEvents EnterButton As System.Windows.Forms.Button
    Friend WithEvents ATA As System.Windows.Forms.RadioButton
    Friend WithEvents Enroute As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents AssetID As System.Windows.Forms.ComboBox
    Friend WithEvents EventTime As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents WMIRSsortie As System.Windows.Forms.ComboBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
