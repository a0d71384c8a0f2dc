<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ICS205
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
        Me.TimePrepared = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Facility = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.FunctionRow1 = New System.Windows.Forms.TextBox()
        Me.ICS205Author = New System.Windows.Forms.TextBox()
        Me.ICS205incident = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.RemarksRow1 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.AltNameRow1 = New System.Windows.Forms.TextBox()
        Me.id = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Mode1 = New System.Windows.Forms.ComboBox()
        Me.ICS205Enter = New System.Windows.Forms.Button()
        Me.ICS205Date = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.ICS205New = New System.Windows.Forms.MenuItem()
        Me.ICS205Show = New System.Windows.Forms.MenuItem()
        Me.ICS205Delete = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.PeriodSelector = New System.Windows.Forms.ComboBox()
        Me.GeoAreaRow1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.AssignmentRow1 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Zone1 = New System.Windows.Forms.TextBox()
        Me.frequency1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.frequency2 = New System.Windows.Forms.TextBox()
        Me.Zone2 = New System.Windows.Forms.TextBox()
        Me.AssignmentRow2 = New System.Windows.Forms.TextBox()
        Me.GeoAreaRow2 = New System.Windows.Forms.TextBox()
        Me.FunctionRow2 = New System.Windows.Forms.TextBox()
        Me.RemarksRow2 = New System.Windows.Forms.TextBox()
        Me.AltNameRow2 = New System.Windows.Forms.TextBox()
        Me.Mode2 = New System.Windows.Forms.ComboBox()
        Me.frequency3 = New System.Windows.Forms.TextBox()
        Me.Zone3 = New System.Windows.Forms.TextBox()
        Me.AssignmentRow3 = New System.Windows.Forms.TextBox()
        Me.GeoAreaRow3 = New System.Windows.Forms.TextBox()
        Me.FunctionRow3 = New System.Windows.Forms.TextBox()
        Me.RemarksRow3 = New System.Windows.Forms.TextBox()
        Me.AltNameRow3 = New System.Windows.Forms.TextBox()
        Me.Mode3 = New System.Windows.Forms.ComboBox()
        Me.frequency4 = New System.Windows.Forms.TextBox()
        Me.Zone4 = New System.Windows.Forms.TextBox()
        Me.AssignmentRow4 = New System.Windows.Forms.TextBox()
        Me.GeoAreaRow4 = New System.Windows.Forms.TextBox()
        Me.FunctionRow4 = New System.Windows.Forms.TextBox()
        Me.RemarksRow4 = New System.Windows.Forms.TextBox()
        Me.AltNameRow4 = New System.Windows.Forms.TextBox()
        Me.Mode4 = New System.Windows.Forms.ComboBox()
        Me.frequency5 = New System.Windows.Forms.TextBox()
        Me.Zone5 = New System.Windows.Forms.TextBox()
        Me.AssignmentRow5 = New System.Windows.Forms.TextBox()
        Me.GeoAreaRow5 = New System.Windows.Forms.TextBox()
        Me.FunctionRow5 = New System.Windows.Forms.TextBox()
        Me.RemarksRow5 = New System.Windows.Forms.TextBox()
        Me.AltNameRow5 = New System.Windows.Forms.TextBox()
        Me.Mode5 = New System.Windows.Forms.ComboBox()
        Me.frequency6 = New System.Windows.Forms.TextBox()
        Me.Zone6 = New System.Windows.Forms.TextBox()
        Me.AssignmentRow6 = New System.Windows.Forms.TextBox()
        Me.GeoAreaRow6 = New System.Windows.Forms.TextBox()
        Me.FunctionRow6 = New System.Windows.Forms.TextBox()
        Me.RemarksRow6 = New System.Windows.Forms.TextBox()
        Me.AltNameRow6 = New System.Windows.Forms.TextBox()
        Me.Mode6 = New System.Windows.Forms.ComboBox()
        Me.frequency7 = New System.Windows.Forms.TextBox()
        Me.Zone7 = New System.Windows.Forms.TextBox()
        Me.AssignmentRow7 = New System.Windows.Forms.TextBox()
        Me.GeoAreaRow7 = New System.Windows.Forms.TextBox()
        Me.FunctionRow7 = New System.Windows.Forms.TextBox()
        Me.RemarksRow7 = New System.Windows.Forms.TextBox()
        Me.AltNameRow7 = New System.Windows.Forms.TextBox()
        Me.Mode7 = New System.Windows.Forms.ComboBox()
        Me.frequency8 = New System.Windows.Forms.TextBox()
        Me.Zone8 = New System.Windows.Forms.TextBox()
        Me.AssignmentRow8 = New System.Windows.Forms.TextBox()
        Me.GeoAreaRow8 = New System.Windows.Forms.TextBox()
        Me.FunctionRow8 = New System.Windows.Forms.TextBox()
        Me.RemarksRow8 = New System.Windows.Forms.TextBox()
        Me.AltNameRow8 = New System.Windows.Forms.TextBox()
        Me.Mode8 = New System.Windows.Forms.ComboBox()
        Me.Specialinstructions = New System.Windows.Forms.RichTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TimePrepared
        '
        Me.TimePrepared.AutoSize = True
        Me.TimePrepared.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimePrepared.Location = New System.Drawing.Point(662, 485)
        Me.TimePrepared.Name = "TimePrepared"
        Me.TimePrepared.Size = New System.Drawing.Size(103, 16)
        Me.TimePrepared.TabIndex = 501
        Me.TimePrepared.Text = "TimePrepared:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(580, 487)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 13)
        Me.Label3.TabIndex = 500
        Me.Label3.Text = "TimePrepared:"
        '
        'Facility
        '
        Me.Facility.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Facility.Location = New System.Drawing.Point(59, 54)
        Me.Facility.Name = "Facility"
        Me.Facility.Size = New System.Drawing.Size(168, 21)
        Me.Facility.TabIndex = 434
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 59)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 13)
        Me.Label7.TabIndex = 499
        Me.Label7.Text = "Facility"
        '
        'FunctionRow1
        '
        Me.FunctionRow1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FunctionRow1.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FunctionRow1.Location = New System.Drawing.Point(94, 104)
        Me.FunctionRow1.MaxLength = 0
        Me.FunctionRow1.Name = "FunctionRow1"
        Me.FunctionRow1.Size = New System.Drawing.Size(122, 18)
        Me.FunctionRow1.TabIndex = 436
        Me.FunctionRow1.Text = "FUNCTIONROW1"
        '
        'ICS205Author
        '
        Me.ICS205Author.Location = New System.Drawing.Point(645, 24)
        Me.ICS205Author.Name = "ICS205Author"
        Me.ICS205Author.Size = New System.Drawing.Size(113, 20)
        Me.ICS205Author.TabIndex = 498
        '
        'ICS205incident
        '
        Me.ICS205incident.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ICS205incident.Location = New System.Drawing.Point(14, 23)
        Me.ICS205incident.Name = "ICS205incident"
        Me.ICS205incident.Size = New System.Drawing.Size(168, 21)
        Me.ICS205incident.TabIndex = 497
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(346, 89)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(32, 13)
        Me.Label23.TabIndex = 496
        Me.Label23.Text = "Zone"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(92, 89)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(48, 13)
        Me.Label22.TabIndex = 495
        Me.Label22.Text = "Function"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(402, 89)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(46, 13)
        Me.Label21.TabIndex = 494
        Me.Label21.Text = "Channel"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(526, 88)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(50, 13)
        Me.Label20.TabIndex = 493
        Me.Label20.Text = "Alt Name"
        '
        'RemarksRow1
        '
        Me.RemarksRow1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RemarksRow1.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemarksRow1.Location = New System.Drawing.Point(654, 104)
        Me.RemarksRow1.MaxLength = 0
        Me.RemarksRow1.Multiline = True
        Me.RemarksRow1.Name = "RemarksRow1"
        Me.RemarksRow1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.RemarksRow1.Size = New System.Drawing.Size(168, 20)
        Me.RemarksRow1.TabIndex = 440
        Me.RemarksRow1.Text = "REMARKSROW1"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(662, 88)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(49, 13)
        Me.Label19.TabIndex = 492
        Me.Label19.Text = "Remarks"
        '
        'AltNameRow1
        '
        Me.AltNameRow1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AltNameRow1.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AltNameRow1.Location = New System.Drawing.Point(529, 104)
        Me.AltNameRow1.MaxLength = 50
        Me.AltNameRow1.Name = "AltNameRow1"
        Me.AltNameRow1.Size = New System.Drawing.Size(119, 18)
        Me.AltNameRow1.TabIndex = 439
        Me.AltNameRow1.Text = "ALTNAMEROW1"
        '
        'id
        '
        Me.id.AutoSize = True
        Me.id.Location = New System.Drawing.Point(711, 60)
        Me.id.Name = "id"
        Me.id.Size = New System.Drawing.Size(13, 13)
        Me.id.TabIndex = 473
        Me.id.Text = "0"
        Me.id.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(642, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(49, 13)
        Me.Label10.TabIndex = 470
        Me.Label10.Text = "Input By:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(362, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 13)
        Me.Label6.TabIndex = 465
        Me.Label6.Text = "Period Beginning:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(190, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 13)
        Me.Label4.TabIndex = 461
        Me.Label4.Text = "Incident Date:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 458
        Me.Label1.Text = "Incident:"
        '
        'Mode1
        '
        Me.Mode1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Mode1.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mode1.Items.AddRange(New Object() {"A", "D"})
        Me.Mode1.Location = New System.Drawing.Point(459, 103)
        Me.Mode1.Name = "Mode1"
        Me.Mode1.Size = New System.Drawing.Size(52, 21)
        Me.Mode1.TabIndex = 442
        '
        'ICS205Enter
        '
        Me.ICS205Enter.Location = New System.Drawing.Point(34, 469)
        Me.ICS205Enter.Name = "ICS205Enter"
        Me.ICS205Enter.Size = New System.Drawing.Size(168, 32)
        Me.ICS205Enter.TabIndex = 491
        Me.ICS205Enter.Text = "Enter into ICS 205"
        '
        'ICS205Date
        '
        Me.ICS205Date.BackColor = System.Drawing.Color.White
        Me.ICS205Date.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ICS205Date.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ICS205Date.Location = New System.Drawing.Point(190, 23)
        Me.ICS205Date.Name = "ICS205Date"
        Me.ICS205Date.Size = New System.Drawing.Size(139, 24)
        Me.ICS205Date.TabIndex = 463
        Me.ICS205Date.Text = "ICS205Date"
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button1.Location = New System.Drawing.Point(338, 474)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 503
        Me.Button1.Text = "Close ICS-205"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ICS205New, Me.ICS205Show, Me.ICS205Delete, Me.MenuItem2, Me.MenuItem3, Me.MenuItem6})
        Me.MenuItem1.Text = "File"
        '
        'ICS205New
        '
        Me.ICS205New.Index = 0
        Me.ICS205New.Text = "New"
        '
        'ICS205Show
        '
        Me.ICS205Show.Index = 1
        Me.ICS205Show.Text = "Show ..."
        '
        'ICS205Delete
        '
        Me.ICS205Delete.Index = 2
        Me.ICS205Delete.Text = "Delete"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 3
        Me.MenuItem2.Text = "Print"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 4
        Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem4, Me.MenuItem5})
        Me.MenuItem3.Text = "Import"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 0
        Me.MenuItem4.Text = "National Frequency Designators"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 1
        Me.MenuItem5.Text = "Wing Frequency Designators"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 5
        Me.MenuItem6.Text = "Exit"
        '
        'PeriodSelector
        '
        Me.PeriodSelector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PeriodSelector.FormattingEnabled = True
        Me.PeriodSelector.Location = New System.Drawing.Point(365, 26)
        Me.PeriodSelector.Name = "PeriodSelector"
        Me.PeriodSelector.Size = New System.Drawing.Size(240, 21)
        Me.PeriodSelector.TabIndex = 504
        '
        'GeoAreaRow1
        '
        Me.GeoAreaRow1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.GeoAreaRow1.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GeoAreaRow1.Location = New System.Drawing.Point(8, 104)
        Me.GeoAreaRow1.MaxLength = 0
        Me.GeoAreaRow1.Name = "GeoAreaRow1"
        Me.GeoAreaRow1.Size = New System.Drawing.Size(80, 18)
        Me.GeoAreaRow1.TabIndex = 505
        Me.GeoAreaRow1.Text = "GEOAREAROW1"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 89)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 13)
        Me.Label5.TabIndex = 506
        Me.Label5.Text = "Geo Area"
        '
        'AssignmentRow1
        '
        Me.AssignmentRow1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AssignmentRow1.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AssignmentRow1.Location = New System.Drawing.Point(222, 104)
        Me.AssignmentRow1.MaxLength = 0
        Me.AssignmentRow1.Name = "AssignmentRow1"
        Me.AssignmentRow1.Size = New System.Drawing.Size(122, 18)
        Me.AssignmentRow1.TabIndex = 507
        Me.AssignmentRow1.Text = "ASSIGNMENTROW1"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(220, 89)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 13)
        Me.Label8.TabIndex = 508
        Me.Label8.Text = "Assignment"
        '
        'Zone1
        '
        Me.Zone1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Zone1.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Zone1.Location = New System.Drawing.Point(349, 103)
        Me.Zone1.MaxLength = 0
        Me.Zone1.Name = "Zone1"
        Me.Zone1.Size = New System.Drawing.Size(47, 18)
        Me.Zone1.TabIndex = 509
        Me.Zone1.Text = "ZONE1"
        '
        'frequency1
        '
        Me.frequency1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.frequency1.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frequency1.Location = New System.Drawing.Point(402, 104)
        Me.frequency1.MaxLength = 0
        Me.frequency1.Name = "Frequency1"
        Me.frequency1.Size = New System.Drawing.Size(50, 18)
        Me.frequency1.TabIndex = 510
        Me.frequency1.Text = "FREQUENCY1"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(464, 88)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 13)
        Me.Label9.TabIndex = 511
        Me.Label9.Text = "Mode"
        '
        'frequency2
        '
        Me.frequency2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.frequency2.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frequency2.Location = New System.Drawing.Point(402, 133)
        Me.frequency2.MaxLength = 0
        Me.frequency2.Name = "Frequency2"
        Me.frequency2.Size = New System.Drawing.Size(50, 18)
        Me.frequency2.TabIndex = 519
        Me.frequency2.Text = "FREQUENCY2"
        '
        'Zone2
        '
        Me.Zone2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Zone2.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Zone2.Location = New System.Drawing.Point(349, 132)
        Me.Zone2.MaxLength = 0
        Me.Zone2.Name = "Zone2"
        Me.Zone2.Size = New System.Drawing.Size(47, 18)
        Me.Zone2.TabIndex = 518
        Me.Zone2.Text = "ZONE2"
        '
        'AssignmentRow2
        '
        Me.AssignmentRow2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AssignmentRow2.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AssignmentRow2.Location = New System.Drawing.Point(222, 133)
        Me.AssignmentRow2.MaxLength = 0
        Me.AssignmentRow2.Name = "AssignmentRow2"
        Me.AssignmentRow2.Size = New System.Drawing.Size(122, 18)
        Me.AssignmentRow2.TabIndex = 517
        Me.AssignmentRow2.Text = "ASSINGMENTROW2"
        '
        'GeoAreaRow2
        '
        Me.GeoAreaRow2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.GeoAreaRow2.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GeoAreaRow2.Location = New System.Drawing.Point(8, 133)
        Me.GeoAreaRow2.MaxLength = 0
        Me.GeoAreaRow2.Name = "GeoAreaRow2"
        Me.GeoAreaRow2.Size = New System.Drawing.Size(80, 18)
        Me.GeoAreaRow2.TabIndex = 516
        Me.GeoAreaRow2.Text = "GEOAREAROW2"
        '
        'FunctionRow2
        '
        Me.FunctionRow2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FunctionRow2.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FunctionRow2.Location = New System.Drawing.Point(94, 133)
        Me.FunctionRow2.MaxLength = 0
        Me.FunctionRow2.Name = "FunctionRow2"
        Me.FunctionRow2.Size = New System.Drawing.Size(122, 18)
        Me.FunctionRow2.TabIndex = 512
        Me.FunctionRow2.Text = "FUNCTIONROW2"
        Me.FunctionRow2.WordWrap = False
        '
        'RemarksRow2
        '
        Me.RemarksRow2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RemarksRow2.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemarksRow2.Location = New System.Drawing.Point(654, 133)
        Me.RemarksRow2.MaxLength = 0
        Me.RemarksRow2.Name = "RemarksRow2"
        Me.RemarksRow2.Size = New System.Drawing.Size(168, 18)
        Me.RemarksRow2.TabIndex = 514
        Me.RemarksRow2.Text = "REMARKSROW2"
        '
        'AltNameRow2
        '
        Me.AltNameRow2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AltNameRow2.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AltNameRow2.Location = New System.Drawing.Point(529, 133)
        Me.AltNameRow2.MaxLength = 50
        Me.AltNameRow2.Name = "AltNameRow2"
        Me.AltNameRow2.Size = New System.Drawing.Size(119, 18)
        Me.AltNameRow2.TabIndex = 513
        Me.AltNameRow2.Text = "ALTNAMEROW2"
        '
        'Mode2
        '
        Me.Mode2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Mode2.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mode2.Items.AddRange(New Object() {"A", "D"})
        Me.Mode2.Location = New System.Drawing.Point(459, 132)
        Me.Mode2.Name = "Mode2"
        Me.Mode2.Size = New System.Drawing.Size(52, 21)
        Me.Mode2.TabIndex = 515
        '
        'frequency3
        '
        Me.frequency3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.frequency3.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frequency3.Location = New System.Drawing.Point(402, 161)
        Me.frequency3.MaxLength = 0
        Me.frequency3.Name = "Frequency3"
        Me.frequency3.Size = New System.Drawing.Size(50, 18)
        Me.frequency3.TabIndex = 527
        Me.frequency3.Text = "FREQUENCY3"
        '
        'Zone3
        '
        Me.Zone3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Zone3.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Zone3.Location = New System.Drawing.Point(349, 160)
        Me.Zone3.MaxLength = 0
        Me.Zone3.Name = "Zone3"
        Me.Zone3.Size = New System.Drawing.Size(47, 18)
        Me.Zone3.TabIndex = 526
        Me.Zone3.Text = "ZONE3"
        '
        'AssignmentRow3
        '
        Me.AssignmentRow3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AssignmentRow3.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AssignmentRow3.Location = New System.Drawing.Point(222, 161)
        Me.AssignmentRow3.MaxLength = 0
        Me.AssignmentRow3.Name = "AssignmentRow3"
        Me.AssignmentRow3.Size = New System.Drawing.Size(122, 18)
        Me.AssignmentRow3.TabIndex = 525
        Me.AssignmentRow3.Text = "ASSINGMENTROW3"
        '
        'GeoAreaRow3
        '
        Me.GeoAreaRow3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.GeoAreaRow3.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GeoAreaRow3.Location = New System.Drawing.Point(8, 161)
        Me.GeoAreaRow3.MaxLength = 0
        Me.GeoAreaRow3.Name = "GeoAreaRow3"
        Me.GeoAreaRow3.Size = New System.Drawing.Size(80, 18)
        Me.GeoAreaRow3.TabIndex = 524
        Me.GeoAreaRow3.Text = "GEOAREAROW3"
        '
        'FunctionRow3
        '
        Me.FunctionRow3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FunctionRow3.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FunctionRow3.Location = New System.Drawing.Point(94, 161)
        Me.FunctionRow3.MaxLength = 0
        Me.FunctionRow3.Name = "FunctionRow3"
        Me.FunctionRow3.Size = New System.Drawing.Size(122, 18)
        Me.FunctionRow3.TabIndex = 520
        Me.FunctionRow3.Text = "FUNCTIONROW3"
        '
        'RemarksRow3
        '
        Me.RemarksRow3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RemarksRow3.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemarksRow3.Location = New System.Drawing.Point(654, 161)
        Me.RemarksRow3.MaxLength = 0
        Me.RemarksRow3.Name = "RemarksRow3"
        Me.RemarksRow3.Size = New System.Drawing.Size(168, 18)
        Me.RemarksRow3.TabIndex = 522
        Me.RemarksRow3.Text = "REMARKSROW3"
        '
        'AltNameRow3
        '
        Me.AltNameRow3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AltNameRow3.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AltNameRow3.Location = New System.Drawing.Point(529, 161)
        Me.AltNameRow3.MaxLength = 50
        Me.AltNameRow3.Name = "AltNameRow3"
        Me.AltNameRow3.Size = New System.Drawing.Size(119, 18)
        Me.AltNameRow3.TabIndex = 521
        Me.AltNameRow3.Text = "ALTNAMEROW3"
        '
        'Mode3
        '
        Me.Mode3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Mode3.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mode3.Items.AddRange(New Object() {"A", "D"})
        Me.Mode3.Location = New System.Drawing.Point(459, 160)
        Me.Mode3.Name = "Mode3"
        Me.Mode3.Size = New System.Drawing.Size(52, 21)
        Me.Mode3.TabIndex = 523
        '
        'frequency4
        '
        Me.frequency4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.frequency4.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frequency4.Location = New System.Drawing.Point(403, 189)
        Me.frequency4.MaxLength = 0
        Me.frequency4.Name = "Frequency4"
        Me.frequency4.Size = New System.Drawing.Size(50, 18)
        Me.frequency4.TabIndex = 535
        Me.frequency4.Text = "FREQUENCY4"
        '
        'Zone4
        '
        Me.Zone4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Zone4.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Zone4.Location = New System.Drawing.Point(350, 188)
        Me.Zone4.MaxLength = 0
        Me.Zone4.Name = "Zone4"
        Me.Zone4.Size = New System.Drawing.Size(47, 18)
        Me.Zone4.TabIndex = 534
        Me.Zone4.Text = "ZONE4"
        '
        'AssignmentRow4
        '
        Me.AssignmentRow4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AssignmentRow4.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AssignmentRow4.Location = New System.Drawing.Point(223, 189)
        Me.AssignmentRow4.MaxLength = 0
        Me.AssignmentRow4.Name = "AssignmentRow4"
        Me.AssignmentRow4.Size = New System.Drawing.Size(122, 18)
        Me.AssignmentRow4.TabIndex = 533
        Me.AssignmentRow4.Text = "ASSINGMENTROW4"
        '
        'GeoAreaRow4
        '
        Me.GeoAreaRow4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.GeoAreaRow4.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GeoAreaRow4.Location = New System.Drawing.Point(9, 189)
        Me.GeoAreaRow4.MaxLength = 0
        Me.GeoAreaRow4.Name = "GeoAreaRow4"
        Me.GeoAreaRow4.Size = New System.Drawing.Size(80, 18)
        Me.GeoAreaRow4.TabIndex = 532
        Me.GeoAreaRow4.Text = "GEOAREAROW4"
        '
        'FunctionRow4
        '
        Me.FunctionRow4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FunctionRow4.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FunctionRow4.Location = New System.Drawing.Point(95, 189)
        Me.FunctionRow4.MaxLength = 0
        Me.FunctionRow4.Name = "FunctionRow4"
        Me.FunctionRow4.Size = New System.Drawing.Size(122, 18)
        Me.FunctionRow4.TabIndex = 528
        Me.FunctionRow4.Text = "FUNCTIONROW4"
        '
        'RemarksRow4
        '
        Me.RemarksRow4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RemarksRow4.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemarksRow4.Location = New System.Drawing.Point(655, 189)
        Me.RemarksRow4.MaxLength = 0
        Me.RemarksRow4.Name = "RemarksRow4"
        Me.RemarksRow4.Size = New System.Drawing.Size(168, 18)
        Me.RemarksRow4.TabIndex = 530
        Me.RemarksRow4.Text = "REMARKSROW4"
        '
        'AltNameRow4
        '
        Me.AltNameRow4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AltNameRow4.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AltNameRow4.Location = New System.Drawing.Point(530, 189)
        Me.AltNameRow4.MaxLength = 50
        Me.AltNameRow4.Name = "AltNameRow4"
        Me.AltNameRow4.Size = New System.Drawing.Size(119, 18)
        Me.AltNameRow4.TabIndex = 529
        Me.AltNameRow4.Text = "ALTNAMEROW4"
        '
        'Mode4
        '
        Me.Mode4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Mode4.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mode4.Items.AddRange(New Object() {"A", "D"})
        Me.Mode4.Location = New System.Drawing.Point(460, 188)
        Me.Mode4.Name = "Mode4"
        Me.Mode4.Size = New System.Drawing.Size(52, 21)
        Me.Mode4.TabIndex = 531
        '
        'frequency5
        '
        Me.frequency5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.frequency5.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frequency5.Location = New System.Drawing.Point(403, 218)
        Me.frequency5.MaxLength = 0
        Me.frequency5.Name = "Frequency5"
        Me.frequency5.Size = New System.Drawing.Size(50, 18)
        Me.frequency5.TabIndex = 543
        Me.frequency5.Text = "FREQUENCY5"
        '
        'Zone5
        '
        Me.Zone5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Zone5.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Zone5.Location = New System.Drawing.Point(350, 217)
        Me.Zone5.MaxLength = 0
        Me.Zone5.Name = "Zone5"
        Me.Zone5.Size = New System.Drawing.Size(47, 18)
        Me.Zone5.TabIndex = 542
        Me.Zone5.Text = "ZONE5"
        '
        'AssignmentRow5
        '
        Me.AssignmentRow5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AssignmentRow5.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AssignmentRow5.Location = New System.Drawing.Point(223, 218)
        Me.AssignmentRow5.MaxLength = 0
        Me.AssignmentRow5.Name = "AssignmentRow5"
        Me.AssignmentRow5.Size = New System.Drawing.Size(122, 18)
        Me.AssignmentRow5.TabIndex = 541
        Me.AssignmentRow5.Text = "ASSINGMENTROW5"
        '
        'GeoAreaRow5
        '
        Me.GeoAreaRow5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.GeoAreaRow5.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GeoAreaRow5.Location = New System.Drawing.Point(9, 218)
        Me.GeoAreaRow5.MaxLength = 0
        Me.GeoAreaRow5.Name = "GeoAreaRow5"
        Me.GeoAreaRow5.Size = New System.Drawing.Size(80, 18)
        Me.GeoAreaRow5.TabIndex = 540
        Me.GeoAreaRow5.Text = "GEOAREAROW5"
        '
        'FunctionRow5
        '
        Me.FunctionRow5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FunctionRow5.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FunctionRow5.Location = New System.Drawing.Point(95, 218)
        Me.FunctionRow5.MaxLength = 0
        Me.FunctionRow5.Name = "FunctionRow5"
        Me.FunctionRow5.Size = New System.Drawing.Size(122, 18)
        Me.FunctionRow5.TabIndex = 536
        Me.FunctionRow5.Text = "FUNCTIONROW5"
        '
        'RemarksRow5
        '
        Me.RemarksRow5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RemarksRow5.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemarksRow5.Location = New System.Drawing.Point(655, 218)
        Me.RemarksRow5.MaxLength = 0
        Me.RemarksRow5.Name = "RemarksRow5"
        Me.RemarksRow5.Size = New System.Drawing.Size(168, 18)
        Me.RemarksRow5.TabIndex = 538
        Me.RemarksRow5.Text = "REMARKSROW5"
        '
        'AltNameRow5
        '
        Me.AltNameRow5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AltNameRow5.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AltNameRow5.Location = New System.Drawing.Point(530, 218)
        Me.AltNameRow5.MaxLength = 50
        Me.AltNameRow5.Name = "AltNameRow5"
        Me.AltNameRow5.Size = New System.Drawing.Size(119, 18)
        Me.AltNameRow5.TabIndex = 537
        Me.AltNameRow5.Text = "ALTNAMEROW5"
        '
        'Mode5
        '
        Me.Mode5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Mode5.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mode5.Items.AddRange(New Object() {"A", "D"})
        Me.Mode5.Location = New System.Drawing.Point(460, 217)
        Me.Mode5.Name = "Mode5"
        Me.Mode5.Size = New System.Drawing.Size(52, 21)
        Me.Mode5.TabIndex = 539
        '
        'frequency6
        '
        Me.frequency6.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.frequency6.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frequency6.Location = New System.Drawing.Point(403, 246)
        Me.frequency6.MaxLength = 0
        Me.frequency6.Name = "Frequency6"
        Me.frequency6.Size = New System.Drawing.Size(50, 18)
        Me.frequency6.TabIndex = 551
        Me.frequency6.Text = "FREQUENCY6"
        '
        'Zone6
        '
        Me.Zone6.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Zone6.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Zone6.Location = New System.Drawing.Point(350, 245)
        Me.Zone6.MaxLength = 0
        Me.Zone6.Name = "Zone6"
        Me.Zone6.Size = New System.Drawing.Size(47, 18)
        Me.Zone6.TabIndex = 550
        Me.Zone6.Text = "ZONE6"
        '
        'AssignmentRow6
        '
        Me.AssignmentRow6.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AssignmentRow6.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AssignmentRow6.Location = New System.Drawing.Point(223, 246)
        Me.AssignmentRow6.MaxLength = 0
        Me.AssignmentRow6.Name = "AssignmentRow6"
        Me.AssignmentRow6.Size = New System.Drawing.Size(122, 18)
        Me.AssignmentRow6.TabIndex = 549
        Me.AssignmentRow6.Text = "ASSINGMENTROW6"
        '
        'GeoAreaRow6
        '
        Me.GeoAreaRow6.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.GeoAreaRow6.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GeoAreaRow6.Location = New System.Drawing.Point(9, 246)
        Me.GeoAreaRow6.MaxLength = 0
        Me.GeoAreaRow6.Name = "GeoAreaRow6"
        Me.GeoAreaRow6.Size = New System.Drawing.Size(80, 18)
        Me.GeoAreaRow6.TabIndex = 548
        Me.GeoAreaRow6.Text = "GEOAREAROW6"
        '
        'FunctionRow6
        '
        Me.FunctionRow6.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FunctionRow6.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FunctionRow6.Location = New System.Drawing.Point(95, 246)
        Me.FunctionRow6.MaxLength = 0
        Me.FunctionRow6.Name = "FunctionRow6"
        Me.FunctionRow6.Size = New System.Drawing.Size(122, 18)
        Me.FunctionRow6.TabIndex = 544
        Me.FunctionRow6.Text = "FUNCTIONROW6"
        '
        'RemarksRow6
        '
        Me.RemarksRow6.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RemarksRow6.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemarksRow6.Location = New System.Drawing.Point(655, 246)
        Me.RemarksRow6.MaxLength = 0
        Me.RemarksRow6.Name = "RemarksRow6"
        Me.RemarksRow6.Size = New System.Drawing.Size(168, 18)
        Me.RemarksRow6.TabIndex = 546
        Me.RemarksRow6.Text = "REMARKSROW6"
        '
        'AltNameRow6
        '
        Me.AltNameRow6.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AltNameRow6.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AltNameRow6.Location = New System.Drawing.Point(530, 246)
        Me.AltNameRow6.MaxLength = 50
        Me.AltNameRow6.Name = "AltNameRow6"
        Me.AltNameRow6.Size = New System.Drawing.Size(119, 18)
        Me.AltNameRow6.TabIndex = 545
        Me.AltNameRow6.Text = "ALTNAMEROW6"
        '
        'Mode6
        '
        Me.Mode6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Mode6.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mode6.Items.AddRange(New Object() {"A", "D"})
        Me.Mode6.Location = New System.Drawing.Point(460, 245)
        Me.Mode6.Name = "Mode6"
        Me.Mode6.Size = New System.Drawing.Size(52, 21)
        Me.Mode6.TabIndex = 547
        '
        'frequency7
        '
        Me.frequency7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.frequency7.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frequency7.Location = New System.Drawing.Point(403, 274)
        Me.frequency7.MaxLength = 0
        Me.frequency7.Name = "Frequency7"
        Me.frequency7.Size = New System.Drawing.Size(50, 18)
        Me.frequency7.TabIndex = 559
        Me.frequency7.Text = "FREQUENCY7"
        '
        'Zone7
        '
        Me.Zone7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Zone7.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Zone7.Location = New System.Drawing.Point(350, 273)
        Me.Zone7.MaxLength = 0
        Me.Zone7.Name = "Zone7"
        Me.Zone7.Size = New System.Drawing.Size(47, 18)
        Me.Zone7.TabIndex = 558
        Me.Zone7.Text = "ZONE7"
        '
        'AssignmentRow7
        '
        Me.AssignmentRow7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AssignmentRow7.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AssignmentRow7.Location = New System.Drawing.Point(223, 274)
        Me.AssignmentRow7.MaxLength = 0
        Me.AssignmentRow7.Name = "AssignmentRow7"
        Me.AssignmentRow7.Size = New System.Drawing.Size(122, 18)
        Me.AssignmentRow7.TabIndex = 557
        Me.AssignmentRow7.Text = "ASSINGMENTROW7"
        '
        'GeoAreaRow7
        '
        Me.GeoAreaRow7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.GeoAreaRow7.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GeoAreaRow7.Location = New System.Drawing.Point(9, 274)
        Me.GeoAreaRow7.MaxLength = 0
        Me.GeoAreaRow7.Name = "GeoAreaRow7"
        Me.GeoAreaRow7.Size = New System.Drawing.Size(80, 18)
        Me.GeoAreaRow7.TabIndex = 556
        Me.GeoAreaRow7.Text = "GEOAREAROW7"
        '
        'FunctionRow7
        '
        Me.FunctionRow7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FunctionRow7.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FunctionRow7.Location = New System.Drawing.Point(95, 274)
        Me.FunctionRow7.MaxLength = 0
        Me.FunctionRow7.Name = "FunctionRow7"
        Me.FunctionRow7.Size = New System.Drawing.Size(122, 18)
        Me.FunctionRow7.TabIndex = 552
        Me.FunctionRow7.Text = "FUNCTIONROW7"
        '
        'RemarksRow7
        '
        Me.RemarksRow7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RemarksRow7.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemarksRow7.Location = New System.Drawing.Point(655, 274)
        Me.RemarksRow7.MaxLength = 0
        Me.RemarksRow7.Name = "RemarksRow7"
        Me.RemarksRow7.Size = New System.Drawing.Size(168, 18)
        Me.RemarksRow7.TabIndex = 554
        Me.RemarksRow7.Text = "REMARKSROW7"
        '
        'AltNameRow7
        '
        Me.AltNameRow7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AltNameRow7.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AltNameRow7.Location = New System.Drawing.Point(530, 274)
        Me.AltNameRow7.MaxLength = 50
        Me.AltNameRow7.Name = "AltNameRow7"
        Me.AltNameRow7.Size = New System.Drawing.Size(119, 18)
        Me.AltNameRow7.TabIndex = 553
        Me.AltNameRow7.Text = "ALTNAMEROW7"
        '
        'Mode7
        '
        Me.Mode7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Mode7.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mode7.Items.AddRange(New Object() {"A", "D"})
        Me.Mode7.Location = New System.Drawing.Point(460, 273)
        Me.Mode7.Name = "Mode7"
        Me.Mode7.Size = New System.Drawing.Size(52, 21)
        Me.Mode7.TabIndex = 555
        '
        'frequency8
        '
        Me.frequency8.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.frequency8.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frequency8.Location = New System.Drawing.Point(402, 302)
        Me.frequency8.MaxLength = 0
        Me.frequency8.Name = "Frequency8"
        Me.frequency8.Size = New System.Drawing.Size(50, 18)
        Me.frequency8.TabIndex = 567
        Me.frequency8.Text = "FREQUENCY8"
        '
        'Zone8
        '
        Me.Zone8.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Zone8.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Zone8.Location = New System.Drawing.Point(349, 301)
        Me.Zone8.MaxLength = 0
        Me.Zone8.Name = "Zone8"
        Me.Zone8.Size = New System.Drawing.Size(47, 18)
        Me.Zone8.TabIndex = 566
        Me.Zone8.Text = "ZONE8"
        '
        'AssignmentRow8
        '
        Me.AssignmentRow8.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AssignmentRow8.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AssignmentRow8.Location = New System.Drawing.Point(222, 302)
        Me.AssignmentRow8.MaxLength = 0
        Me.AssignmentRow8.Name = "AssignmentRow8"
        Me.AssignmentRow8.Size = New System.Drawing.Size(122, 18)
        Me.AssignmentRow8.TabIndex = 565
        Me.AssignmentRow8.Text = "ASSINGMENTROW8"
        '
        'GeoAreaRow8
        '
        Me.GeoAreaRow8.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.GeoAreaRow8.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GeoAreaRow8.Location = New System.Drawing.Point(8, 302)
        Me.GeoAreaRow8.MaxLength = 0
        Me.GeoAreaRow8.Name = "GeoAreaRow8"
        Me.GeoAreaRow8.Size = New System.Drawing.Size(80, 18)
        Me.GeoAreaRow8.TabIndex = 564
        Me.GeoAreaRow8.Text = "GEOAREAROW8"
        '
        'FunctionRow8
        '
        Me.FunctionRow8.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FunctionRow8.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FunctionRow8.Location = New System.Drawing.Point(94, 302)
        Me.FunctionRow8.MaxLength = 0
        Me.FunctionRow8.Name = "FunctionRow8"
        Me.FunctionRow8.Size = New System.Drawing.Size(122, 18)
        Me.FunctionRow8.TabIndex = 560
        Me.FunctionRow8.Text = "FUNCTIONROW8"
        Me.FunctionRow8.Visible = True
        '
        'RemarksRow8
        '
        Me.RemarksRow8.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RemarksRow8.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemarksRow8.Location = New System.Drawing.Point(654, 302)
        Me.RemarksRow8.MaxLength = 0
        Me.RemarksRow8.Name = "RemarksRow8"
        Me.RemarksRow8.Size = New System.Drawing.Size(168, 18)
        Me.RemarksRow8.TabIndex = 562
        Me.RemarksRow8.Text = "REMARKSROW8"
        '
        'AltNameRow8
        '
        Me.AltNameRow8.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.AltNameRow8.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AltNameRow8.Location = New System.Drawing.Point(529, 302)
        Me.AltNameRow8.MaxLength = 50
        Me.AltNameRow8.Name = "AltNameRow8"
        Me.AltNameRow8.Size = New System.Drawing.Size(119, 18)
        Me.AltNameRow8.TabIndex = 561
        Me.AltNameRow8.Text = "ALTNAMEROW8"
        '
        'Mode8
        '
        Me.Mode8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Mode8.Font = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mode8.Items.AddRange(New Object() {"A", "D"})
        Me.Mode8.Location = New System.Drawing.Point(459, 301)
        Me.Mode8.Name = "Mode8"
        Me.Mode8.Size = New System.Drawing.Size(52, 21)
        Me.Mode8.TabIndex = 563
        '
        'Specialinstructions
        '
        Me.Specialinstructions.AcceptsTab = True
        Me.Specialinstructions.Location = New System.Drawing.Point(8, 355)
        Me.Specialinstructions.Name = "Specialinstructions"
        Me.Specialinstructions.Size = New System.Drawing.Size(815, 96)
        Me.Specialinstructions.TabIndex = 568
        Me.Specialinstructions.Text = ""
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(14, 339)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(114, 13)
        Me.Label11.TabIndex = 569
        Me.Label11.Text = "5. Special instructions:"
        '
        'ICS205
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(834, 540)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Specialinstructions)
        Me.Controls.Add(Me.frequency8)
        Me.Controls.Add(Me.Zone8)
        Me.Controls.Add(Me.AssignmentRow8)
        Me.Controls.Add(Me.GeoAreaRow8)
        Me.Controls.Add(Me.FunctionRow8)
        Me.Controls.Add(Me.RemarksRow8)
        Me.Controls.Add(Me.AltNameRow8)
        Me.Controls.Add(Me.Mode8)
        Me.Controls.Add(Me.frequency7)
        Me.Controls.Add(Me.Zone7)
        Me.Controls.Add(Me.AssignmentRow7)
        Me.Controls.Add(Me.GeoAreaRow7)
        Me.Controls.Add(Me.FunctionRow7)
        Me.Controls.Add(Me.RemarksRow7)
        Me.Controls.Add(Me.AltNameRow7)
        Me.Controls.Add(Me.Mode7)
        Me.Controls.Add(Me.frequency6)
        Me.Controls.Add(Me.Zone6)
        Me.Controls.Add(Me.AssignmentRow6)
        Me.Controls.Add(Me.GeoAreaRow6)
        Me.Controls.Add(Me.FunctionRow6)
        Me.Controls.Add(Me.RemarksRow6)
        Me.Controls.Add(Me.AltNameRow6)
        Me.Controls.Add(Me.Mode6)
        Me.Controls.Add(Me.frequency5)
        Me.Controls.Add(Me.Zone5)
        Me.Controls.Add(Me.AssignmentRow5)
        Me.Controls.Add(Me.GeoAreaRow5)
        Me.Controls.Add(Me.FunctionRow5)
        Me.Controls.Add(Me.RemarksRow5)
        Me.Controls.Add(Me.AltNameRow5)
        Me.Controls.Add(Me.Mode5)
        Me.Controls.Add(Me.frequency4)
        Me.Controls.Add(Me.Zone4)
        Me.Controls.Add(Me.AssignmentRow4)
        Me.Controls.Add(Me.GeoAreaRow4)
        Me.Controls.Add(Me.FunctionRow4)
        Me.Controls.Add(Me.RemarksRow4)
        Me.Controls.Add(Me.AltNameRow4)
        Me.Controls.Add(Me.Mode4)
        Me.Controls.Add(Me.frequency3)
        Me.Controls.Add(Me.Zone3)
        Me.Controls.Add(Me.AssignmentRow3)
        Me.Controls.Add(Me.GeoAreaRow3)
        Me.Controls.Add(Me.FunctionRow3)
        Me.Controls.Add(Me.RemarksRow3)
        Me.Controls.Add(Me.AltNameRow3)
        Me.Controls.Add(Me.Mode3)
        Me.Controls.Add(Me.frequency2)
        Me.Controls.Add(Me.Zone2)
        Me.Controls.Add(Me.AssignmentRow2)
        Me.Controls.Add(Me.GeoAreaRow2)
        Me.Controls.Add(Me.FunctionRow2)
        Me.Controls.Add(Me.RemarksRow2)
        Me.Controls.Add(Me.AltNameRow2)
        Me.Controls.Add(Me.Mode2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.frequency1)
        Me.Controls.Add(Me.Zone1)
        Me.Controls.Add(Me.AssignmentRow1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.GeoAreaRow1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.PeriodSelector)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TimePrepared)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Facility)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.FunctionRow1)
        Me.Controls.Add(Me.ICS205Author)
        Me.Controls.Add(Me.ICS205incident)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.RemarksRow1)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.AltNameRow1)
        Me.Controls.Add(Me.id)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Mode1)
        Me.Controls.Add(Me.ICS205Enter)
        Me.Controls.Add(Me.ICS205Date)
        Me.Menu = Me.MainMenu1
        Me.Name = "ICS205"
        Me.Text = "ICS205"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TimePrepared As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Facility As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ICS205Author As System.Windows.Forms.TextBox
    Friend WithEvents ICS205incident As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents RemarksRow1 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents AltNameRow1 As System.Windows.Forms.TextBox
    Friend WithEvents id As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Mode1 As System.Windows.Forms.ComboBox
    Friend WithEvents ICS205Enter As System.Windows.Forms.Button
    Friend WithEvents ICS205Date As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents ICS205New As System.Windows.Forms.MenuItem
    Friend WithEvents ICS205Show As System.Windows.Forms.MenuItem
    Friend WithEvents ICS205Delete As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents PeriodSelector As System.Windows.Forms.ComboBox
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents GeoAreaRow1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents AssignmentRow1 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Zone1 As System.Windows.Forms.TextBox
    Friend WithEvents frequency1 As System.Windows.Forms.TextBox
    Friend WithEvents FunctionRow1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents frequency2 As System.Windows.Forms.TextBox
    Friend WithEvents Zone2 As System.Windows.Forms.TextBox
    Friend WithEvents AssignmentRow2 As System.Windows.Forms.TextBox
    Friend WithEvents GeoAreaRow2 As System.Windows.Forms.TextBox
    Friend WithEvents FunctionRow2 As System.Windows.Forms.TextBox
    Friend WithEvents RemarksRow2 As System.Windows.Forms.TextBox
    Friend WithEvents AltNameRow2 As System.Windows.Forms.TextBox
    Friend WithEvents Mode2 As System.Windows.Forms.ComboBox
    Friend WithEvents frequency3 As System.Windows.Forms.TextBox
    Friend WithEvents Zone3 As System.Windows.Forms.TextBox
    Friend WithEvents AssignmentRow3 As System.Windows.Forms.TextBox
    Friend WithEvents GeoAreaRow3 As System.Windows.Forms.TextBox
    Friend WithEvents FunctionRow3 As System.Windows.Forms.TextBox
    Friend WithEvents RemarksRow3 As System.Windows.Forms.TextBox
    Friend WithEvents AltNameRow3 As System.Windows.Forms.TextBox
    Friend WithEvents Mode3 As System.Windows.Forms.ComboBox
    Friend WithEvents frequency4 As System.Windows.Forms.TextBox
    Friend WithEvents Zone4 As System.Windows.Forms.TextBox
    Friend WithEvents AssignmentRow4 As System.Windows.Forms.TextBox
    Friend WithEvents GeoAreaRow4 As System.Windows.Forms.TextBox
    Friend WithEvents FunctionRow4 As System.Windows.Forms.TextBox
    Friend WithEvents RemarksRow4 As System.Windows.Forms.TextBox
    Friend WithEvents AltNameRow4 As System.Windows.Forms.TextBox
    Friend WithEvents Mode4 As System.Windows.Forms.ComboBox
    Friend WithEvents frequency5 As System.Windows.Forms.TextBox
    Friend WithEvents Zone5 As System.Windows.Forms.TextBox
    Friend WithEvents AssignmentRow5 As System.Windows.Forms.TextBox
    Friend WithEvents GeoAreaRow5 As System.Windows.Forms.TextBox
    Friend WithEvents FunctionRow5 As System.Windows.Forms.TextBox
    Friend WithEvents RemarksRow5 As System.Windows.Forms.TextBox
    Friend WithEvents AltNameRow5 As System.Windows.Forms.TextBox
    Friend WithEvents Mode5 As System.Windows.Forms.ComboBox
    Friend WithEvents frequency6 As System.Windows.Forms.TextBox
    Friend WithEvents Zone6 As System.Windows.Forms.TextBox
    Friend WithEvents AssignmentRow6 As System.Windows.Forms.TextBox
    Friend WithEvents GeoAreaRow6 As System.Windows.Forms.TextBox
    Friend WithEvents FunctionRow6 As System.Windows.Forms.TextBox
    Friend WithEvents RemarksRow6 As System.Windows.Forms.TextBox
    Friend WithEvents AltNameRow6 As System.Windows.Forms.TextBox
    Friend WithEvents Mode6 As System.Windows.Forms.ComboBox
    Friend WithEvents frequency7 As System.Windows.Forms.TextBox
    Friend WithEvents Zone7 As System.Windows.Forms.TextBox
    Friend WithEvents AssignmentRow7 As System.Windows.Forms.TextBox
    Friend WithEvents GeoAreaRow7 As System.Windows.Forms.TextBox
    Friend WithEvents FunctionRow7 As System.Windows.Forms.TextBox
    Friend WithEvents RemarksRow7 As System.Windows.Forms.TextBox
    Friend WithEvents AltNameRow7 As System.Windows.Forms.TextBox
    Friend WithEvents Mode7 As System.Windows.Forms.ComboBox
    Friend WithEvents frequency8 As System.Windows.Forms.TextBox
    Friend WithEvents Zone8 As System.Windows.Forms.TextBox
    Friend WithEvents AssignmentRow8 As System.Windows.Forms.TextBox
    Friend WithEvents GeoAreaRow8 As System.Windows.Forms.TextBox
    Friend WithEvents FunctionRow8 As System.Windows.Forms.TextBox
    Friend WithEvents RemarksRow8 As System.Windows.Forms.TextBox
    Friend WithEvents AltNameRow8 As System.Windows.Forms.TextBox
    Friend WithEvents Mode8 As System.Windows.Forms.ComboBox
    Friend WithEvents Specialinstructions As System.Windows.Forms.RichTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
