Module Program
    ''' <summary>
    ''' The program's start: Login, then the main window; anything but OK or Yes ends the program.
    ''' </summary>
    Public Sub Main()
        Application.EnableVisualStyles()
        Dim result As DialogResult = New Login().ShowDialog()
        If result = DialogResult.OK OrElse result = DialogResult.Yes Then
            Application.Run(New MainWindow())
        End If
    End Sub
End Module
