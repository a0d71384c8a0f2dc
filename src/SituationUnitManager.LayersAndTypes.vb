' Handles the form's display toggles, busy-state gating and the Air Sortie import walkthrough, and
' declares small coordinate and grid structures. Each show checkbox copies its state into a shared
' display flag. Most of them then call buildSituationFiles with an empty string, but only when
' googleLockout is off. The busy indicator's back color decides whether refresh, setup and the
' option group can be used.
Imports NewToolbox.WMIRS_Interaction.ImportWMIRS
Imports NewToolbox.GE_Interaction.GoogleMap
Partial Public Class SituationUnitManager
    Inherits System.Windows.Forms.Form

    Private Sub busy_BackColorChanged(sender As Object, e As EventArgs) Handles busy.BackColorChanged

        ' Green is the only color that enables the three controls; every other color disables
        ' them, so the indicator's color acts as the form's idle-or-busy switch.
        If busy.BackColor = Color.Green Then

            BtnRefresh.Enabled = True
            SetupToolStripMenuItem.Enabled = True
            GroupBox1.Enabled = True
        Else
            BtnRefresh.Enabled = False
            SetupToolStripMenuItem.Enabled = False
            GroupBox1.Enabled = False
        End If


    End Sub
    Private Sub showActive_CheckedChanged(sender As Object, e As EventArgs) Handles showActive.CheckedChanged
        ' The flag is stored even while googleLockout is set, so the next rebuild after the
        ' lockout ends still reflects this choice.
        displayMaster = showActive.Checked

        If Not googleLockout Then
            buildSituationFiles("")
        End If
    End Sub


    Private Sub showPrivate_CheckedChanged(sender As Object, e As EventArgs) Handles showPrivate.CheckedChanged
        ' Only records the flag without rebuilding, so the change shows up at the next
        ' buildSituationFiles call made elsewhere.
        displayPrivate = showPrivate.Checked
    End Sub

    Private Sub showResource_CheckedChanged(sender As Object, e As EventArgs) Handles showResource.CheckedChanged
        displayResourceaircraft = showResource.Checked

        If Not googleLockout Then
            buildSituationFiles("")
        End If
    End Sub

    Private Sub showSituation_CheckedChanged(sender As Object, e As EventArgs) Handles showSituation.CheckedChanged
        ' Unlike the other toggles, this returns before storing the flag, so a change made during
        ' lockout leaves displaySituation at its previous value.
        If googleLockout Then
            Return
        End If

        displaySituation = showSituation.Checked
        buildSituationFiles("")
    End Sub

    Private Sub showVehResources_CheckedChanged(sender As Object, e As EventArgs) Handles showVehResources.CheckedChanged
        displayResourceVehicle = showVehResources.Checked

        If Not googleLockout Then
            buildSituationFiles("")
        End If
    End Sub
    Private Sub SimulatorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SimulatorToolStripMenuItem.Click
        My.Forms.demoSortieListManager.Show()
    End Sub

    ''' <summary>
    ''' Holds degrees and minutes as text rather than numbers.
    ''' </summary>
    Public Structure latLong
        Dim degrees As String
        Dim minutes As String
    End Structure
    Public Structure Lat_Long
        Public latitude As Double
        Public longitude As Double
    End Structure
    Public Structure googleObjects
        Public objectName As String
        Public objectDate As String
        Public processed As Boolean
    End Structure


    ''' <summary>
    ''' Records the latitude and longitude bounds of the grid named in chart.
    ''' </summary>
    Public Structure GridMinMax
        Dim chart As String
        Dim MaxLong As Double
        Dim MinLong As Double
        Dim MaxLat As Double
        Dim MinLat As Double
    End Structure

    Private Sub ExitToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub AirSortieListToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' One message box instance is reused, and each ShowDialog blocks until it is closed, so
        ' the instructions appear one at a time in order.
        Dim msg2 As New myMessageBox
        Dim msg As String
        msg = "Open WMIRS and navigate to the mission Air Sortie List." + vbCrLf + vbCrLf
        msg = msg + "View the entir list."
        msg2.Label1.Text = msg
        msg2.ShowDialog()
        msg = "Use  your mouse to click in the upper right corner of the and drag it to select the entire grid." + vbCrLf + vbCrLf
        msg = msg + "Enter cntrl-C on your keyboard."
        msg2.Label1.Text = msg
        msg2.ShowDialog()
        msg = "Open Excell on your computer."
        msg2.Label1.Text = msg
        msg2.ShowDialog()
        msg = "Place your cursor in the upper left box." + vbCrLf + vbCrLf
        msg = msg + "Enter cntrl-V to copy the data to excel.."
        msg2.Label1.Text = msg
        msg2.ShowDialog()
        msg = "Save the spreadsheet as a CSV file named 'Air Sortie Snapshot.csv'."
        msg2.Label1.Text = msg
        msg2.ShowDialog()

        Dim dlg As New OpenFileDialog With {
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments,
            .Title = "Get WMIRS Air Sortie List"}
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Application.DoEvents()

        End If


    End Sub
End Class
