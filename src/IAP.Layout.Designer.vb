Partial Class IAP
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMedicalPlanICS206ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PeriodSelector = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ICPName = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.IncludeICS201 = New System.Windows.Forms.CheckBox()
        Me.IncludeICS202 = New System.Windows.Forms.CheckBox()
        Me.IncludeICS203 = New System.Windows.Forms.CheckBox()
        Me.IncludeICS205 = New System.Windows.Forms.CheckBox()
        Me.IncludeICS206 = New System.Windows.Forms.CheckBox()
        Me.IncludeICS207 = New System.Windows.Forms.CheckBox()
        Me.includeICS208 = New System.Windows.Forms.CheckBox()
        Me.IncludeICS209 = New System.Windows.Forms.CheckBox()
        Me.IncludeTaskings = New System.Windows.Forms.CheckBox()
        Me.Leads = New System.Windows.Forms.CheckBox()
        Me.IncludeDebriefs = New System.Windows.Forms.CheckBox()
        Me.IncludeMap = New System.Windows.Forms.CheckBox()
        Me.Bases = New System.Windows.Forms.CheckBox()
        Me.IncludeWeather = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RadarList = New System.Windows.Forms.ComboBox()
        Me.RadarURL = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LocalICAO = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TargetICAO = New System.Windows.Forms.TextBox()
        Me.MedFacilities = New System.Windows.Forms.CheckedListBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.IncludeFile1 = New System.Windows.Forms.CheckBox()
        Me.IncludeDoc1 = New System.Windows.Forms.TextBox()
        Me.Desc1 = New System.Windows.Forms.TextBox()
        Me.IncludeFile2 = New System.Windows.Forms.CheckBox()
        Me.IncludeDoc2 = New System.Windows.Forms.TextBox()
        Me.Desc2 = New System.Windows.Forms.TextBox()
        Me.IncludeFile3 = New System.Windows.Forms.CheckBox()
        Me.IncludeDoc3 = New System.Windows.Forms.TextBox()
        Me.Desc3 = New System.Windows.Forms.TextBox()
        Me.IncludeFile4 = New System.Windows.Forms.CheckBox()
        Me.IncludeDoc4 = New System.Windows.Forms.TextBox()
        Me.Desc4 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(760, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditMedicalPlanICS206ToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Text = "File"
        Me.EditMedicalPlanICS206ToolStripMenuItem.Name = "EditMedicalPlanICS206ToolStripMenuItem"
        Me.EditMedicalPlanICS206ToolStripMenuItem.Text = "Edit Medical Plan (ICS 206)"
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.Text = "Operational period:"
        '
        'PeriodSelector
        '
        Me.PeriodSelector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PeriodSelector.Location = New System.Drawing.Point(125, 33)
        Me.PeriodSelector.Name = "PeriodSelector"
        Me.PeriodSelector.Size = New System.Drawing.Size(250, 21)
        Me.PeriodSelector.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(390, 36)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 20)
        Me.Label7.Text = "Command post:"
        '
        'ICPName
        '
        Me.ICPName.Location = New System.Drawing.Point(485, 33)
        Me.ICPName.Name = "ICPName"
        Me.ICPName.Size = New System.Drawing.Size(260, 21)
        Me.ICPName.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.IncludeICS201)
        Me.Panel1.Controls.Add(Me.IncludeICS202)
        Me.Panel1.Controls.Add(Me.IncludeICS203)
        Me.Panel1.Controls.Add(Me.IncludeICS205)
        Me.Panel1.Controls.Add(Me.IncludeICS206)
        Me.Panel1.Controls.Add(Me.IncludeICS207)
        Me.Panel1.Controls.Add(Me.includeICS208)
        Me.Panel1.Controls.Add(Me.IncludeICS209)
        Me.Panel1.Controls.Add(Me.IncludeTaskings)
        Me.Panel1.Controls.Add(Me.Leads)
        Me.Panel1.Controls.Add(Me.IncludeDebriefs)
        Me.Panel1.Controls.Add(Me.IncludeMap)
        Me.Panel1.Controls.Add(Me.Bases)
        Me.Panel1.Controls.Add(Me.IncludeWeather)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.RadarList)
        Me.Panel1.Controls.Add(Me.RadarURL)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.LocalICAO)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.TargetICAO)
        Me.Panel1.Controls.Add(Me.MedFacilities)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.IncludeFile1)
        Me.Panel1.Controls.Add(Me.IncludeDoc1)
        Me.Panel1.Controls.Add(Me.Desc1)
        Me.Panel1.Controls.Add(Me.IncludeFile2)
        Me.Panel1.Controls.Add(Me.IncludeDoc2)
        Me.Panel1.Controls.Add(Me.Desc2)
        Me.Panel1.Controls.Add(Me.IncludeFile3)
        Me.Panel1.Controls.Add(Me.IncludeDoc3)
        Me.Panel1.Controls.Add(Me.Desc3)
        Me.Panel1.Controls.Add(Me.IncludeFile4)
        Me.Panel1.Controls.Add(Me.IncludeDoc4)
        Me.Panel1.Controls.Add(Me.Desc4)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(12, 62)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(736, 380)
        Me.Panel1.TabIndex = 3
        '
        'IncludeICS201
        '
        Me.IncludeICS201.Location = New System.Drawing.Point(10, 10)
        Me.IncludeICS201.Name = "IncludeICS201"
        Me.IncludeICS201.Size = New System.Drawing.Size(240, 20)
        Me.IncludeICS201.TabIndex = 0
        Me.IncludeICS201.Text = "ICS 201 Incident Briefing"
        '
        'IncludeICS202
        '
        Me.IncludeICS202.Location = New System.Drawing.Point(10, 35)
        Me.IncludeICS202.Name = "IncludeICS202"
        Me.IncludeICS202.Size = New System.Drawing.Size(240, 20)
        Me.IncludeICS202.TabIndex = 1
        Me.IncludeICS202.Text = "ICS 202 Incident Objectives"
        '
        'IncludeICS203
        '
        Me.IncludeICS203.Location = New System.Drawing.Point(10, 60)
        Me.IncludeICS203.Name = "IncludeICS203"
        Me.IncludeICS203.Size = New System.Drawing.Size(240, 20)
        Me.IncludeICS203.TabIndex = 2
        Me.IncludeICS203.Text = "ICS 203 Organization Assignment List"
        '
        'IncludeICS205
        '
        Me.IncludeICS205.Location = New System.Drawing.Point(10, 85)
        Me.IncludeICS205.Name = "IncludeICS205"
        Me.IncludeICS205.Size = New System.Drawing.Size(240, 20)
        Me.IncludeICS205.TabIndex = 3
        Me.IncludeICS205.Text = "ICS 205 Radio Communications Plan"
        '
        'IncludeICS206
        '
        Me.IncludeICS206.Location = New System.Drawing.Point(10, 110)
        Me.IncludeICS206.Name = "IncludeICS206"
        Me.IncludeICS206.Size = New System.Drawing.Size(240, 20)
        Me.IncludeICS206.TabIndex = 4
        Me.IncludeICS206.Text = "ICS 206 Medical Plan"
        '
        'IncludeICS207
        '
        Me.IncludeICS207.Location = New System.Drawing.Point(10, 135)
        Me.IncludeICS207.Name = "IncludeICS207"
        Me.IncludeICS207.Size = New System.Drawing.Size(240, 20)
        Me.IncludeICS207.TabIndex = 5
        Me.IncludeICS207.Text = "ICS 207 Organization Chart"
        '
        'includeICS208
        '
        Me.includeICS208.Location = New System.Drawing.Point(10, 160)
        Me.includeICS208.Name = "includeICS208"
        Me.includeICS208.Size = New System.Drawing.Size(240, 20)
        Me.includeICS208.TabIndex = 6
        Me.includeICS208.Text = "ICS 208 Safety Message"
        '
        'IncludeICS209
        '
        Me.IncludeICS209.Location = New System.Drawing.Point(10, 185)
        Me.IncludeICS209.Name = "IncludeICS209"
        Me.IncludeICS209.Size = New System.Drawing.Size(240, 20)
        Me.IncludeICS209.TabIndex = 7
        Me.IncludeICS209.Text = "ICS 209 Incident Status Summary"
        '
        'IncludeTaskings
        '
        Me.IncludeTaskings.Location = New System.Drawing.Point(260, 10)
        Me.IncludeTaskings.Name = "IncludeTaskings"
        Me.IncludeTaskings.Size = New System.Drawing.Size(220, 20)
        Me.IncludeTaskings.TabIndex = 8
        Me.IncludeTaskings.Text = "Tasking orders"
        '
        'Leads
        '
        Me.Leads.Location = New System.Drawing.Point(260, 35)
        Me.Leads.Name = "Leads"
        Me.Leads.Size = New System.Drawing.Size(220, 20)
        Me.Leads.TabIndex = 9
        Me.Leads.Text = "Open leads (ICS 302)"
        '
        'IncludeDebriefs
        '
        Me.IncludeDebriefs.Location = New System.Drawing.Point(260, 60)
        Me.IncludeDebriefs.Name = "IncludeDebriefs"
        Me.IncludeDebriefs.Size = New System.Drawing.Size(220, 20)
        Me.IncludeDebriefs.TabIndex = 10
        Me.IncludeDebriefs.Text = "Previous period's sortie results"
        '
        'IncludeMap
        '
        Me.IncludeMap.Location = New System.Drawing.Point(260, 85)
        Me.IncludeMap.Name = "IncludeMap"
        Me.IncludeMap.Size = New System.Drawing.Size(220, 20)
        Me.IncludeMap.TabIndex = 11
        Me.IncludeMap.Text = "Maps"
        '
        'Bases
        '
        Me.Bases.Location = New System.Drawing.Point(260, 110)
        Me.Bases.Name = "Bases"
        Me.Bases.Size = New System.Drawing.Size(220, 20)
        Me.Bases.TabIndex = 12
        Me.Bases.Text = "Mission facilities"
        '
        'IncludeWeather
        '
        Me.IncludeWeather.Location = New System.Drawing.Point(260, 135)
        Me.IncludeWeather.Name = "IncludeWeather"
        Me.IncludeWeather.Size = New System.Drawing.Size(220, 20)
        Me.IncludeWeather.TabIndex = 13
        Me.IncludeWeather.Text = "Weather"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(260, 163)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 20)
        Me.Label2.Text = "Radar site:"
        '
        'RadarList
        '
        Me.RadarList.Location = New System.Drawing.Point(360, 160)
        Me.RadarList.Name = "RadarList"
        Me.RadarList.Size = New System.Drawing.Size(210, 21)
        Me.RadarList.TabIndex = 14
        '
        'RadarURL
        '
        Me.RadarURL.Location = New System.Drawing.Point(580, 160)
        Me.RadarURL.Name = "RadarURL"
        Me.RadarURL.Size = New System.Drawing.Size(140, 21)
        Me.RadarURL.TabIndex = 17
        Me.RadarURL.Visible = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(260, 190)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 20)
        Me.Label3.Text = "Local METAR:"
        '
        'LocalICAO
        '
        Me.LocalICAO.Location = New System.Drawing.Point(360, 187)
        Me.LocalICAO.Name = "LocalICAO"
        Me.LocalICAO.Size = New System.Drawing.Size(80, 20)
        Me.LocalICAO.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(260, 216)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 20)
        Me.Label4.Text = "Target METAR:"
        '
        'TargetICAO
        '
        Me.TargetICAO.Location = New System.Drawing.Point(360, 213)
        Me.TargetICAO.Name = "TargetICAO"
        Me.TargetICAO.Size = New System.Drawing.Size(80, 20)
        Me.TargetICAO.TabIndex = 16
        '
        'MedFacilities
        '
        Me.MedFacilities.Location = New System.Drawing.Point(490, 10)
        Me.MedFacilities.Name = "MedFacilities"
        Me.MedFacilities.Size = New System.Drawing.Size(230, 139)
        Me.MedFacilities.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.MedFacilities, "Medical plans (ICS 206) to print")
        Me.MedFacilities.Visible = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(30, 250)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(360, 20)
        Me.Label5.Text = "Attached file (double-click to browse)"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(400, 250)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(320, 20)
        Me.Label6.Text = "Description"
        '
        'IncludeFile1
        '
        Me.IncludeFile1.Location = New System.Drawing.Point(10, 273)
        Me.IncludeFile1.Name = "IncludeFile1"
        Me.IncludeFile1.Size = New System.Drawing.Size(16, 16)
        Me.IncludeFile1.TabIndex = 19
        '
        'IncludeDoc1
        '
        Me.IncludeDoc1.Location = New System.Drawing.Point(30, 270)
        Me.IncludeDoc1.Name = "IncludeDoc1"
        Me.IncludeDoc1.Size = New System.Drawing.Size(360, 20)
        Me.IncludeDoc1.TabIndex = 20
        '
        'Desc1
        '
        Me.Desc1.Location = New System.Drawing.Point(400, 270)
        Me.Desc1.Name = "Desc1"
        Me.Desc1.Size = New System.Drawing.Size(320, 20)
        Me.Desc1.TabIndex = 21
        '
        'IncludeFile2
        '
        Me.IncludeFile2.Location = New System.Drawing.Point(10, 300)
        Me.IncludeFile2.Name = "IncludeFile2"
        Me.IncludeFile2.Size = New System.Drawing.Size(16, 16)
        Me.IncludeFile2.TabIndex = 22
        '
        'IncludeDoc2
        '
        Me.IncludeDoc2.Location = New System.Drawing.Point(30, 297)
        Me.IncludeDoc2.Name = "IncludeDoc2"
        Me.IncludeDoc2.Size = New System.Drawing.Size(360, 20)
        Me.IncludeDoc2.TabIndex = 23
        '
        'Desc2
        '
        Me.Desc2.Location = New System.Drawing.Point(400, 297)
        Me.Desc2.Name = "Desc2"
        Me.Desc2.Size = New System.Drawing.Size(320, 20)
        Me.Desc2.TabIndex = 24
        '
        'IncludeFile3
        '
        Me.IncludeFile3.Location = New System.Drawing.Point(10, 327)
        Me.IncludeFile3.Name = "IncludeFile3"
        Me.IncludeFile3.Size = New System.Drawing.Size(16, 16)
        Me.IncludeFile3.TabIndex = 25
        '
        'IncludeDoc3
        '
        Me.IncludeDoc3.Location = New System.Drawing.Point(30, 324)
        Me.IncludeDoc3.Name = "IncludeDoc3"
        Me.IncludeDoc3.Size = New System.Drawing.Size(360, 20)
        Me.IncludeDoc3.TabIndex = 26
        '
        'Desc3
        '
        Me.Desc3.Location = New System.Drawing.Point(400, 324)
        Me.Desc3.Name = "Desc3"
        Me.Desc3.Size = New System.Drawing.Size(320, 20)
        Me.Desc3.TabIndex = 27
        '
        'IncludeFile4
        '
        Me.IncludeFile4.Location = New System.Drawing.Point(10, 354)
        Me.IncludeFile4.Name = "IncludeFile4"
        Me.IncludeFile4.Size = New System.Drawing.Size(16, 16)
        Me.IncludeFile4.TabIndex = 28
        '
        'IncludeDoc4
        '
        Me.IncludeDoc4.Location = New System.Drawing.Point(30, 351)
        Me.IncludeDoc4.Name = "IncludeDoc4"
        Me.IncludeDoc4.Size = New System.Drawing.Size(360, 20)
        Me.IncludeDoc4.TabIndex = 29
        '
        'Desc4
        '
        Me.Desc4.Location = New System.Drawing.Point(400, 351)
        Me.Desc4.Name = "Desc4"
        Me.Desc4.Size = New System.Drawing.Size(320, 20)
        Me.Desc4.TabIndex = 30
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(628, 450)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 30)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Build IAP"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(770, 0)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScrollBarsEnabled = False
        Me.WebBrowser1.Size = New System.Drawing.Size(800, 1000)
        Me.WebBrowser1.TabStop = False
        '
        'IAP
        '
        Me.ClientSize = New System.Drawing.Size(760, 492)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PeriodSelector)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ICPName)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.WebBrowser1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "IAP"
        Me.Text = "Incident Action Plan"
        Me.MenuStrip1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents IncludeDebriefs As System.Windows.Forms.CheckBox
End Class
