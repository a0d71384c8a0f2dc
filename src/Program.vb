Module Program
    ''' <summary>
    ''' The program's start: Login, then the main window; anything but OK or Yes ends the program.
    ''' </summary>
    Public Sub Main()
        Application.EnableVisualStyles()
        ' An exception that a window's handler leaves is shown with Ignore and Abort, as the .NET
        ' Framework does; Mono would end Application.Run at it.
        AddHandler Application.ThreadException, Sub(sender, e) If New ThreadExceptionDialog(e.Exception).ShowDialog() = DialogResult.Abort Then Application.Exit()
        Dim result As DialogResult = New Login().ShowDialog()
        If result = DialogResult.OK OrElse result = DialogResult.Yes Then
            Application.Run(New MainWindow())
        End If
    End Sub
End Module
