<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class inputSortiePOD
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
        Me.sortieSelecttor = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.sectionSelector = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.gridSelector = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chartSelector = New System.Windows.Forms.ComboBox()
        Me.POD = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select Sortie Number"
        '
        'sortieSelecttor
        '
        Me.sortieSelecttor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sortieSelecttor.FormattingEnabled = True
        Me.sortieSelecttor.Location = New System.Drawing.Point(15, 54)
        Me.sortieSelecttor.Name = "sortieSelecttor"
        Me.sortieSelecttor.Size = New System.Drawing.Size(138, 21)
        Me.sortieSelecttor.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(135, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Sections"
        '
        'sectionSelector
        '
        Me.sectionSelector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sectionSelector.FormattingEnabled = True
        Me.sectionSelector.Items.AddRange(New Object() {"_ALL", "A", "A B", "A B C", "A B D", "A C", "A C D", "A D", "B", "B C", "B C D", "B D", "C", "C D", "D"})
        Me.sectionSelector.Location = New System.Drawing.Point(138, 116)
        Me.sectionSelector.Name = "sectionSelector"
        Me.sectionSelector.Size = New System.Drawing.Size(89, 21)
        Me.sectionSelector.Sorted = True
        Me.sectionSelector.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(74, 97)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(26, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Grid"
        '
        'gridSelector
        '
        Me.gridSelector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.gridSelector.FormattingEnabled = True
        Me.gridSelector.Location = New System.Drawing.Point(74, 116)
        Me.gridSelector.Name = "gridSelector"
        Me.gridSelector.Size = New System.Drawing.Size(59, 21)
        Me.gridSelector.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 97)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Chart"
        '
        'chartSelector
        '
        Me.chartSelector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.chartSelector.FormattingEnabled = True
        Me.chartSelector.Location = New System.Drawing.Point(15, 116)
        Me.chartSelector.Name = "chartSelector"
        Me.chartSelector.Size = New System.Drawing.Size(53, 21)
        Me.chartSelector.TabIndex = 7
        '
        'POD
        '
        Me.POD.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.POD.Location = New System.Drawing.Point(242, 116)
        Me.POD.Name = "POD"
        Me.POD.Size = New System.Drawing.Size(74, 20)
        Me.POD.TabIndex = 20
        Me.POD.Text = "0"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(239, 97)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(30, 13)
        Me.Label14.TabIndex = 21
        Me.Label14.Text = "POD"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(88, 168)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(159, 23)
        Me.Button1.TabIndex = 22
        Me.Button1.Text = "Save POD"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button2.Location = New System.Drawing.Point(89, 223)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(159, 23)
        Me.Button2.TabIndex = 23
        Me.Button2.Text = "Quit"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(338, 24)
        Me.MenuStrip1.TabIndex = 24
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
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'inputSortiePOD
        '
        Me.AcceptButton = Me.Button2
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(338, 258)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.POD)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.sectionSelector)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.gridSelector)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.chartSelector)
        Me.Controls.Add(Me.sortieSelecttor)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximumSize = New System.Drawing.Size(354, 297)
        Me.MinimumSize = New System.Drawing.Size(354, 297)
        Me.Name = "inputSortiePOD"
        Me.Text = "Input Sortie POD"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents sortieSelecttor As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents sectionSelector As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents gridSelector As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chartSelector As System.Windows.Forms.ComboBox
    Friend WithEvents POD As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
End Class
