''' <summary>
''' Checks shared helpers on their own: settings read back through CSettings, incident number
''' stripping and expanding, and two dialogs raised by other windows, each answered through
''' AnswerDialog while the window's handler or selection change runs. NewMission is called first
''' where a test stores rows, and those rows are then read back by query.
''' </summary>
Public Class SharedPiecesTests
    <Fact>
    Public Sub SettingSavedIsReadBackInEitherCasing()
        Dim value As String = Guid.NewGuid.ToString("N")
        r.SaveSetting("ICS Toolbox", "IAP", "LocalMETAR", value)
        ' Saved as LocalMETAR and read as LocalMetar, so the lookup ignores the key's case.
        Assert.Equal(value, New CSettings(True).GetSetting("ICS Toolbox", "IAP", "LocalMetar", ""))
    End Sub

    <Fact>
    Public Sub IncidentNumbersStripAndExpandBothWays()
        ' Stripping drops the dashes and the text in brackets and upper-cases the letter; a name
        ' not in that shape, like DEMO, is left as it is both ways.
        Assert.Equal("12M0123", stripIncident("12-m-0123 (Lost hiker)"))
        Assert.Equal("12-M-0123", expandIncident("12M0123"))
        Assert.Equal("12M0123", stripIncident(expandIncident("12M0123")))
        Assert.Equal("DEMO", expandIncident("DEMO"))
        Assert.Equal("DEMO", stripIncident(expandIncident("DEMO")))
    End Sub

    <Fact>
    Public Sub NewDeliveryMethodIsNamedInNewTarget()
        NewMission("96M0001")
        Dim title As String = "Drop " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Using f As New TargetRequest
            f.MissionNumber.Text = "96M0001"
            f.deliverySelector.Items.Add("New ...")
            AnswerDialog(Of newTarget)(Sub(d)
                                           d.NewName.Text = title
                                           d.instructions.Text = "Leave at the gate"
                                       End Sub, Sub() f.deliverySelector.SelectedItem = "New ...")
        End Using
        Assert.False(dataEOF(SQLquery("SELECT * FROM Instructions WHERE incident='96M0001' AND title='" & title & "' AND Instructions='Leave at the gate'")))
    End Sub

    <Fact>
    Public Sub SavedTaskRequestIsAnnouncedInMyMessageBox()
        NewMission("96M0002")
        Dim said As String = ""
        Using f As New TaskingBuilder
            f.Show()
            AnswerDialog(Of myMessageBox)(Sub(d)
                                              said = d.Label1.Text
                                              d.Button1.PerformClick()
                                          End Sub, Sub() CallPrivate(f, "btnEnterUpdate_Click"))
        End Using
        Assert.Equal("Request has been saved.", said)
    End Sub
End Class
