Partial Public Class TargetRequest
    Private Function checkForButton1() As Boolean
        Return True
    End Function

    Private Sub Targetselector_SelectedIndexChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub objectiveSelector_SelectedIndexChanged(sender As Object, e As EventArgs)
    End Sub
End Class
