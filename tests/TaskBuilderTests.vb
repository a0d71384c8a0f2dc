Imports System.IO
Imports iTextSharp.text.pdf

Public Class TaskBuilderTests
    Private ReadOnly incident As String = "99K" & Guid.NewGuid.ToString("N").Substring(0, 5)

    Private Function Scalar(sql As String) As Object
        Using New DialogWatcher()
            Dim ds = SQLquery(sql)
            Return If(dataEOF(ds), Nothing, ds.Tables(0).Rows(0)(0))
        End Using
    End Function

    ''' <summary>A queued photo target of the customer, as the target request window stores it, with its image on the file server.</summary>
    Private Sub StoreTarget(name As String, priority As String)
        Dim fid As String = Now.ToFileTimeUtc.ToString
        SQLexecute("INSERT INTO Targets (incident, targetName, fid, type, resource, organization, contact, priority, latitude, longitude, received, desired, objective) VALUES ('" & incident & "', '" & name & "', '" & fid & "', 'Photo', 'Air', 'Red Cross', 'Lee', '" & priority & "', 38.5, 77.25, '2026-12-15 08:00:00', '2026-12-20 10:00:00', 'Photograph " & name & "')")
        SQLexecute("INSERT INTO SituationObjects (incident, wing, objType, objName, v00, v01, v02, v03, v04, v05, v06, agency, priority, tasking, fid) VALUES ('" & incident & "', '" & WingID & "', 'Photo', '" & name & "', '" & name & "', '1.0', 'Queued', '38', '30', '77', '15', 'Red Cross', '" & priority & "', 'Photograph', '" & fid & "')")
        Dim jpg As String = Path.Combine(Path.GetTempPath, fid & ".jpg")
        Call New Bitmap(64, 48).Save(jpg, Imaging.ImageFormat.Jpeg)
        Try
            UploadFTPFiles(jpg, fid)
        Catch ex As Exception ' the file server's stand-in is not running
        End Try
    End Sub

    Private Function OpenBuilder() As TaskBuilder
        NewMission(incident)
        SQLexecute("INSERT INTO Customers (incident, title, org, contact, phone) VALUES ('" & incident & "', 'Red Cross', 'Red Cross', 'Lee', '555-0100')")
        StoreTarget("Levee", "High")
        StoreTarget("School", "Low")
        Dim f As New TaskBuilder
        Using New DialogWatcher()
            f.Show()
        End Using
        Return f
    End Function

    Private Shared Sub PickDate(d As Form)
        If TypeOf d Is GetDate Then CType(d, GetDate).SelDate.SetDate(#12/20/2026#) : CType(d, GetDate).SelTime.Text = "13:00"
    End Sub

    <Fact>
    Public Sub OpeningListsTheIncidentItsCustomersAndTheArchivedGroups()
        SQLexecute("INSERT INTO TaskRequests (pgroup, shortName, reqType) VALUES ('" & incident & "G', 'OLD TASK', 'Photo')")
        Dim f = OpenBuilder()
        Assert.Equal(UCase(incident), f.MissionNumber.Text)
        Assert.Contains("Red Cross", f.Agency.Items.Cast(Of String))
        f.MissionNumber.Text = "[Archive] - " & UCase(incident) & "G"
        Assert.Contains("OLD TASK", f.shortName.Items.Cast(Of String))
        f.Close()
    End Sub

    <Fact>
    Public Sub ANewCustomerIsStoredAndAChosenOneListsItsTargetsByPriority()
        Dim f = OpenBuilder()
        Using New FormAnswerer(Sub(d)
                                   CType(d, newTarget).NewName.Text = "Fire Dept"
                                   CType(d, newTarget).phone.Text = "555-0199"
                               End Sub)
            f.Agency.Text = "New ..."
        End Using
        Assert.Equal("555-0199", Scalar("SELECT phone FROM Customers WHERE incident='" & UCase(incident) & "' AND title='Fire Dept'"))
        f.Agency.Text = "Red Cross"
        Assert.Equal("555-0100", f.Phone.Text)
        Assert.Equal({"Levee", "School"}, f.targetList.Items.Cast(Of String))
        f.priority.Text = "High"
        Assert.Equal({"Levee"}, f.targetList.Items.Cast(Of String))
        f.Close()
    End Sub

    <Fact>
    Public Sub ATaskRequestIsBuiltFromItsTargetsAndItsPdfMerged()
        Dim f = OpenBuilder()
        myDocumentFolder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath, incident)).FullName
        f.Agency.Text = "Red Cross"
        f.shortName.Text = "New ..."
        Assert.True(f.newShortName.Visible)
        f.newShortName.Text = "LEVEE RUN"
        CallPrivate(f, "newShortName_LostFocus")
        f.targetList.SelectedIndex = 0
        f.targetList.SelectedIndex = 0
        Assert.Equal("Purple", Scalar("SELECT v02 FROM SituationObjects WHERE incident='" & UCase(incident) & "' AND v00='School'"))
        CallPrivate(f, "Grid_CellMouseUp", f.Grid, New DataGridViewCellMouseEventArgs(0, 1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
        Assert.Equal("Queued", Scalar("SELECT v02 FROM SituationObjects WHERE incident='" & UCase(incident) & "' AND v00='School'"))
        Using New FormAnswerer(AddressOf PickDate)
            CallPrivate(f, "dueDTG_Click")
        End Using
        Assert.Equal("20DEC20261300", f.dueDTG.Text)
        f.sortieType.Text = "Photo"
        Using New DialogWatcher()
            f.Button1.PerformClick()
        End Using
        Dim taskNo = Scalar("SELECT taskNo FROM TaskRequests WHERE incident='" & UCase(incident) & "' AND shortName='LEVEE RUN' AND dueDTG='20DEC20261300' AND agency='Red Cross'")
        Assert.Equal("Levee", Scalar("SELECT targetName FROM TaskRequestNames WHERE taskNo=" & taskNo & " AND incident='" & UCase(incident) & "'"))
        Assert.Equal("Scheduled", Scalar("SELECT v02 FROM SituationObjects WHERE incident='" & UCase(incident) & "' AND v00='Levee'"))
        Dim form As New PdfReader(BuildTargetPDFfolder("common") & "\Task Request Form.pdf")
        Assert.Equal("LEVEE RUN", form.AcroFields.GetField("5 Short Name"))
        Assert.Contains("Levee - Photograph Levee", form.AcroFields.GetField("9 Task Description"))
        Assert.Equal(3, New PdfReader(myDocumentFolder & "\Tasking _LEVEE RUN.pdf").NumberOfPages)
        f.Close()
    End Sub
End Class
