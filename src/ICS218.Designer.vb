<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ICS218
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.menuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.aircraftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.vehiclesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectedVehicleaircraftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectedParticipantToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VehicleInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AssetTransferToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckInFromPreviousToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowAllAsCheckedInToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.CheckedIn = New System.Windows.Forms.RichTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.existing218a = New System.Windows.Forms.Label()
        Me.ACsignOut = New System.Windows.Forms.TextBox()
        Me.ACsignIn = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TailNumber = New System.Windows.Forms.ComboBox()
        Me.ACbase = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.ACseats = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ACcancel = New System.Windows.Forms.Button()
        Me.ACout = New System.Windows.Forms.Button()
        Me.ACenter = New System.Windows.Forms.Button()
        Me.ACcolor = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.CAPflight = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ACtype = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.vehCheckInTime = New System.Windows.Forms.TextBox()
        Me.VehCheckedIn = New System.Windows.Forms.RichTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.existing218b = New System.Windows.Forms.Label()
        Me.vehSeats = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.vehCheckOutTime = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.vehType = New System.Windows.Forms.ComboBox()
        Me.vehCall = New System.Windows.Forms.TextBox()
        Me.availableSelector = New System.Windows.Forms.ComboBox()
        Me.vehCancel = New System.Windows.Forms.Button()
        Me.vehSignOut = New System.Windows.Forms.Button()
        Me.vehEnter = New System.Windows.Forms.Button()
        Me.vehALE = New System.Windows.Forms.CheckBox()
        Me.vehScanner = New System.Windows.Forms.CheckBox()
        Me.vehEncryption = New System.Windows.Forms.CheckBox()
        Me.vehCAPradio = New System.Windows.Forms.CheckBox()
        Me.vehDF = New System.Windows.Forms.CheckBox()
        Me.vehRepeater = New System.Windows.Forms.CheckBox()
        Me.vehMedical = New System.Windows.Forms.CheckBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.vehNumber = New System.Windows.Forms.ComboBox()
        Me.vehState = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.vehLicense = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.vehModel = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.vehMake = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.vehLocation = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PeriodSelector = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuItem2})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(828, 24)
        Me.MenuStrip1.TabIndex = 662
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'menuItem2
        '
        Me.menuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuItem3, Me.CheckoutToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.VehicleInfoToolStripMenuItem, Me.AssetTransferToolStripMenuItem, Me.CheckInFromPreviousToolStripMenuItem, Me.ShowAllAsCheckedInToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.menuItem2.Name = "menuItem2"
        Me.menuItem2.Size = New System.Drawing.Size(37, 20)
        Me.menuItem2.Text = "File"
        '
        'menuItem3
        '
        Me.menuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuItem4})
        Me.menuItem3.Name = "menuItem3"
        Me.menuItem3.Size = New System.Drawing.Size(201, 22)
        Me.menuItem3.Text = "Print ..."
        '
        'menuItem4
        '
        Me.menuItem4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.aircraftToolStripMenuItem, Me.vehiclesToolStripMenuItem})
        Me.menuItem4.Name = "menuItem4"
        Me.menuItem4.Size = New System.Drawing.Size(109, 22)
        Me.menuItem4.Text = "ICS218"
        '
        'aircraftToolStripMenuItem
        '
        Me.aircraftToolStripMenuItem.Name = "aircraftToolStripMenuItem"
        Me.aircraftToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.aircraftToolStripMenuItem.Text = "aircraft"
        '
        'vehiclesToolStripMenuItem
        '
        Me.vehiclesToolStripMenuItem.Name = "vehiclesToolStripMenuItem"
        Me.vehiclesToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.vehiclesToolStripMenuItem.Text = "vehicles"
        '
        'CheckoutToolStripMenuItem
        '
        Me.CheckoutToolStripMenuItem.Name = "CheckoutToolStripMenuItem"
        Me.CheckoutToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.CheckoutToolStripMenuItem.Text = "Checkout"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectedVehicleaircraftToolStripMenuItem, Me.SelectedParticipantToolStripMenuItem})
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'SelectedVehicleaircraftToolStripMenuItem
        '
        Me.SelectedVehicleaircraftToolStripMenuItem.Name = "SelectedVehicleaircraftToolStripMenuItem"
        Me.SelectedVehicleaircraftToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.SelectedVehicleaircraftToolStripMenuItem.Text = "Selected Vehicle/aircraft"
        '
        'SelectedParticipantToolStripMenuItem
        '
        Me.SelectedParticipantToolStripMenuItem.Name = "SelectedParticipantToolStripMenuItem"
        Me.SelectedParticipantToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.SelectedParticipantToolStripMenuItem.Text = "Selected Participant"
        '
        'VehicleInfoToolStripMenuItem
        '
        Me.VehicleInfoToolStripMenuItem.Name = "VehicleInfoToolStripMenuItem"
        Me.VehicleInfoToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.VehicleInfoToolStripMenuItem.Text = "Vehicle Info"
        '
        'AssetTransferToolStripMenuItem
        '
        Me.AssetTransferToolStripMenuItem.Name = "AssetTransferToolStripMenuItem"
        Me.AssetTransferToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.AssetTransferToolStripMenuItem.Text = "Asset Transfer"
        '
        'CheckInFromPreviousToolStripMenuItem
        '
        Me.CheckInFromPreviousToolStripMenuItem.Name = "CheckInFromPreviousToolStripMenuItem"
        Me.CheckInFromPreviousToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.CheckInFromPreviousToolStripMenuItem.Text = "Check-In From Previous"
        '
        'ShowAllAsCheckedInToolStripMenuItem
        '
        Me.ShowAllAsCheckedInToolStripMenuItem.Name = "ShowAllAsCheckedInToolStripMenuItem"
        Me.ShowAllAsCheckedInToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.ShowAllAsCheckedInToolStripMenuItem.Text = "Show All As Checked-In"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.CheckedIn)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.existing218a)
        Me.Panel2.Controls.Add(Me.ACsignOut)
        Me.Panel2.Controls.Add(Me.ACsignIn)
        Me.Panel2.Controls.Add(Me.Label38)
        Me.Panel2.Controls.Add(Me.Label39)
        Me.Panel2.Controls.Add(Me.TailNumber)
        Me.Panel2.Controls.Add(Me.ACbase)
        Me.Panel2.Controls.Add(Me.Label37)
        Me.Panel2.Controls.Add(Me.ACseats)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.ACcancel)
        Me.Panel2.Controls.Add(Me.ACout)
        Me.Panel2.Controls.Add(Me.ACenter)
        Me.Panel2.Controls.Add(Me.ACcolor)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.CAPflight)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.ACtype)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Location = New System.Drawing.Point(9, 74)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(780, 475)
        Me.Panel2.TabIndex = 663
        Me.Panel2.Visible = False
        '
        'CheckedIn
        '
        Me.CheckedIn.BackColor = System.Drawing.SystemColors.Menu
        Me.CheckedIn.ForeColor = System.Drawing.Color.Silver
        Me.CheckedIn.Location = New System.Drawing.Point(603, 131)
        Me.CheckedIn.Name = "CheckedIn"
        Me.CheckedIn.Size = New System.Drawing.Size(155, 273)
        Me.CheckedIn.TabIndex = 664
        Me.CheckedIn.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(624, 111)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 13)
        Me.Label1.TabIndex = 663
        Me.Label1.Text = "Checked-In to Mission"
        '
        'existing218a
        '
        Me.existing218a.AutoSize = True
        Me.existing218a.Location = New System.Drawing.Point(345, 237)
        Me.existing218a.Name = "existing218a"
        Me.existing218a.Size = New System.Drawing.Size(67, 13)
        Me.existing218a.TabIndex = 661
        Me.existing218a.Text = "Existing218a"
        Me.existing218a.Visible = False
        '
        'ACsignOut
        '
        Me.ACsignOut.Location = New System.Drawing.Point(490, 85)
        Me.ACsignOut.Name = "ACsignOut"
        Me.ACsignOut.Size = New System.Drawing.Size(97, 20)
        Me.ACsignOut.TabIndex = 657
        '
        'ACsignIn
        '
        Me.ACsignIn.Location = New System.Drawing.Point(387, 85)
        Me.ACsignIn.Name = "ACsignIn"
        Me.ACsignIn.Size = New System.Drawing.Size(97, 20)
        Me.ACsignIn.TabIndex = 656
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(487, 66)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(97, 16)
        Me.Label38.TabIndex = 659
        Me.Label38.Text = "Sign-out Time"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(384, 66)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(89, 16)
        Me.Label39.TabIndex = 658
        Me.Label39.Text = "Sign-in Time"
        '
        'TailNumber
        '
        Me.TailNumber.Location = New System.Drawing.Point(37, 84)
        Me.TailNumber.Name = "TailNumber"
        Me.TailNumber.Size = New System.Drawing.Size(121, 21)
        Me.TailNumber.TabIndex = 625
        '
        'ACbase
        '
        Me.ACbase.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ACbase.Location = New System.Drawing.Point(188, 184)
        Me.ACbase.Name = "ACbase"
        Me.ACbase.Size = New System.Drawing.Size(119, 20)
        Me.ACbase.TabIndex = 630
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(185, 167)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(110, 13)
        Me.Label37.TabIndex = 655
        Me.Label37.Text = "Home Base (FAA Apt)"
        '
        'ACseats
        '
        Me.ACseats.Location = New System.Drawing.Point(188, 241)
        Me.ACseats.Name = "ACseats"
        Me.ACseats.Size = New System.Drawing.Size(119, 20)
        Me.ACseats.TabIndex = 632
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(185, 224)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(80, 13)
        Me.Label24.TabIndex = 654
        Me.Label24.Text = "Available Seats"
        '
        'ACcancel
        '
        Me.ACcancel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ACcancel.Location = New System.Drawing.Point(613, 423)
        Me.ACcancel.Name = "ACcancel"
        Me.ACcancel.Size = New System.Drawing.Size(123, 38)
        Me.ACcancel.TabIndex = 652
        Me.ACcancel.Text = "Cancel"
        Me.ACcancel.UseVisualStyleBackColor = True
        '
        'ACout
        '
        Me.ACout.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ACout.Location = New System.Drawing.Point(442, 423)
        Me.ACout.Name = "ACout"
        Me.ACout.Size = New System.Drawing.Size(123, 38)
        Me.ACout.TabIndex = 651
        Me.ACout.Text = "Sign Out"
        Me.ACout.UseVisualStyleBackColor = True
        '
        'ACenter
        '
        Me.ACenter.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ACenter.Location = New System.Drawing.Point(38, 423)
        Me.ACenter.Name = "ACenter"
        Me.ACenter.Size = New System.Drawing.Size(123, 38)
        Me.ACenter.TabIndex = 650
        Me.ACenter.Text = "Enter/Update"
        Me.ACenter.UseVisualStyleBackColor = True
        '
        'ACcolor
        '
        Me.ACcolor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ACcolor.Location = New System.Drawing.Point(43, 241)
        Me.ACcolor.Name = "ACcolor"
        Me.ACcolor.Size = New System.Drawing.Size(119, 20)
        Me.ACcolor.TabIndex = 631
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(40, 224)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(31, 13)
        Me.Label21.TabIndex = 622
        Me.Label21.Text = "Color"
        '
        'CAPflight
        '
        Me.CAPflight.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CAPflight.Location = New System.Drawing.Point(43, 184)
        Me.CAPflight.Name = "CAPflight"
        Me.CAPflight.Size = New System.Drawing.Size(119, 20)
        Me.CAPflight.TabIndex = 629
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(40, 167)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 13)
        Me.Label10.TabIndex = 621
        Me.Label10.Text = "Call Sign"
        '
        'ACtype
        '
        Me.ACtype.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ACtype.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ACtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ACtype.FormattingEnabled = True
        Me.ACtype.Location = New System.Drawing.Point(185, 84)
        Me.ACtype.Name = "ACtype"
        Me.ACtype.Size = New System.Drawing.Size(121, 21)
        Me.ACtype.TabIndex = 626
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(182, 69)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 13)
        Me.Label8.TabIndex = 620
        Me.Label8.Text = "aircraft Type"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(34, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 13)
        Me.Label3.TabIndex = 617
        Me.Label3.Text = "Tail Number"
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(9, 35)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(57, 17)
        Me.RadioButton3.TabIndex = 664
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "aircraft"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(73, 35)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(60, 17)
        Me.RadioButton4.TabIndex = 665
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Vehicle"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.vehCheckInTime)
        Me.Panel1.Controls.Add(Me.VehCheckedIn)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.existing218b)
        Me.Panel1.Controls.Add(Me.vehSeats)
        Me.Panel1.Controls.Add(Me.Label45)
        Me.Panel1.Controls.Add(Me.vehCheckOutTime)
        Me.Panel1.Controls.Add(Me.Label40)
        Me.Panel1.Controls.Add(Me.Label41)
        Me.Panel1.Controls.Add(Me.vehType)
        Me.Panel1.Controls.Add(Me.vehCall)
        Me.Panel1.Controls.Add(Me.availableSelector)
        Me.Panel1.Controls.Add(Me.vehCancel)
        Me.Panel1.Controls.Add(Me.vehSignOut)
        Me.Panel1.Controls.Add(Me.vehEnter)
        Me.Panel1.Controls.Add(Me.vehALE)
        Me.Panel1.Controls.Add(Me.vehScanner)
        Me.Panel1.Controls.Add(Me.vehEncryption)
        Me.Panel1.Controls.Add(Me.vehCAPradio)
        Me.Panel1.Controls.Add(Me.vehDF)
        Me.Panel1.Controls.Add(Me.vehRepeater)
        Me.Panel1.Controls.Add(Me.vehMedical)
        Me.Panel1.Controls.Add(Me.Label35)
        Me.Panel1.Controls.Add(Me.Label33)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.vehState)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.vehLicense)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.vehModel)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Controls.Add(Me.vehMake)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Location = New System.Drawing.Point(28, 63)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(780, 475)
        Me.Panel1.TabIndex = 666
        Me.Panel1.Visible = False
        '
        'vehCheckInTime
        '
        Me.vehCheckInTime.Location = New System.Drawing.Point(80, 385)
        Me.vehCheckInTime.Name = "vehCheckInTime"
        Me.vehCheckInTime.Size = New System.Drawing.Size(97, 20)
        Me.vehCheckInTime.TabIndex = 660
        '
        'VehCheckedIn
        '
        Me.VehCheckedIn.BackColor = System.Drawing.SystemColors.Menu
        Me.VehCheckedIn.ForeColor = System.Drawing.Color.Silver
        Me.VehCheckedIn.Location = New System.Drawing.Point(606, 132)
        Me.VehCheckedIn.Name = "VehCheckedIn"
        Me.VehCheckedIn.Size = New System.Drawing.Size(155, 273)
        Me.VehCheckedIn.TabIndex = 667
        Me.VehCheckedIn.Text = ""
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(627, 112)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 13)
        Me.Label6.TabIndex = 666
        Me.Label6.Text = "Checked-In to Mission"
        '
        'existing218b
        '
        Me.existing218b.AutoSize = True
        Me.existing218b.Location = New System.Drawing.Point(368, 317)
        Me.existing218b.Name = "existing218b"
        Me.existing218b.Size = New System.Drawing.Size(67, 13)
        Me.existing218b.TabIndex = 665
        Me.existing218b.Text = "Existing218b"
        Me.existing218b.Visible = False
        '
        'vehSeats
        '
        Me.vehSeats.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.vehSeats.Location = New System.Drawing.Point(248, 195)
        Me.vehSeats.Name = "vehSeats"
        Me.vehSeats.Size = New System.Drawing.Size(56, 20)
        Me.vehSeats.TabIndex = 636
        Me.vehSeats.Visible = False
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(248, 178)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(34, 13)
        Me.Label45.TabIndex = 664
        Me.Label45.Text = "Seats"
        Me.Label45.Visible = False
        '
        'vehCheckOutTime
        '
        Me.vehCheckOutTime.Location = New System.Drawing.Point(329, 385)
        Me.vehCheckOutTime.Name = "vehCheckOutTime"
        Me.vehCheckOutTime.Size = New System.Drawing.Size(97, 20)
        Me.vehCheckOutTime.TabIndex = 661
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(326, 366)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(97, 16)
        Me.Label40.TabIndex = 663
        Me.Label40.Text = "Sign-out Time"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(77, 366)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(89, 16)
        Me.Label41.TabIndex = 662
        Me.Label41.Text = "Sign-in Time"
        '
        'vehType
        '
        Me.vehType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.vehType.FormattingEnabled = True
        Me.vehType.Items.AddRange(New Object() {"1 Ton Box Van", "11/12 Pass Van", "4 Pass Van", "4 x 4", "4 x 4 SUV/Pickup", "7 Pass Van", "Cargo Trailer", "Cargo Van", "COMM TRAILER", "Comm Van", "Electric Vehicle", "Float Mover", "Fork Lift", "Generator Trailer", "Ground Team", "Glider Trailer", "Glider Winch", "Motor Home", "Pick up", "Sedan", "Special Purpose Vehicle", "Station Wagon", "Step Van", "Trailer", "Truck", "tug", "Unknown", "Utility Trailer", "Utility Vehicle"})
        Me.vehType.Location = New System.Drawing.Point(30, 175)
        Me.vehType.Name = "vehType"
        Me.vehType.Size = New System.Drawing.Size(206, 21)
        Me.vehType.TabIndex = 635
        '
        'vehCall
        '
        Me.vehCall.Location = New System.Drawing.Point(125, 317)
        Me.vehCall.Name = "vehCall"
        Me.vehCall.Size = New System.Drawing.Size(100, 20)
        Me.vehCall.TabIndex = 650
        Me.vehCall.Visible = False
        '
        'availableSelector
        '
        Me.availableSelector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.availableSelector.FormattingEnabled = True
        Me.availableSelector.Items.AddRange(New Object() {"Yes", "No"})
        Me.availableSelector.Location = New System.Drawing.Point(565, 62)
        Me.availableSelector.Name = "availableSelector"
        Me.availableSelector.Size = New System.Drawing.Size(121, 21)
        Me.availableSelector.TabIndex = 632
        Me.availableSelector.Visible = False
        '
        'vehCancel
        '
        Me.vehCancel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vehCancel.Location = New System.Drawing.Point(629, 421)
        Me.vehCancel.Name = "vehCancel"
        Me.vehCancel.Size = New System.Drawing.Size(123, 38)
        Me.vehCancel.TabIndex = 654
        Me.vehCancel.Text = "Cancel"
        Me.vehCancel.UseVisualStyleBackColor = True
        '
        'vehSignOut
        '
        Me.vehSignOut.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vehSignOut.Location = New System.Drawing.Point(320, 421)
        Me.vehSignOut.Name = "vehSignOut"
        Me.vehSignOut.Size = New System.Drawing.Size(123, 38)
        Me.vehSignOut.TabIndex = 653
        Me.vehSignOut.Text = "Sign Out"
        Me.vehSignOut.UseVisualStyleBackColor = True
        '
        'vehEnter
        '
        Me.vehEnter.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vehEnter.Location = New System.Drawing.Point(38, 421)
        Me.vehEnter.Name = "vehEnter"
        Me.vehEnter.Size = New System.Drawing.Size(123, 38)
        Me.vehEnter.TabIndex = 652
        Me.vehEnter.Text = "Enter/Update"
        Me.vehEnter.UseVisualStyleBackColor = True
        '
        'vehALE
        '
        Me.vehALE.AutoSize = True
        Me.vehALE.Location = New System.Drawing.Point(222, 297)
        Me.vehALE.Name = "vehALE"
        Me.vehALE.Size = New System.Drawing.Size(63, 17)
        Me.vehALE.TabIndex = 647
        Me.vehALE.Text = "HF-ALE"
        Me.vehALE.UseVisualStyleBackColor = True
        '
        'vehScanner
        '
        Me.vehScanner.AutoSize = True
        Me.vehScanner.Location = New System.Drawing.Point(222, 274)
        Me.vehScanner.Name = "vehScanner"
        Me.vehScanner.Size = New System.Drawing.Size(66, 17)
        Me.vehScanner.TabIndex = 644
        Me.vehScanner.Text = "Scanner"
        Me.vehScanner.UseVisualStyleBackColor = True
        '
        'vehEncryption
        '
        Me.vehEncryption.AutoSize = True
        Me.vehEncryption.Location = New System.Drawing.Point(222, 251)
        Me.vehEncryption.Name = "vehEncryption"
        Me.vehEncryption.Size = New System.Drawing.Size(117, 17)
        Me.vehEncryption.TabIndex = 642
        Me.vehEncryption.Text = "Encryption capable"
        Me.vehEncryption.UseVisualStyleBackColor = True
        '
        'vehCAPradio
        '
        Me.vehCAPradio.AutoSize = True
        Me.vehCAPradio.Location = New System.Drawing.Point(41, 320)
        Me.vehCAPradio.Name = "vehCAPradio"
        Me.vehCAPradio.Size = New System.Drawing.Size(93, 17)
        Me.vehCAPradio.TabIndex = 649
        Me.vehCAPradio.Text = "Agency Radio"
        Me.vehCAPradio.UseVisualStyleBackColor = True
        '
        'vehDF
        '
        Me.vehDF.AutoSize = True
        Me.vehDF.Location = New System.Drawing.Point(41, 297)
        Me.vehDF.Name = "vehDF"
        Me.vehDF.Size = New System.Drawing.Size(40, 17)
        Me.vehDF.TabIndex = 646
        Me.vehDF.Text = "DF"
        Me.vehDF.UseVisualStyleBackColor = True
        '
        'vehRepeater
        '
        Me.vehRepeater.AutoSize = True
        Me.vehRepeater.Location = New System.Drawing.Point(41, 274)
        Me.vehRepeater.Name = "vehRepeater"
        Me.vehRepeater.Size = New System.Drawing.Size(112, 17)
        Me.vehRepeater.TabIndex = 643
        Me.vehRepeater.Text = "Airborne Repeater"
        Me.vehRepeater.UseVisualStyleBackColor = True
        '
        'vehMedical
        '
        Me.vehMedical.AutoSize = True
        Me.vehMedical.Location = New System.Drawing.Point(41, 251)
        Me.vehMedical.Name = "vehMedical"
        Me.vehMedical.Size = New System.Drawing.Size(165, 17)
        Me.vehMedical.TabIndex = 640
        Me.vehMedical.Text = "Additional Medical Equipment"
        Me.vehMedical.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(41, 225)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(203, 13)
        Me.Label35.TabIndex = 658
        Me.Label35.Text = "Vehicle Equipment (Check All That Apply)"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(562, 46)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(193, 13)
        Me.Label33.TabIndex = 655
        Me.Label33.Text = "Is the vehicle available for mission use?"
        Me.Label33.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.Label26)
        Me.Panel4.Controls.Add(Me.vehNumber)
        Me.Panel4.Location = New System.Drawing.Point(38, 29)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(279, 60)
        Me.Panel4.TabIndex = 627
        Me.Panel4.Visible = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(3, 10)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(75, 13)
        Me.Label26.TabIndex = 11
        Me.Label26.Text = "Select Vehicle"
        '
        'vehNumber
        '
        Me.vehNumber.FormattingEnabled = True
        Me.vehNumber.Location = New System.Drawing.Point(0, 26)
        Me.vehNumber.Name = "vehNumber"
        Me.vehNumber.Size = New System.Drawing.Size(264, 21)
        Me.vehNumber.TabIndex = 1
        '
        'vehState
        '
        Me.vehState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.vehState.FormattingEnabled = True
        Me.vehState.Items.AddRange(New Object() {"AK", "AL", "AR", "AZ", "CA", "CO", "CT", "DC", "DE", "FL", "GA", "GLR", "HI", "IA", "ID", "IL", "IN", "IND", "KS", "KY", "LA", "MA", "MD", "ME", "MER", "MI", "MN", "MO", "MS", "MT", "NC", "NCR", "ND", "NE", "NER", "NH", "NHQ", "NJ", "NM", "NV", "NY", "OH", "OK", "OR", "PA", "PCR", "PR", "RI", "RMR", "SC", "SD", "SER", "SWR", "TE", "TN", "TX", "UT", "VA", "VT", "WA", "WI", "WV", "WY"})
        Me.vehState.Location = New System.Drawing.Point(608, 18)
        Me.vehState.Name = "vehState"
        Me.vehState.Size = New System.Drawing.Size(55, 21)
        Me.vehState.TabIndex = 629
        Me.vehState.Visible = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(605, 1)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(32, 13)
        Me.Label31.TabIndex = 651
        Me.Label31.Text = "State"
        Me.Label31.Visible = False
        '
        'vehLicense
        '
        Me.vehLicense.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.vehLicense.Location = New System.Drawing.Point(36, 122)
        Me.vehLicense.Name = "vehLicense"
        Me.vehLicense.Size = New System.Drawing.Size(100, 20)
        Me.vehLicense.TabIndex = 630
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(36, 105)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(91, 13)
        Me.Label30.TabIndex = 648
        Me.Label30.Text = "CAPID or License"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(27, 160)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(69, 13)
        Me.Label29.TabIndex = 645
        Me.Label29.Text = "Vehicle Type"
        '
        'vehModel
        '
        Me.vehModel.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.vehModel.Location = New System.Drawing.Point(291, 122)
        Me.vehModel.Name = "vehModel"
        Me.vehModel.Size = New System.Drawing.Size(100, 20)
        Me.vehModel.TabIndex = 634
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(291, 105)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(36, 13)
        Me.Label28.TabIndex = 641
        Me.Label28.Text = "Model"
        '
        'vehMake
        '
        Me.vehMake.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.vehMake.Location = New System.Drawing.Point(160, 122)
        Me.vehMake.Name = "vehMake"
        Me.vehMake.Size = New System.Drawing.Size(100, 20)
        Me.vehMake.TabIndex = 633
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(160, 105)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(34, 13)
        Me.Label27.TabIndex = 637
        Me.Label27.Text = "Make"
        '
        'vehLocation
        '
        Me.vehLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.vehLocation.FormattingEnabled = True
        Me.vehLocation.Location = New System.Drawing.Point(539, 36)
        Me.vehLocation.Name = "vehLocation"
        Me.vehLocation.Size = New System.Drawing.Size(250, 21)
        Me.vehLocation.TabIndex = 656
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(536, 20)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(68, 13)
        Me.Label36.TabIndex = 659
        Me.Label36.Text = "Staging Area"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(269, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 13)
        Me.Label2.TabIndex = 669
        Me.Label2.Text = "(Based on ICP local time)"
        '
        'PeriodSelector
        '
        Me.PeriodSelector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PeriodSelector.FormattingEnabled = True
        Me.PeriodSelector.Location = New System.Drawing.Point(239, 36)
        Me.PeriodSelector.Name = "PeriodSelector"
        Me.PeriodSelector.Size = New System.Drawing.Size(243, 21)
        Me.PeriodSelector.TabIndex = 667
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(139, 39)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(94, 13)
        Me.Label5.TabIndex = 670
        Me.Label5.Text = "Operational Period"
        '
        'ICS218
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(828, 561)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PeriodSelector)
        Me.Controls.Add(Me.RadioButton4)
        Me.Controls.Add(Me.RadioButton3)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.vehLocation)
        Me.Controls.Add(Me.Label36)
        Me.MaximumSize = New System.Drawing.Size(844, 600)
        Me.MinimumSize = New System.Drawing.Size(844, 600)
        Me.Name = "ICS218"
        Me.Text = "ICS218"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents menuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents aircraftToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents vehiclesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectedVehicleaircraftToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectedParticipantToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VehicleInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AssetTransferToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckInFromPreviousToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowAllAsCheckedInToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents existing218a As System.Windows.Forms.Label
    Friend WithEvents ACsignOut As System.Windows.Forms.TextBox
    Friend WithEvents ACsignIn As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents TailNumber As System.Windows.Forms.ComboBox
    Friend WithEvents ACbase As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents ACseats As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ACcancel As System.Windows.Forms.Button
    Friend WithEvents ACout As System.Windows.Forms.Button
    Friend WithEvents ACenter As System.Windows.Forms.Button
    Friend WithEvents ACcolor As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents CAPflight As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ACtype As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents existing218b As System.Windows.Forms.Label
    Friend WithEvents vehSeats As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents vehCheckOutTime As System.Windows.Forms.TextBox
    Friend WithEvents vehCheckInTime As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents vehType As System.Windows.Forms.ComboBox
    Friend WithEvents vehCall As System.Windows.Forms.TextBox
    Friend WithEvents availableSelector As System.Windows.Forms.ComboBox
    Friend WithEvents vehCancel As System.Windows.Forms.Button
    Friend WithEvents vehSignOut As System.Windows.Forms.Button
    Friend WithEvents vehEnter As System.Windows.Forms.Button
    Friend WithEvents vehLocation As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents vehALE As System.Windows.Forms.CheckBox
    Friend WithEvents vehScanner As System.Windows.Forms.CheckBox
    Friend WithEvents vehEncryption As System.Windows.Forms.CheckBox
    Friend WithEvents vehCAPradio As System.Windows.Forms.CheckBox
    Friend WithEvents vehDF As System.Windows.Forms.CheckBox
    Friend WithEvents vehRepeater As System.Windows.Forms.CheckBox
    Friend WithEvents vehMedical As System.Windows.Forms.CheckBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents vehNumber As System.Windows.Forms.ComboBox
    Friend WithEvents vehState As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents vehLicense As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents vehModel As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents vehMake As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents CheckedIn As System.Windows.Forms.RichTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PeriodSelector As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents VehCheckedIn As System.Windows.Forms.RichTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
