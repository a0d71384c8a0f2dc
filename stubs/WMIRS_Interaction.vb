' Stand-in for the WMIRS interaction library (WMIRS_Interaction), the client of the outside WMIRS
' mission web system. The program only constructs AutoGet; nothing of it is called.
Namespace Global.WMIRS_Interaction
    Public Class AutoGet
    End Class
End Namespace
