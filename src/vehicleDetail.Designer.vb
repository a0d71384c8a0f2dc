<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class vehicleDetail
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
    Me.Aprv = New System.Windows.Forms.CheckBox()
    Me.DF = New System.Windows.Forms.CheckBox()
    Me.VHF = New System.Windows.Forms.CheckBox()
    Me.SAR = New System.Windows.Forms.CheckBox()
    Me.CAP = New System.Windows.Forms.CheckBox()
    Me.FEx = New System.Windows.Forms.CheckBox()
    Me.fa = New System.Windows.Forms.CheckBox()
    Me.Button2 = New System.Windows.Forms.Button()
    Me.Button1 = New System.Windows.Forms.Button()
    Me.callSign = New System.Windows.Forms.TextBox()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.colors = New System.Windows.Forms.TextBox()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.roof = New System.Windows.Forms.TextBox()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.seats = New System.Windows.Forms.TextBox()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.corp = New System.Windows.Forms.CheckBox()
    Me.vModel = New System.Windows.Forms.TextBox()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.vMake = New System.Windows.Forms.TextBox()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.vType = New System.Windows.Forms.ComboBox()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.license = New System.Windows.Forms.TextBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.SuspendLayout()
    '
    'Aprv
    '
    Me.Aprv.Location = New System.Drawing.Point(225, 199)
    Me.Aprv.Name = "Aprv"
    Me.Aprv.Size = New System.Drawing.Size(256, 24)
    Me.Aprv.TabIndex = 62
    Me.Aprv.Text = "Approved by Cmdr for SAR"
    '
    'DF
    '
    Me.DF.Location = New System.Drawing.Point(137, 199)
    Me.DF.Name = "DF"
    Me.DF.Size = New System.Drawing.Size(88, 24)
    Me.DF.TabIndex = 60
    Me.DF.Text = "DF Equip."
    '
    'VHF
    '
    Me.VHF.Location = New System.Drawing.Point(41, 199)
    Me.VHF.Name = "VHF"
    Me.VHF.Size = New System.Drawing.Size(88, 24)
    Me.VHF.TabIndex = 59
    Me.VHF.Text = "VHF AM"
    '
    'SAR
    '
    Me.SAR.Location = New System.Drawing.Point(337, 159)
    Me.SAR.Name = "SAR"
    Me.SAR.Size = New System.Drawing.Size(88, 24)
    Me.SAR.TabIndex = 58
    Me.SAR.Text = "SAR Radio"
    '
    'CAP
    '
    Me.CAP.Location = New System.Drawing.Point(217, 159)
    Me.CAP.Name = "CAP"
    Me.CAP.Size = New System.Drawing.Size(88, 24)
    Me.CAP.TabIndex = 56
    Me.CAP.Text = "CAP Radio"
    '
    'FEx
    '
    Me.FEx.Location = New System.Drawing.Point(137, 159)
    Me.FEx.Name = "FEx"
    Me.FEx.Size = New System.Drawing.Size(88, 24)
    Me.FEx.TabIndex = 54
    Me.FEx.Text = "Fire Ext."
    '
    'fa
    '
    Me.fa.Location = New System.Drawing.Point(41, 159)
    Me.fa.Name = "Fa"
    Me.fa.Size = New System.Drawing.Size(88, 24)
    Me.fa.TabIndex = 53
    Me.fa.Text = "First Aid Kit"
    '
    'Button2
    '
    Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.Button2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Button2.Location = New System.Drawing.Point(385, 271)
    Me.Button2.Name = "Button2"
    Me.Button2.Size = New System.Drawing.Size(88, 40)
    Me.Button2.TabIndex = 64
    Me.Button2.Text = "Cancel"
    '
    'Button1
    '
    Me.Button1.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.Button1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Button1.Location = New System.Drawing.Point(41, 271)
    Me.Button1.Name = "Button1"
    Me.Button1.Size = New System.Drawing.Size(88, 40)
    Me.Button1.TabIndex = 63
    Me.Button1.Text = "Update"
    '
    'callSign
    '
    Me.callSign.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.callSign.Location = New System.Drawing.Point(361, 103)
    Me.callSign.Name = "callSign"
    Me.callSign.Size = New System.Drawing.Size(72, 22)
    Me.callSign.TabIndex = 52
    Me.callSign.Text = "TextBox7"
    '
    'Label8
    '
    Me.Label8.Location = New System.Drawing.Point(361, 87)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(72, 16)
    Me.Label8.TabIndex = 61
    Me.Label8.Text = "Call Sign"
    Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'colors
    '
    Me.colors.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.colors.Location = New System.Drawing.Point(241, 103)
    Me.colors.Name = "colors"
    Me.colors.Size = New System.Drawing.Size(88, 22)
    Me.colors.TabIndex = 50
    Me.colors.Text = "TextBox6"
    '
    'Label7
    '
    Me.Label7.Location = New System.Drawing.Point(241, 87)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(72, 16)
    Me.Label7.TabIndex = 57
    Me.Label7.Text = "Color"
    Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'roof
    '
    Me.roof.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.roof.Location = New System.Drawing.Point(137, 103)
    Me.roof.Name = "roof"
    Me.roof.Size = New System.Drawing.Size(72, 22)
    Me.roof.TabIndex = 49
    Me.roof.Text = "TextBox5"
    '
    'Label6
    '
    Me.Label6.Location = New System.Drawing.Point(137, 87)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(88, 16)
    Me.Label6.TabIndex = 55
    Me.Label6.Text = "Roof Mrk"
    Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'seats
    '
    Me.seats.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.seats.Location = New System.Drawing.Point(41, 103)
    Me.seats.Name = "seats"
    Me.seats.Size = New System.Drawing.Size(72, 22)
    Me.seats.TabIndex = 47
    Me.seats.Text = "TextBox4"
    '
    'Label5
    '
    Me.Label5.Location = New System.Drawing.Point(41, 87)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(72, 16)
    Me.Label5.TabIndex = 51
    Me.Label5.Text = "Seats"
    Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'corp
    '
    Me.corp.Location = New System.Drawing.Point(441, 47)
    Me.corp.Name = "corp"
    Me.corp.Size = New System.Drawing.Size(88, 24)
    Me.corp.TabIndex = 46
    Me.corp.Text = "Corporate"
    '
    'vModel
    '
    Me.vModel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.vModel.Location = New System.Drawing.Point(321, 47)
    Me.vModel.Name = "vModel"
    Me.vModel.Size = New System.Drawing.Size(72, 22)
    Me.vModel.TabIndex = 45
    Me.vModel.Text = "TextBox3"
    '
    'Label4
    '
    Me.Label4.Location = New System.Drawing.Point(321, 31)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(72, 16)
    Me.Label4.TabIndex = 48
    Me.Label4.Text = "Model"
    Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'vMake
    '
    Me.vMake.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.vMake.Location = New System.Drawing.Point(241, 47)
    Me.vMake.Name = "vMake"
    Me.vMake.Size = New System.Drawing.Size(64, 22)
    Me.vMake.TabIndex = 43
    Me.vMake.Text = "TextBox2"
    '
    'Label3
    '
    Me.Label3.Location = New System.Drawing.Point(241, 31)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(48, 16)
    Me.Label3.TabIndex = 44
    Me.Label3.Text = "Make"
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'vType
    '
    Me.vType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.vType.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.vType.Items.AddRange(New Object() {"VAN", "SUV", "SEDAN", "PU", "RV", "TRUCK", "OTHER"})
    Me.vType.Location = New System.Drawing.Point(137, 47)
    Me.vType.Name = "vType"
    Me.vType.Size = New System.Drawing.Size(88, 24)
    Me.vType.TabIndex = 42
    '
    'Label2
    '
    Me.Label2.Location = New System.Drawing.Point(137, 31)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(72, 16)
    Me.Label2.TabIndex = 41
    Me.Label2.Text = "Type"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'license
    '
    Me.license.Enabled = False
    Me.license.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.license.Location = New System.Drawing.Point(41, 47)
    Me.license.Name = "license"
    Me.license.Size = New System.Drawing.Size(72, 22)
    Me.license.TabIndex = 40
    Me.license.Text = "TextBox1"
    '
    'Label1
    '
    Me.Label1.Location = New System.Drawing.Point(33, 31)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(72, 16)
    Me.Label1.TabIndex = 39
    Me.Label1.Text = "License '"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'vehicleDetail
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(548, 334)
    Me.ControlBox = False
    Me.Controls.Add(Me.Aprv)
    Me.Controls.Add(Me.DF)
    Me.Controls.Add(Me.VHF)
    Me.Controls.Add(Me.SAR)
    Me.Controls.Add(Me.CAP)
    Me.Controls.Add(Me.FEx)
    Me.Controls.Add(Me.fa)
    Me.Controls.Add(Me.Button2)
    Me.Controls.Add(Me.Button1)
    Me.Controls.Add(Me.callSign)
    Me.Controls.Add(Me.Label8)
    Me.Controls.Add(Me.colors)
    Me.Controls.Add(Me.Label7)
    Me.Controls.Add(Me.roof)
    Me.Controls.Add(Me.Label6)
    Me.Controls.Add(Me.seats)
    Me.Controls.Add(Me.Label5)
    Me.Controls.Add(Me.corp)
    Me.Controls.Add(Me.vModel)
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.vMake)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.vType)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.license)
    Me.Controls.Add(Me.Label1)
    Me.MaximumSize = New System.Drawing.Size(564, 373)
    Me.MinimumSize = New System.Drawing.Size(564, 373)
    Me.Name = "vehicleDetail"
    Me.Text = "Vehicle Details"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents Aprv As CheckBox
  Friend WithEvents DF As CheckBox
  Friend WithEvents VHF As CheckBox
  Friend WithEvents SAR As CheckBox
  Friend WithEvents CAP As CheckBox
  Friend WithEvents FEx As CheckBox
  Friend WithEvents fa As CheckBox
  Friend WithEvents Button2 As Button
  Friend WithEvents Button1 As Button
  Friend WithEvents callSign As TextBox
  Friend WithEvents Label8 As Label
  Friend WithEvents colors As TextBox
  Friend WithEvents Label7 As Label
  Friend WithEvents roof As TextBox
  Friend WithEvents Label6 As Label
  Friend WithEvents seats As TextBox
  Friend WithEvents Label5 As Label
  Friend WithEvents corp As CheckBox
  Friend WithEvents vModel As TextBox
  Friend WithEvents Label4 As Label
  Friend WithEvents vMake As TextBox
  Friend WithEvents Label3 As Label
  Friend WithEvents vType As ComboBox
  Friend WithEvents Label2 As Label
  Friend WithEvents license As TextBox
  Friend WithEvents Label1 As Label
End Class
