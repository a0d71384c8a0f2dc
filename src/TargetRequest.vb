' Windows Forms form that declares its controls and its working state as fields, then builds and
' tears itself down. Controls are declared WithEvents so that event handlers can attach to them
' through Handles clauses. Plain Dim fields hold state that lives as long as the form does, and
' each starts as an empty string, False or an empty table. The constructor runs
' InitializeComponent before anything else. Dispose releases the components container and then
' always passes control to the base form's Dispose.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TargetRequest
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one detaches any
    ''' Handles-bound handlers from the old object and attaches them to the new one.
    ''' </summary>
    Friend WithEvents Label2 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents TargetSelector As ComboBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroundResource As RadioButton
    Friend WithEvents AirResource As RadioButton
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Customerselector As ComboBox
    Friend WithEvents Phone As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents eMail As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Contact As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Priority As ComboBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents Desired As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Received As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents Other As RadioButton
    Friend WithEvents impactAssesssment As RadioButton
    Friend WithEvents Comm As RadioButton
    Friend WithEvents Transport As RadioButton
    Friend WithEvents SAR As RadioButton
    Friend WithEvents Photo As RadioButton
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents longMinutes As TextBox
    Friend WithEvents latMinutes As TextBox
    Friend WithEvents longDegrees As TextBox
    Friend WithEvents latDegrees As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Deliveryinstructions As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents objectiveSelector As ComboBox
    Friend WithEvents objective As TextBox
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CreateFromCSVListToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents deliverySelector As ComboBox
    Friend WithEvents coordinates As Label
    Friend WithEvents Timer1 As Timer
    Friend WithEvents SqlConnection1 As System.Data.SqlClient.SqlConnection
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents SqlDataAdapter1 As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SqlInsertCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlSelectCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents Label3 As Label
    Friend WithEvents ClearFormToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents GridSection As ComboBox
    Friend WithEvents GridNumber As ComboBox
    Friend WithEvents GridChart As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents State As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents City As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents Address As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Sector As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents fullAddressVal As Label
    Friend WithEvents zip As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents SpreadsheetRequirementsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label23 As Label
    Friend WithEvents accuracy As ComboBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ShowExistingTargetsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ShowUpdateCSVAtEndToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ClearActiveTargetListToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CreateSpreadsheetFormCurrentTargetsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MissionNumber As ComboBox
    Friend WithEvents Label24 As Label
    Friend WithEvents targetFID As Label

    ''' <summary>
    ''' These string fields start as empty strings rather than Nothing, so comparisons and
    ''' concatenation on them work before anything is assigned.
    ''' </summary>
    Dim latLong As String = ""
    Dim bulkLoading As Boolean = False
    Dim lastValue As String = ""
    ''' <summary>
    ''' These fields hold the default DateTime value until code assigns them, so any period check
    ''' that runs before assignment compares against that minimum value.
    ''' </summary>
    Dim opPeriodStart As DateTime
    Dim opPeriodEnd As DateTime
    ''' <summary>
    ''' In Visual Basic the bound is the last index, so this array has 61 slots, indices 0 through
    ''' 60, and each slot is Nothing until it is filled.
    ''' </summary>
    Private radarSites(60) As String
    Dim multiRequest As Boolean = False
    Dim newCustomerName As String = ""
    Dim lastContact As String = ""
    Dim lastEmail As String = ""
    Dim lastPone As String = ""
    Dim lastPriority As String = ""
    Dim lastCustomer As String = ""
    Dim photoQualMessage As String = ""
    ''' <summary>
    ''' The DataTable is created with the form, so the field is never Nothing, but it has no columns
    ''' or rows until code adds them.
    ''' </summary>
    Dim geDataTable As DataTable = New DataTable()
    Dim imageFromGoogle As Boolean = False
    Dim outputSheet As String = ""
    Dim TargetselectorLock As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first, because the control fields above stay Nothing until it
    ''' has executed.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form's Dispose still runs if releasing the container
        ' throws an exception.
        Try
            ' The container is released only on an explicit dispose. When disposing is False, the
            ' call comes from finalization and managed objects must not be touched. The Nothing
            ' check covers a form whose container was never assigned.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call releases the form's window handle and its child controls, so it must
            ' come after the container has been released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
