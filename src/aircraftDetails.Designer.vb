<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class aircraftDetails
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
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Burn = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.homeBase = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.colors = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.range = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cruise = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.corp = New System.Windows.Forms.CheckBox()
        Me.CAPFLT = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.seats = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.model = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tail = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ACequipment = New System.Windows.Forms.CheckedListBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(210, 92)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 24)
        Me.Label10.TabIndex = 45
        Me.Label10.Text = "Burn (GPH)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Burn
        '
        Me.Burn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Burn.Location = New System.Drawing.Point(210, 116)
        Me.Burn.Name = "Burn"
        Me.Burn.Size = New System.Drawing.Size(72, 22)
        Me.Burn.TabIndex = 44
        Me.Burn.Text = "TextBox5"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(20, 172)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(144, 24)
        Me.Label9.TabIndex = 43
        Me.Label9.Text = "Equipment on Baord"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'homeBase
        '
        Me.homeBase.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.homeBase.Location = New System.Drawing.Point(404, 116)
        Me.homeBase.Name = "homeBase"
        Me.homeBase.Size = New System.Drawing.Size(72, 22)
        Me.homeBase.TabIndex = 42
        Me.homeBase.Text = "TextBox7"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(404, 92)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 24)
        Me.Label8.TabIndex = 41
        Me.Label8.Text = "Home Base"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'colors
        '
        Me.colors.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colors.Location = New System.Drawing.Point(297, 116)
        Me.colors.Name = "colors"
        Me.colors.Size = New System.Drawing.Size(88, 22)
        Me.colors.TabIndex = 40
        Me.colors.Text = "TextBox6"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(297, 92)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 24)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "Color"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'range
        '
        Me.range.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.range.Location = New System.Drawing.Point(116, 116)
        Me.range.Name = "range"
        Me.range.Size = New System.Drawing.Size(72, 22)
        Me.range.TabIndex = 38
        Me.range.Text = "TextBox5"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(116, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 24)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "Range (hh:MM)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cruise
        '
        Me.cruise.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cruise.Location = New System.Drawing.Point(20, 116)
        Me.cruise.Name = "cruise"
        Me.cruise.Size = New System.Drawing.Size(72, 22)
        Me.cruise.TabIndex = 36
        Me.cruise.Text = "TextBox4"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(20, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 24)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = "Cruise (knts)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'corp
        '
        Me.corp.Location = New System.Drawing.Point(396, 52)
        Me.corp.Name = "corp"
        Me.corp.Size = New System.Drawing.Size(88, 16)
        Me.corp.TabIndex = 34
        Me.corp.Text = "Corporate"
        '
        'CAPFLT
        '
        Me.CAPFLT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CAPFLT.Location = New System.Drawing.Point(300, 52)
        Me.CAPFLT.Name = "CAPFLT"
        Me.CAPFLT.Size = New System.Drawing.Size(72, 22)
        Me.CAPFLT.TabIndex = 33
        Me.CAPFLT.Text = "TextBox3"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(300, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 24)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "CAPFLT"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'seats
        '
        Me.seats.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.seats.Location = New System.Drawing.Point(236, 52)
        Me.seats.Name = "seats"
        Me.seats.Size = New System.Drawing.Size(48, 22)
        Me.seats.TabIndex = 31
        Me.seats.Text = "TextBox2"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(236, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 24)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Seats"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'model
        '
        Me.model.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.model.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.model.Location = New System.Drawing.Point(116, 52)
        Me.model.Name = "model"
        Me.model.Size = New System.Drawing.Size(104, 24)
        Me.model.TabIndex = 29
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(116, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 24)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Type"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tail
        '
        Me.tail.Enabled = False
        Me.tail.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tail.Location = New System.Drawing.Point(20, 52)
        Me.tail.Name = "tail"
        Me.tail.Size = New System.Drawing.Size(72, 22)
        Me.tail.TabIndex = 27
        Me.tail.Text = "TextBox1"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 24)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Tail Number"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ACequipment
        '
        Me.ACequipment.CheckOnClick = True
        Me.ACequipment.Items.AddRange(New Object() {"CAP Radio", "Police Radio", "VOR", "ADF", "ELT", "Night Flight", "IMC Flight", "Fire Extinguisher", "First Aid Kit", "Signal Panels", "Flares", "Message Drop", "Survival Equip", "Transponder", "DF Tracking", "GPS", "Becker", "Packet Radio", "SDIS"})
        Me.ACequipment.Location = New System.Drawing.Point(20, 196)
        Me.ACequipment.MultiColumn = True
        Me.ACequipment.Name = "ACequipment"
        Me.ACequipment.Size = New System.Drawing.Size(456, 94)
        Me.ACequipment.TabIndex = 25
        Me.ACequipment.ThreeDCheckBoxes = True
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(372, 316)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(88, 40)
        Me.Button2.TabIndex = 24
        Me.Button2.Text = "Cancel"
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(28, 316)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 40)
        Me.Button1.TabIndex = 23
        Me.Button1.Text = "Update"
        '
        'aircraftDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(500, 382)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Burn)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.homeBase)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.colors)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.range)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cruise)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.corp)
        Me.Controls.Add(Me.CAPFLT)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.seats)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.model)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tail)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ACequipment)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Name = "aircraftDetails"
        Me.Text = "aircraft Details"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label10 As Label
    Friend WithEvents Burn As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents homeBase As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents colors As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents range As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents cruise As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents corp As CheckBox
    Friend WithEvents CAPFLT As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents seats As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents model As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents tail As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ACequipment As CheckedListBox
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
End Class
