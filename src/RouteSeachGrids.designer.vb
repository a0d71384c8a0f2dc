<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RouteSeachGrids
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RouteSeachGrids))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.w1 = New System.Windows.Forms.GroupBox()
        Me.Long1 = New System.Windows.Forms.Label()
        Me.Lat1 = New System.Windows.Forms.Label()
        Me.cOffset1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.W1visibility = New System.Windows.Forms.ComboBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.w1Terrain = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.w1LongMin = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.w1LongDeg = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.w1LatMin = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.w1LatDeg = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.w1Apt = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.w2 = New System.Windows.Forms.GroupBox()
        Me.Long2 = New System.Windows.Forms.Label()
        Me.Lat2 = New System.Windows.Forms.Label()
        Me.cOffset2 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.w2Visibility = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.w2Terrain = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.w2LongMin = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.w2LongDeg = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.w2LatMin = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.w2LatDeg = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.w2Apt = New System.Windows.Forms.TextBox()
        Me.w3 = New System.Windows.Forms.GroupBox()
        Me.Long3 = New System.Windows.Forms.Label()
        Me.Lat3 = New System.Windows.Forms.Label()
        Me.cOffset3 = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.w3Visibility = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.w3Terrain = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.W3LongMin = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.w3LongDeg = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.w3LatMin = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.w3LatDeg = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.w3Apt = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.w3Active = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RouteName = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.w1.SuspendLayout()
        Me.w2.SuspendLayout()
        Me.w3.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(20, 415)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(223, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Create Associated Grids"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'w1
        '
        Me.w1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.w1.Controls.Add(Me.Long1)
        Me.w1.Controls.Add(Me.Lat1)
        Me.w1.Controls.Add(Me.cOffset1)
        Me.w1.Controls.Add(Me.Label3)
        Me.w1.Controls.Add(Me.W1visibility)
        Me.w1.Controls.Add(Me.Label85)
        Me.w1.Controls.Add(Me.w1Terrain)
        Me.w1.Controls.Add(Me.Label29)
        Me.w1.Controls.Add(Me.Label7)
        Me.w1.Controls.Add(Me.Label8)
        Me.w1.Controls.Add(Me.w1LongMin)
        Me.w1.Controls.Add(Me.Label9)
        Me.w1.Controls.Add(Me.w1LongDeg)
        Me.w1.Controls.Add(Me.Label10)
        Me.w1.Controls.Add(Me.w1LatMin)
        Me.w1.Controls.Add(Me.Label11)
        Me.w1.Controls.Add(Me.w1LatDeg)
        Me.w1.Controls.Add(Me.Label12)
        Me.w1.Controls.Add(Me.w1Apt)
        Me.w1.Location = New System.Drawing.Point(12, 84)
        Me.w1.Name = "w1"
        Me.w1.Size = New System.Drawing.Size(224, 205)
        Me.w1.TabIndex = 7
        Me.w1.TabStop = False
        Me.w1.Text = "Waypoint"
        '
        'Long1
        '
        Me.Long1.AutoSize = True
        Me.Long1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Long1.Location = New System.Drawing.Point(124, 128)
        Me.Long1.Name = "Long1"
        Me.Long1.Size = New System.Drawing.Size(37, 13)
        Me.Long1.TabIndex = 20
        Me.Long1.Text = "Long1"
        Me.Long1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lat1
        '
        Me.Lat1.AutoSize = True
        Me.Lat1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lat1.Location = New System.Drawing.Point(124, 104)
        Me.Lat1.Name = "Lat1"
        Me.Lat1.Size = New System.Drawing.Size(28, 13)
        Me.Lat1.TabIndex = 19
        Me.Lat1.Text = "Lat1"
        Me.Lat1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cOffset1
        '
        Me.cOffset1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cOffset1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cOffset1.ItemHeight = 13
        Me.cOffset1.Items.AddRange(New Object() {"Route Only", "1.0 nm.", "1.5 nm.", "2.0 nm.", "2.5 nm."})
        Me.cOffset1.Location = New System.Drawing.Point(8, 120)
        Me.cOffset1.Name = "cOffset1"
        Me.cOffset1.Size = New System.Drawing.Size(106, 21)
        Me.cOffset1.TabIndex = 17
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Centerline Offset "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'W1visibility
        '
        Me.W1visibility.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.W1visibility.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.W1visibility.ItemHeight = 13
        Me.W1visibility.Items.AddRange(New Object() {"3", "5", "10", "15", "20"})
        Me.W1visibility.Location = New System.Drawing.Point(8, 167)
        Me.W1visibility.Name = "W1visibility"
        Me.W1visibility.Size = New System.Drawing.Size(56, 21)
        Me.W1visibility.TabIndex = 6
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.Location = New System.Drawing.Point(72, 151)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(40, 13)
        Me.Label85.TabIndex = 16
        Me.Label85.Text = "Terrain"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'w1Terrain
        '
        Me.w1Terrain.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.w1Terrain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.w1Terrain.ItemHeight = 13
        Me.w1Terrain.Items.AddRange(New Object() {"Flat or < 15% vegetation", "Hilly or 15-60% vegetation", "Mountainous or 60-85% vegetation", "Over 85% vegetation"})
        Me.w1Terrain.Location = New System.Drawing.Point(72, 167)
        Me.w1Terrain.Name = "w1Terrain"
        Me.w1Terrain.Size = New System.Drawing.Size(144, 21)
        Me.w1Terrain.TabIndex = 7
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(8, 151)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(43, 13)
        Me.Label29.TabIndex = 14
        Me.Label29.Text = "Visibility"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(56, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(16, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "or"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(144, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(57, 13)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Long (Min)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'w1LongMin
        '
        Me.w1LongMin.Location = New System.Drawing.Point(144, 72)
        Me.w1LongMin.MaxLength = 5
        Me.w1LongMin.Name = "w1LongMin"
        Me.w1LongMin.Size = New System.Drawing.Size(56, 20)
        Me.w1LongMin.TabIndex = 4
        Me.w1LongMin.Text = "TextBox4"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(80, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 13)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Long (Deg)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'w1LongDeg
        '
        Me.w1LongDeg.Location = New System.Drawing.Point(80, 72)
        Me.w1LongDeg.MaxLength = 3
        Me.w1LongDeg.Name = "w1LongDeg"
        Me.w1LongDeg.Size = New System.Drawing.Size(56, 20)
        Me.w1LongDeg.TabIndex = 3
        Me.w1LongDeg.Text = "TextBox5"
        Me.w1LongDeg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(144, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Lat (Min)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'w1LatMin
        '
        Me.w1LatMin.Location = New System.Drawing.Point(144, 32)
        Me.w1LatMin.MaxLength = 5
        Me.w1LatMin.Name = "w1LatMin"
        Me.w1LatMin.Size = New System.Drawing.Size(56, 20)
        Me.w1LatMin.TabIndex = 2
        Me.w1LatMin.Text = "TextBox3"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(80, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Lat (Deg)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'w1LatDeg
        '
        Me.w1LatDeg.Location = New System.Drawing.Point(80, 32)
        Me.w1LatDeg.MaxLength = 2
        Me.w1LatDeg.Name = "w1LatDeg"
        Me.w1LatDeg.Size = New System.Drawing.Size(56, 20)
        Me.w1LatDeg.TabIndex = 1
        Me.w1LatDeg.Text = "TextBox2"
        Me.w1LatDeg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(42, 13)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "APT ID"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'w1Apt
        '
        Me.w1Apt.Location = New System.Drawing.Point(8, 32)
        Me.w1Apt.MaxLength = 5
        Me.w1Apt.Name = "w1Apt"
        Me.w1Apt.Size = New System.Drawing.Size(40, 20)
        Me.w1Apt.TabIndex = 0
        Me.w1Apt.Text = "TextBox1"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(255, 163)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(20, 13)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "To"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'w2
        '
        Me.w2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.w2.Controls.Add(Me.Long2)
        Me.w2.Controls.Add(Me.Lat2)
        Me.w2.Controls.Add(Me.cOffset2)
        Me.w2.Controls.Add(Me.Label4)
        Me.w2.Controls.Add(Me.w2Visibility)
        Me.w2.Controls.Add(Me.Label5)
        Me.w2.Controls.Add(Me.w2Terrain)
        Me.w2.Controls.Add(Me.Label6)
        Me.w2.Controls.Add(Me.Label14)
        Me.w2.Controls.Add(Me.Label15)
        Me.w2.Controls.Add(Me.w2LongMin)
        Me.w2.Controls.Add(Me.Label16)
        Me.w2.Controls.Add(Me.w2LongDeg)
        Me.w2.Controls.Add(Me.Label17)
        Me.w2.Controls.Add(Me.w2LatMin)
        Me.w2.Controls.Add(Me.Label18)
        Me.w2.Controls.Add(Me.w2LatDeg)
        Me.w2.Controls.Add(Me.Label19)
        Me.w2.Controls.Add(Me.w2Apt)
        Me.w2.Location = New System.Drawing.Point(297, 84)
        Me.w2.Name = "w2"
        Me.w2.Size = New System.Drawing.Size(224, 205)
        Me.w2.TabIndex = 14
        Me.w2.TabStop = False
        Me.w2.Text = "Waypoint"
        '
        'Long2
        '
        Me.Long2.AutoSize = True
        Me.Long2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Long2.Location = New System.Drawing.Point(130, 128)
        Me.Long2.Name = "Long2"
        Me.Long2.Size = New System.Drawing.Size(37, 13)
        Me.Long2.TabIndex = 22
        Me.Long2.Text = "Long2"
        Me.Long2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lat2
        '
        Me.Lat2.AutoSize = True
        Me.Lat2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lat2.Location = New System.Drawing.Point(130, 104)
        Me.Lat2.Name = "Lat2"
        Me.Lat2.Size = New System.Drawing.Size(28, 13)
        Me.Lat2.TabIndex = 21
        Me.Lat2.Text = "Lat2"
        Me.Lat2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cOffset2
        '
        Me.cOffset2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cOffset2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cOffset2.ItemHeight = 13
        Me.cOffset2.Items.AddRange(New Object() {"Route Only", "1.0 nm.", "1.5 nm.", "2.0 nm.", "2.5 nm."})
        Me.cOffset2.Location = New System.Drawing.Point(8, 120)
        Me.cOffset2.Name = "cOffset2"
        Me.cOffset2.Size = New System.Drawing.Size(106, 21)
        Me.cOffset2.TabIndex = 17
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Centerline Offset "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'w2Visibility
        '
        Me.w2Visibility.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.w2Visibility.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.w2Visibility.ItemHeight = 13
        Me.w2Visibility.Items.AddRange(New Object() {"3", "5", "10", "15", "20"})
        Me.w2Visibility.Location = New System.Drawing.Point(8, 167)
        Me.w2Visibility.Name = "w2Visibility"
        Me.w2Visibility.Size = New System.Drawing.Size(56, 21)
        Me.w2Visibility.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(72, 151)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Terrain"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'w2Terrain
        '
        Me.w2Terrain.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.w2Terrain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.w2Terrain.ItemHeight = 13
        Me.w2Terrain.Items.AddRange(New Object() {"Flat or < 15% vegetation", "Hilly or 15-60% vegetation", "Mountainous or 60-85% vegetation", "Over 85% vegetation"})
        Me.w2Terrain.Location = New System.Drawing.Point(72, 167)
        Me.w2Terrain.Name = "w2Terrain"
        Me.w2Terrain.Size = New System.Drawing.Size(144, 21)
        Me.w2Terrain.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 151)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Visibility"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(56, 32)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(16, 13)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "or"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(144, 56)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(57, 13)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "Long (Min)"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'w2LongMin
        '
        Me.w2LongMin.Location = New System.Drawing.Point(144, 72)
        Me.w2LongMin.MaxLength = 5
        Me.w2LongMin.Name = "w2LongMin"
        Me.w2LongMin.Size = New System.Drawing.Size(56, 20)
        Me.w2LongMin.TabIndex = 4
        Me.w2LongMin.Text = "TextBox4"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(80, 56)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(60, 13)
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "Long (Deg)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'w2LongDeg
        '
        Me.w2LongDeg.Location = New System.Drawing.Point(80, 72)
        Me.w2LongDeg.MaxLength = 3
        Me.w2LongDeg.Name = "w2LongDeg"
        Me.w2LongDeg.Size = New System.Drawing.Size(56, 20)
        Me.w2LongDeg.TabIndex = 3
        Me.w2LongDeg.Text = "TextBox5"
        Me.w2LongDeg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(144, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(48, 13)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "Lat (Min)"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'w2LatMin
        '
        Me.w2LatMin.Location = New System.Drawing.Point(144, 32)
        Me.w2LatMin.MaxLength = 5
        Me.w2LatMin.Name = "w2LatMin"
        Me.w2LatMin.Size = New System.Drawing.Size(56, 20)
        Me.w2LatMin.TabIndex = 2
        Me.w2LatMin.Text = "TextBox3"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(80, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(51, 13)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "Lat (Deg)"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'w2LatDeg
        '
        Me.w2LatDeg.Location = New System.Drawing.Point(80, 32)
        Me.w2LatDeg.MaxLength = 2
        Me.w2LatDeg.Name = "w2LatDeg"
        Me.w2LatDeg.Size = New System.Drawing.Size(56, 20)
        Me.w2LatDeg.TabIndex = 1
        Me.w2LatDeg.Text = "TextBox2"
        Me.w2LatDeg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(42, 13)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "APT ID"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'w2Apt
        '
        Me.w2Apt.Location = New System.Drawing.Point(8, 32)
        Me.w2Apt.MaxLength = 5
        Me.w2Apt.Name = "w2Apt"
        Me.w2Apt.Size = New System.Drawing.Size(40, 20)
        Me.w2Apt.TabIndex = 0
        Me.w2Apt.Text = "TextBox1"
        '
        'w3
        '
        Me.w3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.w3.Controls.Add(Me.Long3)
        Me.w3.Controls.Add(Me.Lat3)
        Me.w3.Controls.Add(Me.cOffset3)
        Me.w3.Controls.Add(Me.Label20)
        Me.w3.Controls.Add(Me.w3Visibility)
        Me.w3.Controls.Add(Me.Label21)
        Me.w3.Controls.Add(Me.w3Terrain)
        Me.w3.Controls.Add(Me.Label22)
        Me.w3.Controls.Add(Me.Label23)
        Me.w3.Controls.Add(Me.Label24)
        Me.w3.Controls.Add(Me.W3LongMin)
        Me.w3.Controls.Add(Me.Label25)
        Me.w3.Controls.Add(Me.w3LongDeg)
        Me.w3.Controls.Add(Me.Label26)
        Me.w3.Controls.Add(Me.w3LatMin)
        Me.w3.Controls.Add(Me.Label27)
        Me.w3.Controls.Add(Me.w3LatDeg)
        Me.w3.Controls.Add(Me.Label28)
        Me.w3.Controls.Add(Me.w3Apt)
        Me.w3.Enabled = False
        Me.w3.Location = New System.Drawing.Point(574, 84)
        Me.w3.Name = "w3"
        Me.w3.Size = New System.Drawing.Size(224, 205)
        Me.w3.TabIndex = 16
        Me.w3.TabStop = False
        Me.w3.Text = "Waypoint"
        '
        'Long3
        '
        Me.Long3.AutoSize = True
        Me.Long3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Long3.Location = New System.Drawing.Point(120, 128)
        Me.Long3.Name = "Long3"
        Me.Long3.Size = New System.Drawing.Size(37, 13)
        Me.Long3.TabIndex = 22
        Me.Long3.Text = "Long3"
        Me.Long3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lat3
        '
        Me.Lat3.AutoSize = True
        Me.Lat3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lat3.Location = New System.Drawing.Point(120, 104)
        Me.Lat3.Name = "Lat3"
        Me.Lat3.Size = New System.Drawing.Size(28, 13)
        Me.Lat3.TabIndex = 21
        Me.Lat3.Text = "Lat3"
        Me.Lat3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cOffset3
        '
        Me.cOffset3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cOffset3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cOffset3.ItemHeight = 13
        Me.cOffset3.Items.AddRange(New Object() {"Route Only", "1.0 nm.", "1.5 nm.", "2.0 nm.", "2.5 nm."})
        Me.cOffset3.Location = New System.Drawing.Point(8, 120)
        Me.cOffset3.Name = "cOffset3"
        Me.cOffset3.Size = New System.Drawing.Size(106, 21)
        Me.cOffset3.TabIndex = 17
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(8, 104)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(88, 13)
        Me.Label20.TabIndex = 18
        Me.Label20.Text = "Centerline Offset "
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'w3Visibility
        '
        Me.w3Visibility.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.w3Visibility.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.w3Visibility.ItemHeight = 13
        Me.w3Visibility.Items.AddRange(New Object() {"3", "5", "10", "15", "20"})
        Me.w3Visibility.Location = New System.Drawing.Point(8, 167)
        Me.w3Visibility.Name = "w3Visibility"
        Me.w3Visibility.Size = New System.Drawing.Size(56, 21)
        Me.w3Visibility.TabIndex = 6
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(72, 151)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(40, 13)
        Me.Label21.TabIndex = 16
        Me.Label21.Text = "Terrain"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'w3Terrain
        '
        Me.w3Terrain.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.w3Terrain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.w3Terrain.ItemHeight = 13
        Me.w3Terrain.Items.AddRange(New Object() {"Flat or < 15% vegetation", "Hilly or 15-60% vegetation", "Mountainous or 60-85% vegetation", "Over 85% vegetation"})
        Me.w3Terrain.Location = New System.Drawing.Point(72, 167)
        Me.w3Terrain.Name = "w3Terrain"
        Me.w3Terrain.Size = New System.Drawing.Size(144, 21)
        Me.w3Terrain.TabIndex = 7
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(8, 151)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(43, 13)
        Me.Label22.TabIndex = 14
        Me.Label22.Text = "Visibility"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(56, 32)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(16, 13)
        Me.Label23.TabIndex = 11
        Me.Label23.Text = "or"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(144, 56)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(57, 13)
        Me.Label24.TabIndex = 9
        Me.Label24.Text = "Long (Min)"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'W3LongMin
        '
        Me.W3LongMin.Location = New System.Drawing.Point(144, 72)
        Me.W3LongMin.MaxLength = 5
        Me.W3LongMin.Name = "W3LongMin"
        Me.W3LongMin.Size = New System.Drawing.Size(56, 20)
        Me.W3LongMin.TabIndex = 4
        Me.W3LongMin.Text = "TextBox4"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(80, 56)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(60, 13)
        Me.Label25.TabIndex = 7
        Me.Label25.Text = "Long (Deg)"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'w3LongDeg
        '
        Me.w3LongDeg.Location = New System.Drawing.Point(80, 72)
        Me.w3LongDeg.MaxLength = 3
        Me.w3LongDeg.Name = "w3LongDeg"
        Me.w3LongDeg.Size = New System.Drawing.Size(56, 20)
        Me.w3LongDeg.TabIndex = 3
        Me.w3LongDeg.Text = "TextBox5"
        Me.w3LongDeg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(144, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(48, 13)
        Me.Label26.TabIndex = 5
        Me.Label26.Text = "Lat (Min)"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'w3LatMin
        '
        Me.w3LatMin.Location = New System.Drawing.Point(144, 32)
        Me.w3LatMin.MaxLength = 5
        Me.w3LatMin.Name = "w3LatMin"
        Me.w3LatMin.Size = New System.Drawing.Size(56, 20)
        Me.w3LatMin.TabIndex = 2
        Me.w3LatMin.Text = "TextBox8"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(80, 16)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(51, 13)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = "Lat (Deg)"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'w3LatDeg
        '
        Me.w3LatDeg.Location = New System.Drawing.Point(80, 32)
        Me.w3LatDeg.MaxLength = 2
        Me.w3LatDeg.Name = "w3LatDeg"
        Me.w3LatDeg.Size = New System.Drawing.Size(56, 20)
        Me.w3LatDeg.TabIndex = 1
        Me.w3LatDeg.Text = "TextBox2"
        Me.w3LatDeg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(8, 16)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(42, 13)
        Me.Label28.TabIndex = 1
        Me.Label28.Text = "APT ID"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'w3Apt
        '
        Me.w3Apt.Location = New System.Drawing.Point(8, 32)
        Me.w3Apt.MaxLength = 5
        Me.w3Apt.Name = "w3Apt"
        Me.w3Apt.Size = New System.Drawing.Size(40, 20)
        Me.w3Apt.TabIndex = 0
        Me.w3Apt.Text = "TextBox1"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(532, 163)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(20, 13)
        Me.Label30.TabIndex = 15
        Me.Label30.Text = "To"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'w3Active
        '
        Me.w3Active.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.w3Active.Location = New System.Drawing.Point(603, 295)
        Me.w3Active.Name = "w3Active"
        Me.w3Active.Size = New System.Drawing.Size(162, 24)
        Me.w3Active.TabIndex = 43
        Me.w3Active.Text = "Active Segment"
        '
        'CheckBox1
        '
        Me.CheckBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox1.Location = New System.Drawing.Point(271, 310)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(162, 24)
        Me.CheckBox1.TabIndex = 44
        Me.CheckBox1.Text = "Create Tasking Request"
        '
        'CheckBox2
        '
        Me.CheckBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox2.Location = New System.Drawing.Point(274, 340)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(162, 24)
        Me.CheckBox2.TabIndex = 45
        Me.CheckBox2.Text = "Create Grids along route"
        '
        'CheckBox3
        '
        Me.CheckBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox3.Location = New System.Drawing.Point(305, 370)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(162, 24)
        Me.CheckBox3.TabIndex = 46
        Me.CheckBox3.Text = "Set Grids for POD Entry"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 297)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "Route Name:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RouteName
        '
        Me.RouteName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RouteName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RouteName.ItemHeight = 13
        Me.RouteName.Location = New System.Drawing.Point(20, 313)
        Me.RouteName.Name = "RouteName"
        Me.RouteName.Size = New System.Drawing.Size(144, 21)
        Me.RouteName.TabIndex = 47
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(574, 415)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(223, 23)
        Me.Button2.TabIndex = 49
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(780, 57)
        Me.Label2.TabIndex = 50
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(812, 24)
        Me.MenuStrip1.TabIndex = 51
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
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(92, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'RouteSeachGrids
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(812, 450)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RouteName)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.w3Active)
        Me.Controls.Add(Me.w3)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.w2)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.w1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximumSize = New System.Drawing.Size(828, 489)
        Me.MinimumSize = New System.Drawing.Size(828, 489)
        Me.Name = "RouteSeachGrids"
        Me.Text = "Route Seach Grids"
        Me.w1.ResumeLayout(False)
        Me.w1.PerformLayout()
        Me.w2.ResumeLayout(False)
        Me.w2.PerformLayout()
        Me.w3.ResumeLayout(False)
        Me.w3.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents w1 As System.Windows.Forms.GroupBox
    Friend WithEvents cOffset1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents W1visibility As System.Windows.Forms.ComboBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents w1Terrain As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents w1LongMin As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents w1LongDeg As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents w1LatMin As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents w1LatDeg As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents w1Apt As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents w2 As System.Windows.Forms.GroupBox
    Friend WithEvents cOffset2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents w2Visibility As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents w2Terrain As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents w2LongMin As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents w2LongDeg As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents w2LatMin As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents w2LatDeg As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents w2Apt As System.Windows.Forms.TextBox
    Friend WithEvents w3 As System.Windows.Forms.GroupBox
    Friend WithEvents cOffset3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents w3Visibility As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents w3Terrain As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents W3LongMin As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents w3LongDeg As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents w3LatMin As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents w3LatDeg As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents w3Apt As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents w3Active As System.Windows.Forms.CheckBox
    Friend WithEvents Long1 As System.Windows.Forms.Label
    Friend WithEvents Lat1 As System.Windows.Forms.Label
    Friend WithEvents Long2 As System.Windows.Forms.Label
    Friend WithEvents Lat2 As System.Windows.Forms.Label
    Friend WithEvents Long3 As System.Windows.Forms.Label
    Friend WithEvents Lat3 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RouteName As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
