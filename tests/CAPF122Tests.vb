Imports iTextSharp.text.pdf

''' <summary>
''' The CAPF122 report is kept in table CAPF122, keyed by the fid shown in the window's ID box.
''' These tests drive its handlers directly and check the stored columns.
''' </summary>
Public Class CAPF122Tests
    ''' <summary>Opens today's report for a new mission (with participants of the given wings), answering the formal-or-snapshot question.</summary>
    Private Shared Function Open122(answer As DialogResult, ParamArray wings() As String) As CAPF122
        WingID = "NV"
        ' The report is for today, so participants are inserted with today's date.
        Incident_Date = Today
        NewMission("99M" & Guid.NewGuid.ToString("N").Substring(0, 4).ToUpper)
        For Each w In wings
            ' Each wing argument adds one participant, with home wing NV and the given wmirsWing;
            ' with no arguments there are none.
            SQLexecute("INSERT INTO ICS211 (fid, capid, name, incident, incidentDate, wing, wmirsWing) VALUES ('" & Guid.NewGuid.ToString("N").Substring(0, 20) & "', 1, 'Doe, John', '" & incident_Numbers(0) & "', '" & MYSQLdate(Today) & "', 'NV', '" & w & "')")
        Next
        Dim f As New CAPF122
        ' The window asks at Show whether the report is formal; Yes gives the formal report and No
        ' a snapshot.
        Using New DialogWatcher(answer)
            f.Show()
        End Using
        Return f
    End Function

    Private Shared Function Column(f As CAPF122, name As String) As Object
        ' This reads one column of this report's row; it throws if the row is missing.
        Return SQLquery("SELECT " & name & " FROM CAPF122 WHERE fid='" & f.ID.Text & "'").Tables(0).Rows(0)(0)
    End Function

    ''' <summary>Edits a field as the window does: focus (the value before), new text, leaving it.</summary>
    Private Shared Function Edit(f As CAPF122, field As String, text As String, ParamArray answers() As DialogResult) As List(Of String)
        ' GotFocus runs first so the form can note the value before the edit.
        CallPrivate(f, field & "_GotFocus")
        ' The control is reached through the private field whose name is the field name with a
        ' leading underscore.
        CType(f.GetType.GetField("_" & field, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f), Control).Text = text
        ' The given answers go to any prompts; the messages shown while leaving the field are
        ' returned.
        Using w As New DialogWatcher(answers)
            CallPrivate(f, field & "_LostFocus")
            Return w.Messages
        End Using
    End Function

    <Fact>
    Public Sub FormalReportChecksOutParticipantsAndIsShownAgain()
        Dim f = Open122(DialogResult.Yes, "NV")
        Assert.Equal("CAPF 122 Mission Report", f.Text)
        ' Opening a formal report fills checkout for the mission's participants.
        Assert.False(checkNull(SQLquery("SELECT checkout FROM ICS211 WHERE incident='" & incident_Numbers(0) & "'").Tables(0).Rows(0)(0)))
        Dim fid = f.ID.Text
        f.Close()
        Dim again As New CAPF122
        ' Answering No on reopening still shows the report stored for today, with the same ID.
        Using New DialogWatcher(DialogResult.No)
            again.Show()
        End Using
        Assert.Equal(fid, again.ID.Text)
        again.Close()
    End Sub

    <Fact>
    Public Sub SnapshotStoresNothing()
        Dim f = Open122(DialogResult.No, "NV")
        Assert.Equal("CAPF 122 Snapshot", f.Text)
        Assert.True(dataEOF(SQLquery("SELECT fid FROM CAPF122 WHERE mission='" & incident_Numbers(0) & "'")))
        Assert.True(checkNull(SQLquery("SELECT checkout FROM ICS211 WHERE incident='" & incident_Numbers(0) & "'").Tables(0).Rows(0)(0)))
        f.Close()
    End Sub

    <Fact>
    Public Sub RefreshRecountsAndSwitchingWingShowsItsCounts()
        Dim f = Open122(DialogResult.Yes)
        ' r1 has no wmirsWing and r2 has CA; the counts below differ by the wing selected.
        SQLexecute("INSERT INTO ICS211 (fid, capid, name, incident, incidentDate, wing, wmirsWing) VALUES ('r1', 1, 'Roe, Ann', '" & incident_Numbers(0) & "', '" & MYSQLdate(Today) & "', 'NV', NULL), ('r2', 2, 'Poe, Bo', '" & incident_Numbers(0) & "', '" & MYSQLdate(Today) & "', 'NV', 'CA')")
        SQLexecute("INSERT INTO leads (fid, type, resolution, incident, incidentDate, closed) VALUES ('L7', 'Smoke', 'Campfire', '" & incident_Numbers(0) & "', '" & MYSQLdate(Today) & "', 1)")
        ' A section searched twice at 80: each search misses a fifth, so 96 is found in all.
        For Each fid In {"71", "72"}
            SQLexecute("INSERT INTO Grid (fid, chart, Grid, sectionID, pod, incident, incidentDate) VALUES ('" & fid & "', 'SEA', '012', 'A', 80, '" & incident_Numbers(0) & "', '" & MYSQLdate(Today) & "')")
        Next
        CallPrivate(f, "MenuItem2_Click")
        Assert.Equal("96", f.B901B.Text)
        ' The remarks are appended to the text already in G1.
        Edit(f, "G1", f.G1.Text & "Ground team out")
        CallPrivate(f, "MenuItem2_Click")
        ' The closed lead is listed once, however often the report is refreshed, beside the
        ' remarks typed there.
        Assert.Equal(2, Split(Column(f, "g1").ToString, "Lead L7 - Smoke").Length)
        Assert.Contains("Ground team out", Column(f, "g1").ToString)
        Assert.Equal("1", f.B8.Text)
        ' multiWing holds counts as caret-separated pairs between bars; the test expects the pair
        ' pers^1.
        Assert.Contains("|pers^1|/pers^", Column(f, "multiWing").ToString)
        f.WingSelector.Text = "CA"
        Assert.Equal("2", f.B8.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub EditedFieldsAreSavedOnLeaving()
        Dim f = Open122(DialogResult.Yes)
        Edit(f, "C2", "North ridge")
        Assert.Equal("North ridge", Column(f, "c2"))
        Edit(f, "G1", "Lead 1 closed")
        Assert.Equal("Lead 1 closed", Column(f, "g1"))
        f.Close()
    End Sub

    <Fact>
    Public Sub GridEntriesAreCheckedBeforeSaving()
        Dim f = Open122(DialogResult.Yes)
        ' "SEA12" is not of the CCCnnn form, so it is refused.
        Assert.Contains("CCCnnn", Edit(f, "B901", "SEA12").Single)
        f.B901.Text = "SEA123"
        Assert.Contains("A, B, C, or D", Edit(f, "B901A", "E").Single)
        f.B901A.Text = "A"
        Assert.Contains("POD entry must be a number", Edit(f, "B901B", "x").Single)
        ' A valid POD raises no message and is stored as grid, section, comma and POD:
        ' "SEA123A,50".
        Assert.Empty(Edit(f, "B901B", "50"))
        Assert.Equal("SEA123A,50", Column(f, "b901"))
        Assert.Contains("A, B, C, or D", Edit(f, "B901A", "E").Single)
        f.B901A.Text = "A"
        ' A POD outside 0 to 99 is refused, and the stored value stays "SEA123A,50".
        Assert.Contains("between 0 and 99", Edit(f, "B901B", "150").Single)
        Assert.Equal("SEA123A,50", Column(f, "b901"))
        f.Close()
    End Sub

    <Fact>
    Public Sub ClosingSuspendingAndClosingTime()
        Dim f = Open122(DialogResult.Yes)
        ' A mission_info row is needed so the closing time has somewhere to be stored.
        SQLexecute("INSERT INTO mission_info (mission, missionName) VALUES ('" & incident_Numbers(0) & "', '" & myMissionName & "')")
        ' F41 stores CLOSING and F42 stores SUSPENDING in f4.
        For Each choice In {f.F41, f.F42}
            CallPrivate(f, choice.Name & "_GotFocus")
            choice.Checked = True
            CallPrivate(f, choice.Name & "_LostFocus")
            Assert.Equal(If(choice Is f.F41, "CLOSING", "SUSPENDING"), Column(f, "f4"))
        Next
        ' RadioButton1 clears f4 to null.
        CallPrivate(f, "RadioButton1_Click")
        Assert.True(checkNull(Column(f, "f4")))
        ' "151230" lacks the trailing Z of DDHHMMZ and is refused.
        Assert.Contains("DDHHMMZ", Edit(f, "F4A", "151230").Single)
        ' A valid time is stored in f4a and also as closeDate "HH:mm MM/dd/yy", for example "12:30
        ' 12/14/26".
        Edit(f, "F4A", Format(Today, "dd") & "1230Z")
        Assert.Equal(Format(Today, "dd") & "1230Z", Column(f, "f4a"))
        Assert.Equal("12:30 " & Format(Today, "MM/dd/yy"), SQLquery("SELECT closeDate FROM mission_info WHERE mission='" & incident_Numbers(0) & "'").Tables(0).Rows(0)(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub PrintFillsTheCAPF122Template()
        ' The period length is set before opening, because the PDF folder below is built from the
        ' same globals.
        opPeriodHours = 12
        Dim f = Open122(DialogResult.Yes)
        Edit(f, "C2", "North ridge")
        Edit(f, "B3", "2")
        Using w As New DialogWatcher()
            CallPrivate(f, "MenuItem3_Click")
            Assert.Empty(w.Messages)
        End Using
        ' The filled template is written as ICS209.pdf in the period's folder.
        Dim reader As New PdfReader(BuildTargetPDFfolder(Incident_Date) & "\ICS209.pdf")
        Assert.Equal(incident_Numbers(0), reader.AcroFields.GetField("MISSION NUMBER"))
        Assert.Equal("North ridge", reader.AcroFields.GetField("PLANNEDSearchArea"))
        ' The value typed in B3 fills the ACcount1 field.
        Assert.Equal("2", reader.AcroFields.GetField("ACcount1"))
        reader.Close()
        f.Close()
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheReportAndCloses()
        Dim f = Open122(DialogResult.Yes)
        Dim fid = f.ID.Text
        ' MenuItem4 deletes the stored row and disposes the window.
        CallPrivate(f, "MenuItem4_Click")
        Assert.True(dataEOF(SQLquery("SELECT fid FROM CAPF122 WHERE fid='" & fid & "'")))
        Assert.True(f.IsDisposed)
    End Sub
End Class
