''' <summary>
''' The program's message box. Timer1, when a caller enables it, closes the box by itself.
''' </summary>
Public Class myMessageBox
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
