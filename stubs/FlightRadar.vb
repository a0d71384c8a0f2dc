' Stand-in for the FlightRadar ADS-B feed library (FlightRadar), whose web feed can't be reached
' here. Get_Aircraft reads the aircraft positions held in adsb.csv beside the program (one aircraft
' a line, in the feed's layout: 0 id, 1 lat, 2 lon, 3 track, 4 altitude, 5 ground speed, 8 model,
' 9 tail, 11 departure, 16 call sign) and returns those inside the box that match the filter.
Imports System.IO

Namespace Global.FlightRadar
    Public Class Web_Interface
        Public Function Get_Aircraft(ByVal upperLat As Single, ByVal lowerLat As Single, ByVal upperLong As Single, ByVal lowerLong As Single, ByVal filter As String) As List(Of String)
            Dim found As New List(Of String)
            Dim dataFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "adsb.csv")
            If Not File.Exists(dataFile) Then Return found
            Dim wanted() As String = filter.ToUpper.Split(","c)
            For Each line As String In File.ReadAllLines(dataFile)
                Dim f() As String = line.Split(","c)
                If f.Length < 17 Then Continue For
                Dim lat As Single = Val(f(1))
                Dim lon As Single = Val(f(2))
                If lat < Math.Min(upperLat, lowerLat) OrElse lat > Math.Max(upperLat, lowerLat) Then Continue For
                If lon < Math.Min(upperLong, lowerLong) OrElse lon > Math.Max(upperLong, lowerLong) Then Continue For
                For Each w As String In wanted
                    w = w.Trim
                    If w = "" Then Continue For
                    If (w.EndsWith("*") AndAlso (f(16).ToUpper.StartsWith(w.TrimEnd("*"c)) OrElse f(9).ToUpper.StartsWith(w.TrimEnd("*"c)))) OrElse f(9).ToUpper = w Then
                        found.Add(line)
                        Exit For
                    End If
                Next
            Next
            Return found
        End Function
    End Class

    Public Class FlightStruc
        Public Tail As String
        Public Call_Sign As String
        Public Lat As Double
        Public Lon As Double
        Public Alt As Integer
        Public Track As Integer
        Public Ground_Speed As Integer
        Public Manufacturer As String
        Public Departure As String

        Public Sub New(ByVal line As String)
            Dim f() As String = line.Split(","c)
            Lat = Val(f(1))
            Lon = Val(f(2))
            Track = Val(f(3))
            Alt = Val(f(4))
            Ground_Speed = Val(f(5))
            Manufacturer = f(8)
            Tail = f(9)
            Departure = f(11)
            Call_Sign = f(16)
        End Sub
    End Class
End Namespace
