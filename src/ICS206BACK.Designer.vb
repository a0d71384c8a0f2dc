<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ICS206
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
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Procedures = New System.Windows.Forms.RichTextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.HosAir4 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.HosGnd4 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.HosAir3 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.HosGnd3 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.HosAir2 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.HosGnd2 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.HosAir1 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.HosGnd1 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.HosLevel4 = New System.Windows.Forms.TextBox()
        Me.HosLevel3 = New System.Windows.Forms.TextBox()
        Me.HosHelo4 = New System.Windows.Forms.CheckBox()
        Me.HosHelo3 = New System.Windows.Forms.CheckBox()
        Me.HosBurn4 = New System.Windows.Forms.CheckBox()
        Me.HosContact4 = New System.Windows.Forms.TextBox()
        Me.HosLoc4 = New System.Windows.Forms.TextBox()
        Me.HosName4 = New System.Windows.Forms.TextBox()
        Me.HosBurn3 = New System.Windows.Forms.CheckBox()
        Me.HosContact3 = New System.Windows.Forms.TextBox()
        Me.HosLoc3 = New System.Windows.Forms.TextBox()
        Me.HosName3 = New System.Windows.Forms.TextBox()
        Me.HosLevel2 = New System.Windows.Forms.TextBox()
        Me.HosLevel1 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.HosHelo2 = New System.Windows.Forms.CheckBox()
        Me.HosHelo1 = New System.Windows.Forms.CheckBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.HosBurn2 = New System.Windows.Forms.CheckBox()
        Me.HosContact2 = New System.Windows.Forms.TextBox()
        Me.HosLoc2 = New System.Windows.Forms.TextBox()
        Me.HosName2 = New System.Windows.Forms.TextBox()
        Me.HosBurn1 = New System.Windows.Forms.CheckBox()
        Me.HosContact1 = New System.Windows.Forms.TextBox()
        Me.HosLoc1 = New System.Windows.Forms.TextBox()
        Me.HosName1 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.BLS2 = New System.Windows.Forms.CheckBox()
        Me.BLS1 = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ALS2 = New System.Windows.Forms.CheckBox()
        Me.TransContact2 = New System.Windows.Forms.TextBox()
        Me.TransLoc2 = New System.Windows.Forms.TextBox()
        Me.TransName2 = New System.Windows.Forms.TextBox()
        Me.ALS1 = New System.Windows.Forms.CheckBox()
        Me.TransContact1 = New System.Windows.Forms.TextBox()
        Me.TransLoc1 = New System.Windows.Forms.TextBox()
        Me.TransName1 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.AidPara3 = New System.Windows.Forms.CheckBox()
        Me.AidContact3 = New System.Windows.Forms.TextBox()
        Me.AidLoc3 = New System.Windows.Forms.TextBox()
        Me.AidName3 = New System.Windows.Forms.TextBox()
        Me.AidPara2 = New System.Windows.Forms.CheckBox()
        Me.AidContact2 = New System.Windows.Forms.TextBox()
        Me.AidLoc2 = New System.Windows.Forms.TextBox()
        Me.AidName2 = New System.Windows.Forms.TextBox()
        Me.AidPara1 = New System.Windows.Forms.CheckBox()
        Me.AidContact1 = New System.Windows.Forms.TextBox()
        Me.AidLoc1 = New System.Windows.Forms.TextBox()
        Me.AidName1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.baseName = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.medFacilityName = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.MenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Procedures)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 595)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(758, 100)
        Me.GroupBox5.TabIndex = 8
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Special Medical Emergency Procedures"
        '
        'Procedures
        '
        Me.Procedures.AcceptsTab = True
        Me.Procedures.Enabled = False
        Me.Procedures.Location = New System.Drawing.Point(9, 19)
        Me.Procedures.Name = "Procedures"
        Me.Procedures.Size = New System.Drawing.Size(743, 81)
        Me.Procedures.TabIndex = 0
        Me.Procedures.Text = ""
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.HosAir4)
        Me.GroupBox4.Controls.Add(Me.Label28)
        Me.GroupBox4.Controls.Add(Me.HosGnd4)
        Me.GroupBox4.Controls.Add(Me.Label29)
        Me.GroupBox4.Controls.Add(Me.HosAir3)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.HosGnd3)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.HosAir2)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.HosGnd2)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.HosAir1)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.HosGnd1)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.HosLevel4)
        Me.GroupBox4.Controls.Add(Me.HosLevel3)
        Me.GroupBox4.Controls.Add(Me.HosHelo4)
        Me.GroupBox4.Controls.Add(Me.HosHelo3)
        Me.GroupBox4.Controls.Add(Me.HosBurn4)
        Me.GroupBox4.Controls.Add(Me.HosContact4)
        Me.GroupBox4.Controls.Add(Me.HosLoc4)
        Me.GroupBox4.Controls.Add(Me.HosName4)
        Me.GroupBox4.Controls.Add(Me.HosBurn3)
        Me.GroupBox4.Controls.Add(Me.HosContact3)
        Me.GroupBox4.Controls.Add(Me.HosLoc3)
        Me.GroupBox4.Controls.Add(Me.HosName3)
        Me.GroupBox4.Controls.Add(Me.HosLevel2)
        Me.GroupBox4.Controls.Add(Me.HosLevel1)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.HosHelo2)
        Me.GroupBox4.Controls.Add(Me.HosHelo1)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.HosBurn2)
        Me.GroupBox4.Controls.Add(Me.HosContact2)
        Me.GroupBox4.Controls.Add(Me.HosLoc2)
        Me.GroupBox4.Controls.Add(Me.HosName2)
        Me.GroupBox4.Controls.Add(Me.HosBurn1)
        Me.GroupBox4.Controls.Add(Me.HosContact1)
        Me.GroupBox4.Controls.Add(Me.HosLoc1)
        Me.GroupBox4.Controls.Add(Me.HosName1)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.Label24)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Enabled = False
        Me.GroupBox4.Location = New System.Drawing.Point(12, 304)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(756, 274)
        Me.GroupBox4.TabIndex = 7
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Hospitals"
        '
        'HosAir4
        '
        Me.HosAir4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.HosAir4.Location = New System.Drawing.Point(482, 251)
        Me.HosAir4.MaxLength = 15
        Me.HosAir4.Name = "HosAir4"
        Me.HosAir4.Size = New System.Drawing.Size(78, 20)
        Me.HosAir4.TabIndex = 30
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(399, 258)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(77, 13)
        Me.Label28.TabIndex = 49
        Me.Label28.Text = "Air Travel time:"
        '
        'HosGnd4
        '
        Me.HosGnd4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.HosGnd4.Location = New System.Drawing.Point(672, 250)
        Me.HosGnd4.MaxLength = 15
        Me.HosGnd4.Name = "HosGnd4"
        Me.HosGnd4.Size = New System.Drawing.Size(78, 20)
        Me.HosGnd4.TabIndex = 31
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(566, 257)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(100, 13)
        Me.Label29.TabIndex = 47
        Me.Label29.Text = "Ground Travel time:"
        '
        'HosAir3
        '
        Me.HosAir3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.HosAir3.Location = New System.Drawing.Point(482, 188)
        Me.HosAir3.MaxLength = 15
        Me.HosAir3.Name = "HosAir3"
        Me.HosAir3.Size = New System.Drawing.Size(78, 20)
        Me.HosAir3.TabIndex = 22
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(399, 195)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(77, 13)
        Me.Label26.TabIndex = 45
        Me.Label26.Text = "Air Travel time:"
        '
        'HosGnd3
        '
        Me.HosGnd3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.HosGnd3.Location = New System.Drawing.Point(672, 187)
        Me.HosGnd3.MaxLength = 15
        Me.HosGnd3.Name = "HosGnd3"
        Me.HosGnd3.Size = New System.Drawing.Size(78, 20)
        Me.HosGnd3.TabIndex = 23
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(566, 194)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(100, 13)
        Me.Label27.TabIndex = 43
        Me.Label27.Text = "Ground Travel time:"
        '
        'HosAir2
        '
        Me.HosAir2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.HosAir2.Location = New System.Drawing.Point(482, 126)
        Me.HosAir2.MaxLength = 15
        Me.HosAir2.Name = "HosAir2"
        Me.HosAir2.Size = New System.Drawing.Size(78, 20)
        Me.HosAir2.TabIndex = 14
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(399, 133)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(77, 13)
        Me.Label19.TabIndex = 41
        Me.Label19.Text = "Air Travel time:"
        '
        'HosGnd2
        '
        Me.HosGnd2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.HosGnd2.Location = New System.Drawing.Point(672, 125)
        Me.HosGnd2.MaxLength = 15
        Me.HosGnd2.Name = "HosGnd2"
        Me.HosGnd2.Size = New System.Drawing.Size(78, 20)
        Me.HosGnd2.TabIndex = 15
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(566, 132)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(100, 13)
        Me.Label20.TabIndex = 39
        Me.Label20.Text = "Ground Travel time:"
        '
        'HosAir1
        '
        Me.HosAir1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.HosAir1.Location = New System.Drawing.Point(482, 69)
        Me.HosAir1.MaxLength = 15
        Me.HosAir1.Name = "HosAir1"
        Me.HosAir1.Size = New System.Drawing.Size(78, 20)
        Me.HosAir1.TabIndex = 6
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(399, 76)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(77, 13)
        Me.Label18.TabIndex = 37
        Me.Label18.Text = "Air Travel time:"
        '
        'HosGnd1
        '
        Me.HosGnd1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.HosGnd1.Location = New System.Drawing.Point(672, 68)
        Me.HosGnd1.MaxLength = 15
        Me.HosGnd1.Name = "HosGnd1"
        Me.HosGnd1.Size = New System.Drawing.Size(78, 20)
        Me.HosGnd1.TabIndex = 7
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(566, 75)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 13)
        Me.Label17.TabIndex = 35
        Me.Label17.Text = "Ground Travel time:"
        '
        'HosLevel4
        '
        Me.HosLevel4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.HosLevel4.Location = New System.Drawing.Point(616, 219)
        Me.HosLevel4.Name = "HosLevel4"
        Me.HosLevel4.Size = New System.Drawing.Size(50, 20)
        Me.HosLevel4.TabIndex = 27
        '
        'HosLevel3
        '
        Me.HosLevel3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.HosLevel3.Location = New System.Drawing.Point(616, 163)
        Me.HosLevel3.Name = "HosLevel3"
        Me.HosLevel3.Size = New System.Drawing.Size(50, 20)
        Me.HosLevel3.TabIndex = 19
        '
        'HosHelo4
        '
        Me.HosHelo4.AutoSize = True
        Me.HosHelo4.Location = New System.Drawing.Point(726, 217)
        Me.HosHelo4.Name = "HosHelo4"
        Me.HosHelo4.Size = New System.Drawing.Size(15, 14)
        Me.HosHelo4.TabIndex = 29
        Me.HosHelo4.UseVisualStyleBackColor = True
        '
        'HosHelo3
        '
        Me.HosHelo3.AutoSize = True
        Me.HosHelo3.Location = New System.Drawing.Point(728, 161)
        Me.HosHelo3.Name = "HosHelo3"
        Me.HosHelo3.Size = New System.Drawing.Size(15, 14)
        Me.HosHelo3.TabIndex = 21
        Me.HosHelo3.UseVisualStyleBackColor = True
        '
        'HosBurn4
        '
        Me.HosBurn4.AutoSize = True
        Me.HosBurn4.Location = New System.Drawing.Point(680, 217)
        Me.HosBurn4.Name = "HosBurn4"
        Me.HosBurn4.Size = New System.Drawing.Size(15, 14)
        Me.HosBurn4.TabIndex = 28
        Me.HosBurn4.UseVisualStyleBackColor = True
        '
        'HosContact4
        '
        Me.HosContact4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.HosContact4.Location = New System.Drawing.Point(489, 218)
        Me.HosContact4.Name = "HosContact4"
        Me.HosContact4.Size = New System.Drawing.Size(116, 20)
        Me.HosContact4.TabIndex = 26
        Me.HosContact4.Text = "15"
        '
        'HosLoc4
        '
        Me.HosLoc4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.HosLoc4.Location = New System.Drawing.Point(241, 218)
        Me.HosLoc4.MaxLength = 30
        Me.HosLoc4.Name = "HosLoc4"
        Me.HosLoc4.Size = New System.Drawing.Size(221, 20)
        Me.HosLoc4.TabIndex = 25
        Me.HosLoc4.Text = "30"
        '
        'HosName4
        '
        Me.HosName4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.HosName4.Location = New System.Drawing.Point(5, 218)
        Me.HosName4.MaxLength = 30
        Me.HosName4.Name = "HosName4"
        Me.HosName4.Size = New System.Drawing.Size(221, 20)
        Me.HosName4.TabIndex = 24
        Me.HosName4.Text = "30"
        '
        'HosBurn3
        '
        Me.HosBurn3.AutoSize = True
        Me.HosBurn3.Location = New System.Drawing.Point(682, 161)
        Me.HosBurn3.Name = "HosBurn3"
        Me.HosBurn3.Size = New System.Drawing.Size(15, 14)
        Me.HosBurn3.TabIndex = 20
        Me.HosBurn3.UseVisualStyleBackColor = True
        '
        'HosContact3
        '
        Me.HosContact3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.HosContact3.Location = New System.Drawing.Point(491, 162)
        Me.HosContact3.Name = "HosContact3"
        Me.HosContact3.Size = New System.Drawing.Size(116, 20)
        Me.HosContact3.TabIndex = 18
        Me.HosContact3.Text = "15"
        '
        'HosLoc3
        '
        Me.HosLoc3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.HosLoc3.Location = New System.Drawing.Point(243, 162)
        Me.HosLoc3.MaxLength = 30
        Me.HosLoc3.Name = "HosLoc3"
        Me.HosLoc3.Size = New System.Drawing.Size(221, 20)
        Me.HosLoc3.TabIndex = 17
        Me.HosLoc3.Text = "30"
        '
        'HosName3
        '
        Me.HosName3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.HosName3.Location = New System.Drawing.Point(7, 162)
        Me.HosName3.MaxLength = 30
        Me.HosName3.Name = "HosName3"
        Me.HosName3.Size = New System.Drawing.Size(221, 20)
        Me.HosName3.TabIndex = 16
        Me.HosName3.Text = "30"
        '
        'HosLevel2
        '
        Me.HosLevel2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.HosLevel2.Location = New System.Drawing.Point(617, 101)
        Me.HosLevel2.Name = "HosLevel2"
        Me.HosLevel2.Size = New System.Drawing.Size(50, 20)
        Me.HosLevel2.TabIndex = 11
        '
        'HosLevel1
        '
        Me.HosLevel1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.HosLevel1.Location = New System.Drawing.Point(616, 44)
        Me.HosLevel1.Name = "HosLevel1"
        Me.HosLevel1.Size = New System.Drawing.Size(50, 20)
        Me.HosLevel1.TabIndex = 3
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(613, 9)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(54, 31)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "Trauma Level"
        '
        'HosHelo2
        '
        Me.HosHelo2.AutoSize = True
        Me.HosHelo2.Location = New System.Drawing.Point(727, 99)
        Me.HosHelo2.Name = "HosHelo2"
        Me.HosHelo2.Size = New System.Drawing.Size(15, 14)
        Me.HosHelo2.TabIndex = 13
        Me.HosHelo2.UseVisualStyleBackColor = True
        '
        'HosHelo1
        '
        Me.HosHelo1.AutoSize = True
        Me.HosHelo1.Location = New System.Drawing.Point(728, 42)
        Me.HosHelo1.Name = "HosHelo1"
        Me.HosHelo1.Size = New System.Drawing.Size(15, 14)
        Me.HosHelo1.TabIndex = 5
        Me.HosHelo1.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(715, 25)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(43, 13)
        Me.Label21.TabIndex = 17
        Me.Label21.Text = "Helipad"
        '
        'HosBurn2
        '
        Me.HosBurn2.AutoSize = True
        Me.HosBurn2.Location = New System.Drawing.Point(681, 99)
        Me.HosBurn2.Name = "HosBurn2"
        Me.HosBurn2.Size = New System.Drawing.Size(15, 14)
        Me.HosBurn2.TabIndex = 12
        Me.HosBurn2.UseVisualStyleBackColor = True
        '
        'HosContact2
        '
        Me.HosContact2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.HosContact2.Location = New System.Drawing.Point(490, 100)
        Me.HosContact2.Name = "HosContact2"
        Me.HosContact2.Size = New System.Drawing.Size(116, 20)
        Me.HosContact2.TabIndex = 10
        Me.HosContact2.Text = "15"
        '
        'HosLoc2
        '
        Me.HosLoc2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.HosLoc2.Location = New System.Drawing.Point(242, 100)
        Me.HosLoc2.MaxLength = 30
        Me.HosLoc2.Name = "HosLoc2"
        Me.HosLoc2.Size = New System.Drawing.Size(221, 20)
        Me.HosLoc2.TabIndex = 9
        Me.HosLoc2.Text = "30"
        '
        'HosName2
        '
        Me.HosName2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.HosName2.Location = New System.Drawing.Point(6, 100)
        Me.HosName2.MaxLength = 30
        Me.HosName2.Name = "HosName2"
        Me.HosName2.Size = New System.Drawing.Size(221, 20)
        Me.HosName2.TabIndex = 8
        Me.HosName2.Text = "30"
        '
        'HosBurn1
        '
        Me.HosBurn1.AutoSize = True
        Me.HosBurn1.Location = New System.Drawing.Point(682, 42)
        Me.HosBurn1.Name = "HosBurn1"
        Me.HosBurn1.Size = New System.Drawing.Size(15, 14)
        Me.HosBurn1.TabIndex = 4
        Me.HosBurn1.UseVisualStyleBackColor = True
        '
        'HosContact1
        '
        Me.HosContact1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.HosContact1.Location = New System.Drawing.Point(491, 43)
        Me.HosContact1.Name = "HosContact1"
        Me.HosContact1.Size = New System.Drawing.Size(116, 20)
        Me.HosContact1.TabIndex = 2
        Me.HosContact1.Text = "15"
        '
        'HosLoc1
        '
        Me.HosLoc1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.HosLoc1.Location = New System.Drawing.Point(243, 43)
        Me.HosLoc1.MaxLength = 30
        Me.HosLoc1.Name = "HosLoc1"
        Me.HosLoc1.Size = New System.Drawing.Size(221, 20)
        Me.HosLoc1.TabIndex = 1
        Me.HosLoc1.Text = "30"
        '
        'HosName1
        '
        Me.HosName1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.HosName1.Location = New System.Drawing.Point(7, 43)
        Me.HosName1.MaxLength = 30
        Me.HosName1.Name = "HosName1"
        Me.HosName1.Size = New System.Drawing.Size(221, 20)
        Me.HosName1.TabIndex = 0
        Me.HosName1.Text = "30"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(669, 9)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(40, 31)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "Burn Center"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(488, 26)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(44, 13)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "Contact"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(240, 27)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(48, 13)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "Location"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 27)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(76, 13)
        Me.Label25.TabIndex = 1
        Me.Label25.Text = "Hospital Name"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.BLS2)
        Me.GroupBox2.Controls.Add(Me.BLS1)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.ALS2)
        Me.GroupBox2.Controls.Add(Me.TransContact2)
        Me.GroupBox2.Controls.Add(Me.TransLoc2)
        Me.GroupBox2.Controls.Add(Me.TransName2)
        Me.GroupBox2.Controls.Add(Me.ALS1)
        Me.GroupBox2.Controls.Add(Me.TransContact1)
        Me.GroupBox2.Controls.Add(Me.TransLoc1)
        Me.GroupBox2.Controls.Add(Me.TransName1)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Enabled = False
        Me.GroupBox2.Location = New System.Drawing.Point(12, 204)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(756, 94)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Transportation"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckBox4)
        Me.GroupBox3.Controls.Add(Me.CheckBox7)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.CheckBox10)
        Me.GroupBox3.Controls.Add(Me.TextBox10)
        Me.GroupBox3.Controls.Add(Me.TextBox11)
        Me.GroupBox3.Controls.Add(Me.TextBox12)
        Me.GroupBox3.Controls.Add(Me.CheckBox11)
        Me.GroupBox3.Controls.Add(Me.TextBox19)
        Me.GroupBox3.Controls.Add(Me.TextBox20)
        Me.GroupBox3.Controls.Add(Me.TextBox21)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Location = New System.Drawing.Point(0, 100)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(743, 94)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Transportation"
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(697, 59)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox4.TabIndex = 19
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(698, 33)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox7.TabIndex = 18
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(685, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(27, 13)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "BLS"
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Location = New System.Drawing.Point(651, 59)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox10.TabIndex = 12
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(490, 59)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(116, 20)
        Me.TextBox10.TabIndex = 11
        Me.TextBox10.Text = "15"
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(242, 59)
        Me.TextBox11.MaxLength = 30
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(221, 20)
        Me.TextBox11.TabIndex = 10
        Me.TextBox11.Text = "30"
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(6, 59)
        Me.TextBox12.MaxLength = 30
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(221, 20)
        Me.TextBox12.TabIndex = 9
        Me.TextBox12.Text = "30"
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Location = New System.Drawing.Point(652, 33)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox11.TabIndex = 8
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(491, 33)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(116, 20)
        Me.TextBox19.TabIndex = 7
        Me.TextBox19.Text = "15"
        '
        'TextBox20
        '
        Me.TextBox20.Location = New System.Drawing.Point(243, 33)
        Me.TextBox20.MaxLength = 30
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(221, 20)
        Me.TextBox20.TabIndex = 6
        Me.TextBox20.Text = "30"
        '
        'TextBox21
        '
        Me.TextBox21.Location = New System.Drawing.Point(7, 33)
        Me.TextBox21.MaxLength = 30
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(221, 20)
        Me.TextBox21.TabIndex = 5
        Me.TextBox21.Text = "30"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(639, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(27, 13)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "ALS"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(488, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(44, 13)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Contact"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(240, 17)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(48, 13)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Location"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 17)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(99, 13)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Ambulance Service"
        '
        'BLS2
        '
        Me.BLS2.AutoSize = True
        Me.BLS2.Location = New System.Drawing.Point(697, 59)
        Me.BLS2.Name = "BLS2"
        Me.BLS2.Size = New System.Drawing.Size(15, 14)
        Me.BLS2.TabIndex = 9
        Me.BLS2.UseVisualStyleBackColor = True
        '
        'BLS1
        '
        Me.BLS1.AutoSize = True
        Me.BLS1.Location = New System.Drawing.Point(698, 33)
        Me.BLS1.Name = "BLS1"
        Me.BLS1.Size = New System.Drawing.Size(15, 14)
        Me.BLS1.TabIndex = 4
        Me.BLS1.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(685, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(27, 13)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "BLS"
        '
        'ALS2
        '
        Me.ALS2.AutoSize = True
        Me.ALS2.Location = New System.Drawing.Point(651, 59)
        Me.ALS2.Name = "ALS2"
        Me.ALS2.Size = New System.Drawing.Size(15, 14)
        Me.ALS2.TabIndex = 8
        Me.ALS2.UseVisualStyleBackColor = True
        '
        'TransContact2
        '
        Me.TransContact2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TransContact2.Location = New System.Drawing.Point(490, 59)
        Me.TransContact2.Name = "TransContact2"
        Me.TransContact2.Size = New System.Drawing.Size(116, 20)
        Me.TransContact2.TabIndex = 7
        Me.TransContact2.Text = "15"
        '
        'TransLoc2
        '
        Me.TransLoc2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TransLoc2.Location = New System.Drawing.Point(242, 59)
        Me.TransLoc2.MaxLength = 30
        Me.TransLoc2.Name = "TransLoc2"
        Me.TransLoc2.Size = New System.Drawing.Size(221, 20)
        Me.TransLoc2.TabIndex = 6
        Me.TransLoc2.Text = "30"
        '
        'TransName2
        '
        Me.TransName2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TransName2.Location = New System.Drawing.Point(6, 59)
        Me.TransName2.MaxLength = 30
        Me.TransName2.Name = "TransName2"
        Me.TransName2.Size = New System.Drawing.Size(221, 20)
        Me.TransName2.TabIndex = 5
        Me.TransName2.Text = "30"
        '
        'ALS1
        '
        Me.ALS1.AutoSize = True
        Me.ALS1.Location = New System.Drawing.Point(652, 33)
        Me.ALS1.Name = "ALS1"
        Me.ALS1.Size = New System.Drawing.Size(15, 14)
        Me.ALS1.TabIndex = 3
        Me.ALS1.UseVisualStyleBackColor = True
        '
        'TransContact1
        '
        Me.TransContact1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TransContact1.Location = New System.Drawing.Point(491, 33)
        Me.TransContact1.Name = "TransContact1"
        Me.TransContact1.Size = New System.Drawing.Size(116, 20)
        Me.TransContact1.TabIndex = 2
        Me.TransContact1.Text = "15"
        '
        'TransLoc1
        '
        Me.TransLoc1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TransLoc1.Location = New System.Drawing.Point(243, 33)
        Me.TransLoc1.MaxLength = 30
        Me.TransLoc1.Name = "TransLoc1"
        Me.TransLoc1.Size = New System.Drawing.Size(221, 20)
        Me.TransLoc1.TabIndex = 1
        Me.TransLoc1.Text = "30"
        '
        'TransName1
        '
        Me.TransName1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TransName1.Location = New System.Drawing.Point(7, 33)
        Me.TransName1.MaxLength = 30
        Me.TransName1.Name = "TransName1"
        Me.TransName1.Size = New System.Drawing.Size(221, 20)
        Me.TransName1.TabIndex = 0
        Me.TransName1.Text = "30"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(639, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "ALS"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(488, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Contact"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(240, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Location"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(99, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Ambulance Service"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.AidPara3)
        Me.GroupBox1.Controls.Add(Me.AidContact3)
        Me.GroupBox1.Controls.Add(Me.AidLoc3)
        Me.GroupBox1.Controls.Add(Me.AidName3)
        Me.GroupBox1.Controls.Add(Me.AidPara2)
        Me.GroupBox1.Controls.Add(Me.AidContact2)
        Me.GroupBox1.Controls.Add(Me.AidLoc2)
        Me.GroupBox1.Controls.Add(Me.AidName2)
        Me.GroupBox1.Controls.Add(Me.AidPara1)
        Me.GroupBox1.Controls.Add(Me.AidContact1)
        Me.GroupBox1.Controls.Add(Me.AidLoc1)
        Me.GroupBox1.Controls.Add(Me.AidName1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(12, 81)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(756, 117)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Medical Aid Stations"
        '
        'AidPara3
        '
        Me.AidPara3.AutoSize = True
        Me.AidPara3.Location = New System.Drawing.Point(673, 89)
        Me.AidPara3.Name = "AidPara3"
        Me.AidPara3.Size = New System.Drawing.Size(15, 14)
        Me.AidPara3.TabIndex = 11
        Me.AidPara3.UseVisualStyleBackColor = True
        '
        'AidContact3
        '
        Me.AidContact3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AidContact3.Location = New System.Drawing.Point(491, 87)
        Me.AidContact3.Name = "AidContact3"
        Me.AidContact3.Size = New System.Drawing.Size(116, 20)
        Me.AidContact3.TabIndex = 10
        Me.AidContact3.Text = "15"
        '
        'AidLoc3
        '
        Me.AidLoc3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AidLoc3.Location = New System.Drawing.Point(243, 87)
        Me.AidLoc3.MaxLength = 30
        Me.AidLoc3.Name = "AidLoc3"
        Me.AidLoc3.Size = New System.Drawing.Size(221, 20)
        Me.AidLoc3.TabIndex = 9
        Me.AidLoc3.Text = "30"
        '
        'AidName3
        '
        Me.AidName3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AidName3.Location = New System.Drawing.Point(7, 87)
        Me.AidName3.MaxLength = 30
        Me.AidName3.Name = "AidName3"
        Me.AidName3.Size = New System.Drawing.Size(221, 20)
        Me.AidName3.TabIndex = 8
        Me.AidName3.Text = "30"
        '
        'AidPara2
        '
        Me.AidPara2.AutoSize = True
        Me.AidPara2.Location = New System.Drawing.Point(672, 61)
        Me.AidPara2.Name = "AidPara2"
        Me.AidPara2.Size = New System.Drawing.Size(15, 14)
        Me.AidPara2.TabIndex = 7
        Me.AidPara2.UseVisualStyleBackColor = True
        '
        'AidContact2
        '
        Me.AidContact2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AidContact2.Location = New System.Drawing.Point(490, 59)
        Me.AidContact2.Name = "AidContact2"
        Me.AidContact2.Size = New System.Drawing.Size(116, 20)
        Me.AidContact2.TabIndex = 6
        Me.AidContact2.Text = "15"
        '
        'AidLoc2
        '
        Me.AidLoc2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AidLoc2.Location = New System.Drawing.Point(242, 59)
        Me.AidLoc2.MaxLength = 30
        Me.AidLoc2.Name = "AidLoc2"
        Me.AidLoc2.Size = New System.Drawing.Size(221, 20)
        Me.AidLoc2.TabIndex = 5
        Me.AidLoc2.Text = "30"
        '
        'AidName2
        '
        Me.AidName2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AidName2.Location = New System.Drawing.Point(6, 59)
        Me.AidName2.MaxLength = 30
        Me.AidName2.Name = "AidName2"
        Me.AidName2.Size = New System.Drawing.Size(221, 20)
        Me.AidName2.TabIndex = 4
        Me.AidName2.Text = "30"
        '
        'AidPara1
        '
        Me.AidPara1.AutoSize = True
        Me.AidPara1.Location = New System.Drawing.Point(673, 35)
        Me.AidPara1.Name = "AidPara1"
        Me.AidPara1.Size = New System.Drawing.Size(15, 14)
        Me.AidPara1.TabIndex = 3
        Me.AidPara1.UseVisualStyleBackColor = True
        '
        'AidContact1
        '
        Me.AidContact1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AidContact1.Location = New System.Drawing.Point(491, 33)
        Me.AidContact1.MaxLength = 15
        Me.AidContact1.Name = "AidContact1"
        Me.AidContact1.Size = New System.Drawing.Size(116, 20)
        Me.AidContact1.TabIndex = 2
        Me.AidContact1.Text = "15"
        '
        'AidLoc1
        '
        Me.AidLoc1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AidLoc1.Location = New System.Drawing.Point(243, 33)
        Me.AidLoc1.MaxLength = 30
        Me.AidLoc1.Name = "AidLoc1"
        Me.AidLoc1.Size = New System.Drawing.Size(221, 20)
        Me.AidLoc1.TabIndex = 1
        Me.AidLoc1.Text = "30"
        '
        'AidName1
        '
        Me.AidName1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AidName1.Location = New System.Drawing.Point(7, 33)
        Me.AidName1.MaxLength = 30
        Me.AidName1.Name = "AidName1"
        Me.AidName1.Size = New System.Drawing.Size(221, 20)
        Me.AidName1.TabIndex = 0
        Me.AidName1.Text = "30"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(639, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(98, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Paramedics on Site"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(488, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Contact"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(240, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Location"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Name"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 24)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(825, 24)
        Me.MenuStrip1.TabIndex = 11
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MenuStrip2
        '
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(825, 24)
        Me.MenuStrip2.TabIndex = 12
        Me.MenuStrip2.Text = "MenuStrip2"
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
        'baseName
        '
        Me.baseName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.baseName.FormattingEnabled = True
        Me.baseName.Location = New System.Drawing.Point(64, 51)
        Me.baseName.Name = "baseName"
        Me.baseName.Size = New System.Drawing.Size(236, 21)
        Me.baseName.TabIndex = 0
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(27, 59)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(31, 13)
        Me.Label30.TabIndex = 14
        Me.Label30.Text = "Base"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(210, 717)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'medFacilityName
        '
        Me.medFacilityName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.medFacilityName.FormattingEnabled = True
        Me.medFacilityName.Location = New System.Drawing.Point(473, 51)
        Me.medFacilityName.Name = "medFacilityName"
        Me.medFacilityName.Size = New System.Drawing.Size(291, 21)
        Me.medFacilityName.TabIndex = 16
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(355, 59)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Medical Facility Name"
        '
        'ICS206
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(825, 761)
        Me.ControlBox = False
        Me.Controls.Add(Me.medFacilityName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.baseName)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximumSize = New System.Drawing.Size(841, 800)
        Me.MinimumSize = New System.Drawing.Size(841, 800)
        Me.Name = "ICS206"
        Me.Text = "ICS206"
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Procedures As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents HosAir4 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents HosGnd4 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents HosAir3 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents HosGnd3 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents HosAir2 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents HosGnd2 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents HosAir1 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents HosGnd1 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents HosLevel4 As System.Windows.Forms.TextBox
    Friend WithEvents HosLevel3 As System.Windows.Forms.TextBox
    Friend WithEvents HosHelo4 As System.Windows.Forms.CheckBox
    Friend WithEvents HosHelo3 As System.Windows.Forms.CheckBox
    Friend WithEvents HosBurn4 As System.Windows.Forms.CheckBox
    Friend WithEvents HosContact4 As System.Windows.Forms.TextBox
    Friend WithEvents HosLoc4 As System.Windows.Forms.TextBox
    Friend WithEvents HosName4 As System.Windows.Forms.TextBox
    Friend WithEvents HosBurn3 As System.Windows.Forms.CheckBox
    Friend WithEvents HosContact3 As System.Windows.Forms.TextBox
    Friend WithEvents HosLoc3 As System.Windows.Forms.TextBox
    Friend WithEvents HosName3 As System.Windows.Forms.TextBox
    Friend WithEvents HosLevel2 As System.Windows.Forms.TextBox
    Friend WithEvents HosLevel1 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents HosHelo2 As System.Windows.Forms.CheckBox
    Friend WithEvents HosHelo1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents HosBurn2 As System.Windows.Forms.CheckBox
    Friend WithEvents HosContact2 As System.Windows.Forms.TextBox
    Friend WithEvents HosLoc2 As System.Windows.Forms.TextBox
    Friend WithEvents HosName2 As System.Windows.Forms.TextBox
    Friend WithEvents HosBurn1 As System.Windows.Forms.CheckBox
    Friend WithEvents HosContact1 As System.Windows.Forms.TextBox
    Friend WithEvents HosLoc1 As System.Windows.Forms.TextBox
    Friend WithEvents HosName1 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents BLS2 As System.Windows.Forms.CheckBox
    Friend WithEvents BLS1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ALS2 As System.Windows.Forms.CheckBox
    Friend WithEvents TransContact2 As System.Windows.Forms.TextBox
    Friend WithEvents TransLoc2 As System.Windows.Forms.TextBox
    Friend WithEvents TransName2 As System.Windows.Forms.TextBox
    Friend WithEvents ALS1 As System.Windows.Forms.CheckBox
    Friend WithEvents TransContact1 As System.Windows.Forms.TextBox
    Friend WithEvents TransLoc1 As System.Windows.Forms.TextBox
    Friend WithEvents TransName1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents AidPara3 As System.Windows.Forms.CheckBox
    Friend WithEvents AidContact3 As System.Windows.Forms.TextBox
    Friend WithEvents AidLoc3 As System.Windows.Forms.TextBox
    Friend WithEvents AidName3 As System.Windows.Forms.TextBox
    Friend WithEvents AidPara2 As System.Windows.Forms.CheckBox
    Friend WithEvents AidContact2 As System.Windows.Forms.TextBox
    Friend WithEvents AidLoc2 As System.Windows.Forms.TextBox
    Friend WithEvents AidName2 As System.Windows.Forms.TextBox
    Friend WithEvents AidPara1 As System.Windows.Forms.CheckBox
    Friend WithEvents AidContact1 As System.Windows.Forms.TextBox
    Friend WithEvents AidLoc1 As System.Windows.Forms.TextBox
    Friend WithEvents AidName1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents baseName As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents medFacilityName As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
