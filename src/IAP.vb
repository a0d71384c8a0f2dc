' Declares a Windows Forms form whose constructor builds its controls through InitializeComponent,
' keeps shared fields for other code, and releases its component container on disposal.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class IAP
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ICPName As ComboBox
    Friend WithEvents Label7 As Label

    ''' <summary>
    ''' Visual Basic array bounds give the upper index, so this holds 161 entries, indexed 0 through
    ''' 160.
    ''' </summary>
    Public radarsites(160) As String
    Private opPeriodEnd As DateTime
    Private opperiodStart As DateTime
    Private lastvalue As String
    Public supportBases As New List(Of String)
    Private textWebURL As String = ""
    Private ImageName As String = ""
    Private WaitFlag As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally makes the base dispose run even when disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
