''' <summary>
''' Declares the instructions class with an empty body and no members.
''' </summary>
Public Class instructions

End Class
