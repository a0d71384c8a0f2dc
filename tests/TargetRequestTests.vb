Imports System.IO
Imports System.Reflection

''' <summary>
''' Answers every modal window of the program during a test (its own dialogs, message boxes, file
''' dialogs): the window is handed to the answer given, then closed with OK unless the answer
''' closed it; its title and label texts are recorded in Seen.
''' </summary>
Public Class FormAnswerer
    Implements IDisposable

    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly answer As Action(Of Form)
    Private WithEvents timer As New Timer With {.Interval = 50}

    Public Sub New(Optional answer As Action(Of Form) = Nothing)
        Me.answer = answer
        timer.Start()
    End Sub

    Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse f.DialogResult <> DialogResult.None Then Continue For
            Dim text As String = f.GetType.Name & ": " & f.Text
            For Each fi In f.GetType.GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
                Dim v = fi.GetValue(f)
                If TypeOf v Is String Then text &= " | " & CStr(v)
                If TypeOf v Is Label Then text &= " | " & CType(v, Label).Text
            Next
            Seen.Add(text)
            If answer IsNot Nothing Then answer(f)
            If f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.OK
        Next
    End Sub

    ''' <summary>Chooses the file in a file dialog, as a user typing its name and clicking Open/Save.</summary>
    Public Shared Sub PickFile(f As Form, path As String)
        If f.GetType.Name <> "DialogForm" Then Return
        f.Controls.OfType(Of ComboBox).Where(Function(c) c.GetType Is GetType(ComboBox)).OrderBy(Function(c) c.Top).First.Text = path
        f.Controls.OfType(Of Button).First(Function(b) b.Text = "Open" Or b.Text = "Save").PerformClick()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Stop()
        timer.Dispose()
    End Sub
End Class

Public Class TargetRequestTests
    Private ReadOnly incident As String = "99T" & Guid.NewGuid.ToString("N").Substring(0, 5)

    Private Function Scalar(sql As String) As Object
        Dim ds = SQLquery(sql)
        Return If(dataEOF(ds), Nothing, ds.Tables(0).Rows(0)(0))
    End Function

    ''' <summary>Opens the window for a new mission of this test's incident, as the program does.</summary>
    Private Function OpenRequests() As TargetRequest
        NewMission(incident)
        If Incident_Date = Date.MinValue Then Incident_Date = Today : opPeriodHours = 12
        Dim f As New TargetRequest
        Using New FormAnswerer()
            f.Show()
        End Using
        f.MissionNumber.SelectedIndex = 0
        Return f
    End Function

    Private Sub NameTarget(f As TargetRequest, name As String)
        Using New FormAnswerer(Sub(d) CType(d, newTarget).NewName.Text = name)
            f.TargetSelector.Text = "New ..."
        End Using
    End Sub

    <Fact>
    Public Sub OpeningListsTheMissionsTargetsInstructionsCustomersTemplatesAndCharts()
        SQLexecute("INSERT INTO Targets (incident, targetName) VALUES ('" & incident & "', 'Old bridge')")
        SQLexecute("INSERT INTO Instructions (incident, title, Instructions) VALUES ('" & incident & "', 'Email', 'Mail the photos')")
        SQLexecute("INSERT INTO Customers (incident, title, org) VALUES ('" & incident & "', 'County EM', 'County EM')")
        SQLexecute("INSERT INTO targetTemplate (resource, type, title) VALUES ('Air', 'Photo', 'Levee survey')")
        SQLexecute("INSERT INTO CHARTS (ident, maxLat, minLat, maxLong, minLong) VALUES ('TQA', 40, 39, 120, 119)")
        Dim f = OpenRequests()
        Assert.Contains(incident, f.MissionNumber.Items.Cast(Of String))
        Assert.Contains("Old bridge", f.TargetSelector.Items.Cast(Of String))
        Assert.Contains("Email", f.deliverySelector.Items.Cast(Of String))
        Assert.Contains("County EM", f.Customerselector.Items.Cast(Of String))
        Assert.Contains("Levee survey", f.objectiveSelector.Items.Cast(Of String))
        Assert.Contains("TQA", f.GridChart.Items.Cast(Of String))
        f.Close()
    End Sub

    <Fact>
    Public Sub SavingStoresTheTargetItsPhotoObjectItsImageAndTheCustomer()
        SQLexecute("INSERT INTO Customers (incident, title, org) VALUES ('" & incident & "', 'Red Cross', 'Red Cross')")
        Dim f = OpenRequests()
        NameTarget(f, "Water tower")
        Assert.False(f.Button1.Enabled)
        f.latDegrees.Text = "38.5" : f.longDegrees.Text = "77.25"
        CallPrivate(f, "latDegrees_LostFocus")
        Assert.True(f.Button1.Enabled)
        f.Customerselector.Text = "Red Cross" : f.Contact.Text = "Lee" : f.Desired.Text = "12/20/2026 10:00"
        Using New FormAnswerer()
            f.Button1.PerformClick()
        End Using
        Dim fid As String = Scalar("SELECT fid FROM Targets WHERE incident='" & incident & "' AND targetName='Water tower' AND latitude=38.5 AND longitude=77.25 AND organization='Red Cross'")
        Assert.Equal("Photo", Scalar("SELECT objType FROM SituationObjects WHERE fid='" & fid & "' AND v02='Queued' AND v03='38' AND v04='30.0000'"))
        Assert.Equal("Lee", Scalar("SELECT contact FROM Customers WHERE incident='" & incident & "' AND title='Red Cross'"))
        Using s = getImageFromFTP(fid)
            Assert.Equal(640, Image.FromStream(s).Width)
        End Using
        f.Close()
    End Sub

    <Fact>
    Public Sub AnAddressWithoutCoordinatesIsGeocoded()
        Dim f = OpenRequests()
        NameTarget(f, "City hall")
        f.Address.Text = "1 Main St" : f.City.Text = "Carson City" : f.State.Text = "NV" : f.Desired.Text = "12/20/2026 10:00"
        Using New FormAnswerer()
            CallPrivate(f, "Button1_Click", f.Button1, EventArgs.Empty, True)
        End Using
        Assert.NotEqual(0.0, CDbl(Scalar("SELECT latitude FROM Targets WHERE incident='" & incident & "' AND targetName='City hall' AND fulladdressval<>''")))
        f.Close()
    End Sub

    <Fact>
    Public Sub SaveChecksTheNameTheDesiredTimeAndTheLocation()
        Dim f = OpenRequests()
        f.Desired.Text = "12/20/2026 10:00"
        CallPrivate(f, "Button1_Click", Nothing, EventArgs.Empty, True)
        Assert.Null(Scalar("SELECT id FROM Targets WHERE incident='" & incident & "'"))
        NameTarget(f, "Barn")
        f.Address.Text = "Somewhere" : f.Desired.Text = "soon"
        CallPrivate(f, "Button1_Click", f.Button1, EventArgs.Empty, True)
        Assert.True(IsDate(f.Desired.Text))
        Assert.Null(Scalar("SELECT id FROM Targets WHERE incident='" & incident & "'"))
        Using w As New FormAnswerer()
            CallPrivate(f, "Button1_Click", f.Button1, EventArgs.Empty, True)
            Assert.Contains(w.Seen, Function(s) s.Contains("Target Barn does not have enought inforamtion to identify its location"))
        End Using
        f.Close()
    End Sub
End Class
