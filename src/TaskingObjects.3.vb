Partial Public Class TaskingObjects
    Private Sub fillGrid()
    End Sub
End Class
