''' <summary>
''' Drives the program's start-up path: the login window's load, its registration and login buttons,
''' mission choice in the main window, and that window's Windows menu. The tests share state through
''' globals such as WingID, ownerName, myMissionName and the incident dates, and through the
''' registration and mission_info tables. For that reason each test sets up its rows before acting.
''' DialogWatcher and FormAnswerer answer the message boxes, input prompts and forms that appear, so
''' no user is needed.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub LoginLoadTakesTheWingAndRunsTheInternetCheck()
        ' The connection check runs first because the expected warning depends on its result: the
        ' warning appears only when there is no connection.
        Dim up As Boolean = fnChkInternetConn()
        Using w As New DialogWatcher(), f As New Login
            ' NV answers the wing prompt. That answer is saved as a setting and kept in WingID.
            w.Inputs.Enqueue("NV")
            f.Show()
            Application.DoEvents()
            Assert.Equal(r.GetSetting("ICS Toolbox", "Network", "Wng", ""), WingID)
            Assert.Equal(Not up, w.Messages.Any(Function(m) m.Contains("requires an internet connection")))
            ' The build check fetched the server's build file (deleted first) over FTP.
            Assert.True(IO.File.Exists(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ICS Toolbox", "app_data", "toolBoxBuild.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub RegisterThenLogInThroughLoginsButtons()
        ' Removing this machine's registration makes the login window ask for one.
        SQLexecute("DELETE FROM registration WHERE machineName='" & Environment.MachineName & "'")
        Using w As New DialogWatcher(), f As New Login
            CallPrivate(f, "loginBtn_Click")
            ' With no registration, the login button enlarges the form to 431 pixels to show the
            ' registration fields.
            Assert.Equal(431, f.Height)
            CallPrivate(f, "Button2_Click")
            ' Blank fields are refused with one message, while complete fields close the form with
            ' Yes.
            Assert.Contains("You must complete all entries", w.Messages.Single())
            f.yourName.Text = "Pat Owner" : f.yourEmail.Text = "pat@example.org" : f.yourOrganization.Text = "NV Wing" : f.yourState.Text = "NV"
            CallPrivate(f, "Button2_Click")
            Assert.Equal(DialogResult.Yes, f.DialogResult)
        End Using
        Using f As New Login
            CallPrivate(f, "loginBtn_Click")
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        Assert.Equal("Pat Owner", ownerName)
        ' The single successful login is counted once.
        Assert.Equal(1, CInt(SQLquery("SELECT logins FROM registration WHERE machineName='" & Environment.MachineName & "'").Tables(0).Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub ChoosingAMissionSetsTheGlobalsFromIncidentComplex()
        SQLexecute("DELETE FROM mission_info WHERE mission='98M0002'")
        ' The operational period starts at half past six, which shows up as minute 30 of
        ' Incident_Date.
        SQLexecute("INSERT INTO mission_info (mission, wing, perstart) VALUES ('98M0002', '" & WingID & "', '2020-01-01 06:30:00')")
        Dim name As String = NewMission("98M0002", "98M0003")
        Using f As New MainWindow
            f.Show()
            OpenMission("")
            f.MissionList.SelectedItem = name
            Assert.True(f.WindowsMenu.Enabled)
        End Using
        Assert.Equal(name, myMissionName)
        Assert.Equal({"98M0002", "98M0003"}, incident_Numbers.ToArray())
        Assert.Equal("98M0002", incident_Number)
        Assert.Equal(30, Incident_Date.Minute)
        ' Incident_Date and opsPeriodEnd bracket the present, opPeriodHours apart.
        Assert.InRange(Now, Incident_Date, DateAdd(DateInterval.Hour, opPeriodHours, Incident_Date))
        Assert.Equal(DateAdd(DateInterval.Hour, opPeriodHours, Incident_Date), opsPeriodEnd)
        Assert.Equal(name, CommonMissionName)
        Assert.Equal(name, New CSettings(True).GetSetting("Settings", "Initial", "missionName"))
    End Sub

    <Fact>
    Public Sub EachMenuEntryOpensItsWindowOnce()
        Dim name As String = NewMission("98M0004")
        Using answerer As New FormAnswerer(), f As New MainWindow
            f.Show()
            f.MissionList.SelectedItem = name
            For Each item As ToolStripMenuItem In f.WindowsMenu.DropDownItems
                item.PerformClick()
                ' The ICS 202 item is clicked twice, to check that a second click reuses the open
                ' window.
                If item Is f.ICS202Item Then item.PerformClick()
                Dim shownAsDialog As Boolean = answerer.Seen.Any(Function(s) s.StartsWith(item.Text & ":"))
                ' Each item either shows a dialog, which the answerer records under the item's
                ' text, or leaves exactly one form whose type name equals that text.
                Assert.True(shownAsDialog OrElse Application.OpenForms.Cast(Of Form).Count(Function(x) x.GetType.Name = item.Text) = 1, item.Text)
                ' Every window except the main one is disposed before the next item, so form
                ' counts don't carry over.
                For Each x In Application.OpenForms.Cast(Of Form).Where(Function(o) o IsNot f).ToList()
                    x.Dispose()
                Next
            Next
        End Using
    End Sub
End Class
