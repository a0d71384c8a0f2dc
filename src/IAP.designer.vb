Partial Class IAP
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents IncludeICS201 As System.Windows.Forms.CheckBox
    Friend WithEvents Bases As System.Windows.Forms.CheckBox
    Friend WithEvents Leads As System.Windows.Forms.CheckBox
    Friend WithEvents Desc4 As System.Windows.Forms.TextBox
    Friend WithEvents Desc3 As System.Windows.Forms.TextBox
    Friend WithEvents Desc2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Desc1 As System.Windows.Forms.TextBox
    Friend WithEvents RadarURL As System.Windows.Forms.ComboBox
    Friend WithEvents RadarList As System.Windows.Forms.ComboBox
    Friend WithEvents TargetICAO As System.Windows.Forms.TextBox
    Friend WithEvents LocalICAO As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents IncludeICS202 As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents IncludeICS203 As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents IncludeICS207 As System.Windows.Forms.CheckBox
    Friend WithEvents IncludeDoc4 As System.Windows.Forms.TextBox
    Friend WithEvents IncludeTaskings As System.Windows.Forms.CheckBox
    Friend WithEvents IncludeFile4 As System.Windows.Forms.CheckBox
    Friend WithEvents IncludeMap As System.Windows.Forms.CheckBox
    Friend WithEvents IncludeDoc3 As System.Windows.Forms.TextBox
    Friend WithEvents IncludeWeather As System.Windows.Forms.CheckBox
    Friend WithEvents IncludeFile3 As System.Windows.Forms.CheckBox
    Friend WithEvents IncludeDoc2 As System.Windows.Forms.TextBox
    Friend WithEvents IncludeICS205 As System.Windows.Forms.CheckBox
    Friend WithEvents IncludeFile2 As System.Windows.Forms.CheckBox
    Friend WithEvents IncludeICS206 As System.Windows.Forms.CheckBox
    Friend WithEvents IncludeDoc1 As System.Windows.Forms.TextBox
    Friend WithEvents IncludeFile1 As System.Windows.Forms.CheckBox
    Friend WithEvents PeriodSelector As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditMedicalPlanICS206ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents includeICS208 As System.Windows.Forms.CheckBox
    Friend WithEvents IncludeICS209 As System.Windows.Forms.CheckBox
    Friend WithEvents MedFacilities As System.Windows.Forms.CheckedListBox
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
