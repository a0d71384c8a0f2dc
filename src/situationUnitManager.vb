' Declares the designer-managed controls of a Windows Forms form, plus a few public and private
' state fields. Each control field uses WithEvents, so event handlers can attach to it through
' Handles clauses. The public fields can be read and written by any code that holds the form
' instance.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SituationUnitManager
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents means assigning a new control to one of these fields moves any Handles-bound
    ''' handlers onto the new instance and detaches them from the old one.
    ''' </summary>
    Friend WithEvents viewLatDeg As System.Windows.Forms.TextBox
    Friend WithEvents viewLongMin As System.Windows.Forms.TextBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents viewLongDeg As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents vehLIcense As System.Windows.Forms.ComboBox
    Friend WithEvents callAlias As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents vehType As System.Windows.Forms.ComboBox
    Friend WithEvents InputSortiePODToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableTopPODGeneratorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RouteSerchGridsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ADSBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SimulatorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents showActive As System.Windows.Forms.CheckBox
    Friend WithEvents showSituation As System.Windows.Forms.CheckBox
    Friend WithEvents showResource As System.Windows.Forms.CheckBox
    Friend WithEvents showPrivate As System.Windows.Forms.CheckBox
    Friend WithEvents showVehResources As System.Windows.Forms.CheckBox
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Both String fields start as Nothing rather than an empty string, so callers must check for
    ''' Nothing before using them.
    ''' </summary>
    Public msgTxt As String
    ''' <summary>
    ''' Dim at class level makes this array private. It is Nothing until it is assigned, so reading
    ''' its Length or indexing it before then throws a NullReferenceException.
    ''' </summary>
    Dim CAPcharts() As String
    Public readValue As String
    ''' <summary>
    ''' This starts at 0, which is also the index of the first row, so the default cannot be told
    ''' apart from a real selection of that row.
    ''' </summary>
    Public rowSelect As Integer

End Class
