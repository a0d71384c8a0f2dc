''' <summary>
''' Declares the newTarget class with an empty body and no members.
''' </summary>
Public Class newTarget

End Class
