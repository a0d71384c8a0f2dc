''' <summary>
''' Drives the demo document simulator on a fresh mission with one command post, then opens the ICS
''' 202, 205, 206 and assignment list windows to check that each loads demo content for that post.
''' The timer runs by calling its private tick handler directly, after the delay boxes and base time
''' are set, and the simulator's state is checked between the two ticks.
''' </summary>
Public Class DemoTests
    <Fact>
    Public Sub TimerWritesTheFormsThatTheirWindowsRead()
        Dim name As String = NewMission("97M0001")
        SQLexecute("INSERT INTO Facilities (facilityName, facilityType, incident) VALUES ('ICP', 'ICP', '" & name & "')")
        Dim sim As New documentSimulator
        sim.Show()
        Assert.Equal(Application.StartupPath & "\ICS Toolbox Demo Mode.pdf", r.GetSetting("ICS Toolbox", "IAP", "IncludeDoc1"))
        For Each box In {sim.ICS211Delay, sim.ICS202Delay, sim.ICS203Delay, sim.ICS205Delay, sim.ICS206Delay, sim.ICS208Delay}
            box.Text = "0"
        Next
        ' A base time one minute back makes each zero-minute delay already due when the tick runs.
        sim.BaseTime.Text = DateAdd(DateInterval.Minute, -1, Now)
        ' With a non-numeric delay in the 206 box, the first tick still turns the 208 box green
        ' but leaves the simulator open; only after the box is set to 0 does the next tick dispose
        ' it.
        sim.ICS206Delay.Text = "soon"
        CallPrivate(sim, "Timer1_Tick")
        Assert.Equal(Color.Green, sim.ICS208Delay.BackColor)
        Assert.False(sim.IsDisposed)
        sim.ICS206Delay.Text = "0"
        CallPrivate(sim, "Timer1_Tick")
        Assert.True(sim.IsDisposed)

        Using w As New DialogWatcher(), f As New ICS202
            f.Show()
            f.ICPname.Text = "ICP"
            AnswerDialog(Of ICS202Selector)(Sub(d) d.ListBox1.SelectedIndex = 0, Sub() CallPrivate(f, "MenuItem3_Click"))
            Assert.StartsWith("Demonstrate the capabilities", f.ICS202Objective.Text)
        End Using
        Using w As New DialogWatcher(), f As New ICS205
            f.Show()
            f.Facility.Text = "ICP"
            f.PeriodSelector.SelectedIndex = f.PeriodSelector.Items.Count - 1
            Assert.Equal("Andersen,Peter", f.ICS205Author.Text)
            Assert.Equal("AIR 1", f.frequency1.Text)
        End Using
        Using w As New DialogWatcher(), f As New ICS206
            f.Show()
            Assert.Contains("ICP", f.medFacilityName.Items.Cast(Of Object).Select(Function(x) x.ToString))
        End Using
        Using f As New AssignmentList
            f.ICPname.Items.Add("ICP")
            f.ICPname.Text = "ICP"
            f.getDuties(Incident_Date)
            Assert.Equal("Harlow, Jordan", f.IC.Text)
        End Using
    End Sub
End Class
