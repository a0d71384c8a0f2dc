''' <summary>
''' Declares the waitForm class with an empty body and no members.
''' </summary>
Public Class waitForm

End Class
