<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SortieManager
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TailList = New System.Windows.Forms.ComboBox()
        Me.callSign = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ACtype = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.task = New System.Windows.Forms.TextBox()
        Me.Pilot = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Status = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Dep = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Dest = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ETE = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ATD = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ETA = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ETD = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ATA = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Hobbs = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.LastContact = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cost = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.results = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Crew = New System.Windows.Forms.TextBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.SortieType = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.sortie_Period = New System.Windows.Forms.ComboBox()
        Me.Mission = New System.Windows.Forms.Label()
        Me.sortieList = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportWMIRSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NavigateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowLocalSortieManagerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpecialTestLinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TaskingOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OPto = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.SPOTsuffix = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroundSorties = New System.Windows.Forms.RadioButton()
        Me.AirSorties = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MinimizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tail"
        '
        'TailList
        '
        Me.TailList.FormattingEnabled = True
        Me.TailList.Location = New System.Drawing.Point(13, 107)
        Me.TailList.Name = "TailList"
        Me.TailList.Size = New System.Drawing.Size(121, 21)
        Me.TailList.TabIndex = 1
        '
        'callSign
        '
        Me.callSign.Location = New System.Drawing.Point(161, 107)
        Me.callSign.Name = "callSign"
        Me.callSign.Size = New System.Drawing.Size(100, 20)
        Me.callSign.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(158, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Call Sign"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(278, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Type"
        '
        'ACtype
        '
        Me.ACtype.Location = New System.Drawing.Point(281, 108)
        Me.ACtype.Name = "ACtype"
        Me.ACtype.Size = New System.Drawing.Size(100, 20)
        Me.ACtype.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 142)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Task"
        '
        'task
        '
        Me.task.AcceptsReturn = True
        Me.task.AcceptsTab = True
        Me.task.Location = New System.Drawing.Point(13, 158)
        Me.task.Multiline = True
        Me.task.Name = "task"
        Me.task.Size = New System.Drawing.Size(248, 98)
        Me.task.TabIndex = 6
        '
        'Pilot
        '
        Me.Pilot.FormattingEnabled = True
        Me.Pilot.Location = New System.Drawing.Point(401, 108)
        Me.Pilot.Name = "Pilot"
        Me.Pilot.Size = New System.Drawing.Size(153, 21)
        Me.Pilot.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(398, 91)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Pilot"
        '
        'Status
        '
        Me.Status.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Status.FormattingEnabled = True
        Me.Status.Items.AddRange(New Object() {"Planning", "Enroute", "Complete"})
        Me.Status.Location = New System.Drawing.Point(569, 108)
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(121, 21)
        Me.Status.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(566, 91)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Status"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(278, 181)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Departure Apt."
        '
        'Dep
        '
        Me.Dep.Location = New System.Drawing.Point(281, 197)
        Me.Dep.Name = "Dep"
        Me.Dep.Size = New System.Drawing.Size(100, 20)
        Me.Dep.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(278, 259)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(82, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Destination Apt."
        '
        'Dest
        '
        Me.Dest.Location = New System.Drawing.Point(281, 275)
        Me.Dest.Name = "Dest"
        Me.Dest.Size = New System.Drawing.Size(100, 20)
        Me.Dest.TabIndex = 14
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(278, 220)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(28, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "ETE"
        '
        'ETE
        '
        Me.ETE.Location = New System.Drawing.Point(281, 236)
        Me.ETE.Name = "ETE"
        Me.ETE.Size = New System.Drawing.Size(100, 20)
        Me.ETE.TabIndex = 16
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(398, 142)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "ATD"
        '
        'ATD
        '
        Me.ATD.Location = New System.Drawing.Point(401, 158)
        Me.ATD.Name = "ATD"
        Me.ATD.Size = New System.Drawing.Size(100, 20)
        Me.ATD.TabIndex = 18
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(398, 181)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(28, 13)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "ETA"
        '
        'ETA
        '
        Me.ETA.Location = New System.Drawing.Point(401, 197)
        Me.ETA.Name = "ETA"
        Me.ETA.Size = New System.Drawing.Size(100, 20)
        Me.ETA.TabIndex = 20
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(278, 142)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 13)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "ETD"
        '
        'ETD
        '
        Me.ETD.Location = New System.Drawing.Point(281, 158)
        Me.ETD.Name = "ETD"
        Me.ETD.Size = New System.Drawing.Size(100, 20)
        Me.ETD.TabIndex = 22
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(398, 220)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(28, 13)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "ATA"
        '
        'ATA
        '
        Me.ATA.Location = New System.Drawing.Point(401, 236)
        Me.ATA.Name = "ATA"
        Me.ATA.Size = New System.Drawing.Size(100, 20)
        Me.ATA.TabIndex = 24
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(398, 259)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(71, 13)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "Actual Hobbs"
        '
        'Hobbs
        '
        Me.Hobbs.Location = New System.Drawing.Point(401, 275)
        Me.Hobbs.Name = "Hobbs"
        Me.Hobbs.Size = New System.Drawing.Size(100, 20)
        Me.Hobbs.TabIndex = 26
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(398, 298)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(67, 13)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "Last Contact"
        '
        'LastContact
        '
        Me.LastContact.Location = New System.Drawing.Point(401, 314)
        Me.LastContact.Name = "LastContact"
        Me.LastContact.Size = New System.Drawing.Size(100, 20)
        Me.LastContact.TabIndex = 28
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(398, 337)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(28, 13)
        Me.Label16.TabIndex = 31
        Me.Label16.Text = "Cost"
        '
        'cost
        '
        Me.cost.Location = New System.Drawing.Point(401, 353)
        Me.cost.Name = "cost"
        Me.cost.Size = New System.Drawing.Size(100, 20)
        Me.cost.TabIndex = 30
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 259)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(42, 13)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "Results"
        '
        'results
        '
        Me.results.AcceptsReturn = True
        Me.results.AcceptsTab = True
        Me.results.Location = New System.Drawing.Point(13, 275)
        Me.results.Multiline = True
        Me.results.Name = "results"
        Me.results.Size = New System.Drawing.Size(248, 98)
        Me.results.TabIndex = 32
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(511, 181)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(31, 13)
        Me.Label18.TabIndex = 35
        Me.Label18.Text = "Crew"
        '
        'Crew
        '
        Me.Crew.AcceptsReturn = True
        Me.Crew.AcceptsTab = True
        Me.Crew.Location = New System.Drawing.Point(514, 197)
        Me.Crew.Multiline = True
        Me.Crew.Name = "Crew"
        Me.Crew.ReadOnly = True
        Me.Crew.Size = New System.Drawing.Size(186, 176)
        Me.Crew.TabIndex = 34
        '
        'ComboBox4
        '
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(514, 157)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(186, 21)
        Me.ComboBox4.TabIndex = 37
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(511, 140)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(193, 13)
        Me.Label19.TabIndex = 36
        Me.Label19.Text = "Available Crew Members (Drag to crew)"
        '
        'SortieType
        '
        Me.SortieType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SortieType.FormattingEnabled = True
        Me.SortieType.Items.AddRange(New Object() {"Comm Relay", "Photo", "Recon", "Relocation", "SAR", "Transport"})
        Me.SortieType.Location = New System.Drawing.Point(281, 314)
        Me.SortieType.Name = "SortieType"
        Me.SortieType.Size = New System.Drawing.Size(100, 21)
        Me.SortieType.Sorted = True
        Me.SortieType.TabIndex = 39
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(278, 297)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(61, 13)
        Me.Label20.TabIndex = 38
        Me.Label20.Text = "Sortie Type"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(29, 44)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(45, 13)
        Me.Label21.TabIndex = 41
        Me.Label21.Text = "Mission:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(230, 44)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(97, 13)
        Me.Label22.TabIndex = 42
        Me.Label22.Text = "Operational Period:"
        '
        'sortie_Period
        '
        Me.sortie_Period.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sortie_Period.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sortie_Period.FormattingEnabled = True
        Me.sortie_Period.Location = New System.Drawing.Point(340, 44)
        Me.sortie_Period.Name = "sortie_Period"
        Me.sortie_Period.Size = New System.Drawing.Size(387, 30)
        Me.sortie_Period.TabIndex = 43
        '
        'Mission
        '
        Me.Mission.AutoSize = True
        Me.Mission.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mission.Location = New System.Drawing.Point(80, 44)
        Me.Mission.Name = "Mission"
        Me.Mission.Size = New System.Drawing.Size(90, 22)
        Me.Mission.TabIndex = 44
        Me.Mission.Text = "Mission:"
        '
        'sortieList
        '
        Me.sortieList.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sortieList.FormattingEnabled = True
        Me.sortieList.Location = New System.Drawing.Point(137, 90)
        Me.sortieList.Name = "sortieList"
        Me.sortieList.Size = New System.Drawing.Size(108, 30)
        Me.sortieList.TabIndex = 46
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(82, 90)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(39, 13)
        Me.Label24.TabIndex = 45
        Me.Label24.Text = "Sortie '"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(768, 24)
        Me.MenuStrip1.TabIndex = 47
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportWMIRSToolStripMenuItem, Me.NavigateToolStripMenuItem, Me.ShowLocalSortieManagerToolStripMenuItem, Me.SpecialTestLinkToolStripMenuItem, Me.TaskingOrderToolStripMenuItem, Me.MinimizeToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ImportWMIRSToolStripMenuItem
        '
        Me.ImportWMIRSToolStripMenuItem.Name = "ImportWMIRSToolStripMenuItem"
        Me.ImportWMIRSToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.ImportWMIRSToolStripMenuItem.Text = "Show WMIRS Sortie Manager"
        '
        'NavigateToolStripMenuItem
        '
        Me.NavigateToolStripMenuItem.Name = "NavigateToolStripMenuItem"
        Me.NavigateToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.NavigateToolStripMenuItem.Text = "Refresh from WMIRS"
        '
        'ShowLocalSortieManagerToolStripMenuItem
        '
        Me.ShowLocalSortieManagerToolStripMenuItem.Name = "ShowLocalSortieManagerToolStripMenuItem"
        Me.ShowLocalSortieManagerToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.ShowLocalSortieManagerToolStripMenuItem.Text = "Show Local Sortie Manager"
        '
        'SpecialTestLinkToolStripMenuItem
        '
        Me.SpecialTestLinkToolStripMenuItem.Name = "SpecialTestLinkToolStripMenuItem"
        Me.SpecialTestLinkToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.SpecialTestLinkToolStripMenuItem.Text = "special test link"
        '
        'TaskingOrderToolStripMenuItem
        '
        Me.TaskingOrderToolStripMenuItem.Name = "TaskingOrderToolStripMenuItem"
        Me.TaskingOrderToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.TaskingOrderToolStripMenuItem.Text = "Tasking Order"
        '
        'OPto
        '
        Me.OPto.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.OPto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OPto.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OPto.Location = New System.Drawing.Point(340, 90)
        Me.OPto.Name = "OPto"
        Me.OPto.Size = New System.Drawing.Size(255, 22)
        Me.OPto.TabIndex = 56
        Me.OPto.Text = "To:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(311, 90)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(23, 13)
        Me.Label25.TabIndex = 55
        Me.Label25.Text = "To:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(13, 379)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(63, 13)
        Me.Label23.TabIndex = 58
        Me.Label23.Text = "SPOT suffix"
        '
        'SPOTsuffix
        '
        Me.SPOTsuffix.Location = New System.Drawing.Point(16, 395)
        Me.SPOTsuffix.Name = "SPOTsuffix"
        Me.SPOTsuffix.Size = New System.Drawing.Size(245, 20)
        Me.SPOTsuffix.TabIndex = 57
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroundSorties)
        Me.Panel1.Controls.Add(Me.AirSorties)
        Me.Panel1.Location = New System.Drawing.Point(19, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(98, 62)
        Me.Panel1.TabIndex = 59
        '
        'GroundSorties
        '
        Me.GroundSorties.AutoSize = True
        Me.GroundSorties.Location = New System.Drawing.Point(20, 35)
        Me.GroundSorties.Name = "GroundSorties"
        Me.GroundSorties.Size = New System.Drawing.Size(60, 17)
        Me.GroundSorties.TabIndex = 1
        Me.GroundSorties.Text = "Ground"
        Me.GroundSorties.UseVisualStyleBackColor = True
        '
        'AirSorties
        '
        Me.AirSorties.AutoSize = True
        Me.AirSorties.Location = New System.Drawing.Point(20, 12)
        Me.AirSorties.Name = "AirSorties"
        Me.AirSorties.Size = New System.Drawing.Size(37, 17)
        Me.AirSorties.TabIndex = 0
        Me.AirSorties.Text = "Air"
        Me.AirSorties.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(434, 395)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(216, 23)
        Me.Button1.TabIndex = 60
        Me.Button1.Text = "Save / Update"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.TailList)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.callSign)
        Me.Panel2.Controls.Add(Me.SPOTsuffix)
        Me.Panel2.Controls.Add(Me.ACtype)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.task)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Pilot)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Status)
        Me.Panel2.Controls.Add(Me.Dep)
        Me.Panel2.Controls.Add(Me.SortieType)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.Dest)
        Me.Panel2.Controls.Add(Me.ComboBox4)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.ETE)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Crew)
        Me.Panel2.Controls.Add(Me.ATD)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.results)
        Me.Panel2.Controls.Add(Me.ETA)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.cost)
        Me.Panel2.Controls.Add(Me.ETD)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.LastContact)
        Me.Panel2.Controls.Add(Me.ATA)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Hobbs)
        Me.Panel2.Location = New System.Drawing.Point(21, 137)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(723, 422)
        Me.Panel2.TabIndex = 61
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'MinimizeToolStripMenuItem
        '
        Me.MinimizeToolStripMenuItem.Name = "MinimizeToolStripMenuItem"
        Me.MinimizeToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.MinimizeToolStripMenuItem.Text = "Minimize"
        '
        'SortieManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(768, 561)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.OPto)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.sortieList)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Mission)
        Me.Controls.Add(Me.sortie_Period)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "SortieManager"
        Me.Text = "SortieManager"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TailList As System.Windows.Forms.ComboBox
    Friend WithEvents callSign As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ACtype As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents task As System.Windows.Forms.TextBox
    Friend WithEvents Pilot As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Status As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Dep As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Dest As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ETE As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ATD As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ETA As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ETD As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ATA As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Hobbs As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents LastContact As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cost As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents results As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Crew As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents SortieType As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents sortie_Period As System.Windows.Forms.ComboBox
    Friend WithEvents Mission As System.Windows.Forms.Label
    Friend WithEvents sortieList As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportWMIRSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OPto As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents SPOTsuffix As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroundSorties As System.Windows.Forms.RadioButton
    Friend WithEvents AirSorties As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents NavigateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowLocalSortieManagerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpecialTestLinkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TaskingOrderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MinimizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
