' Stand-in for the Google Earth interaction library (GE_Interaction), which drives the desktop
' program Google Earth. Google Earth is a host program and a renderer and is not rebuilt here:
' this plain stand-in has only the members the program calls and returns blank images.
Imports System.Xml

Namespace Global.GE_Interaction
    Public Class GE_Interaction
        Public Snip_Delay As Integer = 0
        Public Delete_Delay As Integer = 0

        Public Sub DeleteAllTempPlaces()
        End Sub

        Public Function Get_GE_Image(ByVal kml As XmlDocument) As Image
            Return BlankImage()
        End Function

        Public Function SeeAll(ByVal south As Double, ByVal north As Double, ByVal west As Double, ByVal east As Double) As Image
            Return BlankImage()
        End Function

        Private Function BlankImage() As Image
            Dim bmp As New Bitmap(640, 480)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
            End Using
            Return bmp
        End Function
    End Class
End Namespace
