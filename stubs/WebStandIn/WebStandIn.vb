' Stand-in for the web servers the program reaches, on this machine (WebStandIn.exe [prefix],
' default http://127.0.0.1:8089/): the internet check (any page answers 200), Google's geocoder
' (/maps/api/geocode/json?address=..., Google's pretty-printed layout, from the place list below),
' the SPOT tracker feed (/spot/feed/<feed id>/message, the feed's JSON layout, from the track
' below) and the weather pages (/weather/..., plain HTML).
Imports System.Net
Imports System.Text

Module WebStandIn
    ' Words found in the address | formatted address | latitude | longitude | location type
    ReadOnly Places() As String = {
        "1600 Pennsylvania|1600 Pennsylvania Avenue NW, Washington, DC 20500, USA|38.8976763|-77.0365298|ROOFTOP",
        "2001 E Plumb|2001 E Plumb Ln, Reno, NV 89502, USA|39.4991|-119.7681|ROOFTOP",
        "101 N Carson|101 N Carson St, Carson City, NV 89701, USA|39.164|-119.7663|ROOFTOP",
        "Carson City|Carson City, NV, USA|39.1637984|-119.7674034|APPROXIMATE",
        "Reno|Reno, NV, USA|39.5296329|-119.8138027|APPROXIMATE",
        "Las Vegas|Las Vegas, NV, USA|36.171563|-115.1391009|APPROXIMATE"}
    ' A SPOT messenger's track, newest first: minutes before now | latitude | longitude | altitude
    ReadOnly Track() As String = {"10|39.2211|-119.7412|1530", "20|39.1952|-119.7543|1480", "30|39.164|-119.7663|1420"}

    Sub Main(ByVal args() As String)
        Dim listener As New HttpListener
        listener.Prefixes.Add(If(args.Length > 0, args(0), "http://127.0.0.1:8089/"))
        listener.Start()
        Do
            Dim c As HttpListenerContext = listener.GetContext()
            Dim body As String
            Dim path As String = c.Request.Url.AbsolutePath
            Dim query As String = Uri.UnescapeDataString(c.Request.Url.Query.Replace("+", " "))
            If path.StartsWith("/maps/api/geocode/") Then
                c.Response.ContentType = "application/json; charset=UTF-8"
                body = Geocode(query)
            ElseIf path.StartsWith("/spot/feed/") Then
                c.Response.ContentType = "application/json"
                body = SpotFeed(path.Split("/"c)(3))
            Else
                ' Any other path, unknown ones included, gets status 200 and a page that only
                ' echoes the path and query, where the real sites serve their own pages.
                c.Response.ContentType = "text/html"
                body = "<html><head><title>" & path & "</title></head><body><h1>" & path & "</h1><p>" &
                    WebUtility.HtmlEncode(query) & "</p><p>Generated " & DateTime.UtcNow.ToString("u") & "</p></body></html>"
            End If
            Dim bytes() As Byte = Encoding.UTF8.GetBytes(body)
            c.Response.ContentLength64 = bytes.Length
            c.Response.OutputStream.Write(bytes, 0, bytes.Length)
            c.Response.Close()
        Loop
    End Sub

    Function Geocode(ByVal query As String) As String
        For Each place As String In Places
            Dim p() As String = place.Split("|"c)
            ' The first place whose key words appear anywhere in the address is returned, with
            ' case ignored and one result at most; Google's geocoder parses the whole address and
            ' can return several results.
            If query.IndexOf(p(0), StringComparison.OrdinalIgnoreCase) >= 0 Then
                Return Join({"{", "   ""results"" : [", "      {",
                    "         ""formatted_address"" : """ & p(1) & """,",
                    "         ""geometry"" : {", "            ""location"" : {",
                    "               ""lat"" : " & p(2) & ",", "               ""lng"" : " & p(3),
                    "            },", "            ""location_type"" : """ & p(4) & """", "         },",
                    "         ""types"" : [ """ & If(p(4) = "ROOFTOP", "street_address", "locality") & """ ]",
                    "      }", "   ],", "   ""status"" : ""OK""", "}", ""}, vbLf)
            End If
        Next
        Return Join({"{", "   ""results"" : [],", "   ""status"" : ""ZERO_RESULTS""", "}", ""}, vbLf)
    End Function

    ''' <summary>
    ''' The feed id is only echoed back. Every feed returns the same three fixes, timed relative to
    ''' now, unlike the SPOT feed, which returns that messenger's own messages.
    ''' </summary>
    Function SpotFeed(ByVal feed As String) As String
        Dim messages As New List(Of String)
        For Each fix As String In Track
            Dim f() As String = fix.Split("|"c)
            Dim t As DateTime = DateTime.UtcNow.AddMinutes(-CInt(f(0)))
            Dim unixTime As Long = (t - New DateTime(1970, 1, 1)).TotalSeconds
            messages.Add("{""@clientUnixTime"":""0"",""id"":" & unixTime & ",""messengerId"":""0-" & feed &
                """,""messengerName"":""" & feed & """,""unixTime"":" & unixTime &
                ",""messageType"":""TRACK"",""latitude"":" & f(1) & ",""longitude"":" & f(2) &
                ",""modelId"":""SPOT3"",""showCustomMsg"":""Y"",""dateTime"":""" & t.ToString("yyyy-MM-ddTHH:mm:ss") &
                "+0000"",""batteryState"":""GOOD"",""hidden"":0,""altitude"":" & f(3) & "}")
        Next
        Return "{""response"":{""feedMessageResponse"":{""count"":" & messages.Count & ",""feed"":{""id"":""" & feed &
            """,""name"":""" & feed & """,""status"":""ACTIVE"",""type"":""SHARED_PAGE""},""totalCount"":" & messages.Count &
            ",""activityCount"":0,""messages"":{""message"":[" & String.Join(",", messages) & "]}}}}"
    End Function
End Module
