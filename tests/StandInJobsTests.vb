Imports System.IO

' Jobs that reach the stand-ins of stubs/ (started by .ci/services) through the program's own code.
Public Class StandInJobsTests
    <Fact>
    Public Sub AddressGeocodesThroughGetLatLon()
        ' GetLatLon returns the position and also sets the globals fullAddress and photoQuality.
        ' Positions are compared to three decimals.
        Dim pos = GetLatLon("2001 E Plumb Ln, Reno, NV 89502")
        Assert.Equal(39.4991, pos.latitude, 3)
        Assert.Equal(-119.7681, pos.longitude, 3)
        Assert.Equal("2001 E Plumb Ln, Reno, NV 89502", fullAddress)
        Assert.Equal("HIGH", photoQuality)
    End Sub

    <Fact>
    Public Sub ImageRoundTripsThroughTheFtpServer()
        Dim local As String = Path.GetTempFileName()
        Using bmp As New Bitmap(8, 6)
            bmp.Save(local, Imaging.ImageFormat.Png)
        End Using
        Dim size As Long = New FileInfo(local).Length
        ' Uploading removes the local file. The image is then read back as a stream and downloaded
        ' to the same path, with the same byte length.
        UploadFTPFiles(local, "StandInJobsTests")
        Assert.False(File.Exists(local))
        Using img As Image = Image.FromStream(getImageFromFTP("StandInJobsTests"))
            Assert.Equal(8, img.Width)
        End Using
        DownloadFTPFiles("StandInJobsTests", local)
        Assert.Equal(size, New FileInfo(local).Length)
        File.Delete(local)
    End Sub

    <Fact>
    Public Sub SpotFeedAddsOneNewFixToAPRSAtEachRead()
        ' A random link name keeps rows from earlier runs out of the count.
        Dim asset As String = "SPOT " & Guid.NewGuid.ToString("N").Substring(0, 8)
        SQLexecute("INSERT INTO SPOTassets (linkName, link) VALUES ('" & asset & "', '0TestFeed')")
        ' Two reads of the same feed store two APRS rows, read back in recordnumber order.
        readSPOT(asset)
        readSPOT(asset)
        Dim ds As DataSet = SQLquery("SELECT latitude, longitude FROM APRS WHERE id='" & asset & "' ORDER BY recordnumber")
        Assert.Equal(2, ds.Tables(0).Rows.Count)
        Assert.Equal(39.2211, ds.Tables(0).Rows(0)("latitude"))
        ' The program keeps west longitudes without their sign.
        Assert.Equal(119.7412, ds.Tables(0).Rows(0)("longitude"))
    End Sub
End Class
