''' <summary>
''' Declares the GetDate type, which has no members, state or behaviour in its body.
''' </summary>
Public Class GetDate

End Class
