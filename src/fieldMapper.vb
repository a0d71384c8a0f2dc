''' <summary>
''' Handling the grid's DataError event with an empty body suppresses the grid's default error
''' dialog, so data errors are silently ignored.
''' </summary>
Public Class fieldMapper

    Private Sub Grid_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles Grid.DataError

    End Sub
End Class
