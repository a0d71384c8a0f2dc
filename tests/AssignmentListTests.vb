Imports iTextSharp.text.pdf

''' <summary>
''' Assignments made in AssignmentList are stored in ICS203 by mission, facility and period start,
''' then shown again or printed from there.
''' </summary>
Public Class AssignmentListTests
    ''' <summary>A mission with two people, a command post and two 12-hour periods.</summary>
    Private Function NewAssignmentMission() As String
        Dim name = NewMission("99M0203")
        ' A fixed date and 12-hour periods give the selector text the tests expect, "12/14/26
        ' 06:00 to 12/14/26 18:00".
        Incident_Date = #12/14/2026 06:00#
        opPeriodHours = 12
        ' thisBaseName matches the seeded facility, so stored rows carry facility NORTH ICP.
        thisBaseName = "NORTH ICP"
        SQLexecute("INSERT INTO Facilities (facilityName, facilityType, incident) VALUES ('NORTH ICP', 'ICP', '" & name & "')")
        ' Each entry is "capid,name". These ICS211 rows are the people the pick lists offer, for
        ' example BEN BAKER in pList4.
        For Each person In {"1001,ADA ABLE", "1002,BEN BAKER"}
            SQLexecute("INSERT INTO ICS211 (capid, name, incident, incidentDate) VALUES (" & person.Split(","c)(0) & ", '" & person.Split(","c)(1) & "', '" & name & "', '2026-12-14 06:00:00')")
        Next
        Return name
    End Function

    ''' <summary>
    ''' Clicking a box brings up a ComboBox in the same container. Choosing a name and leaving the
    ''' combo writes it into the box.
    ''' </summary>
    Private Sub Assign(f As AssignmentList, box As TextBox, person As String)
        CallPrivate(f, "TextBox3_Click", box, EventArgs.Empty)
        ' Single throws unless the box's container holds exactly one ComboBox.
        Dim pick As ComboBox = box.Parent.Controls.OfType(Of ComboBox).Single()
        pick.Text = person
        CallPrivate(f, "pList_LostFocus", pick, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub AssignmentsOnEveryTabAreStoredAndShownAgain()
        Dim mission = NewAssignmentMission()
        Dim f As New AssignmentList
        f.Show()
        Assert.Equal("12/14/26 06:00 to 12/14/26 18:00", f.PeriodSelector.Text)
        Assert.True(f.pList4.Items.Contains("BEN BAKER"))
        For Each box In {f.IC, f.AODB2, f.TS3}
            Assign(f, box, "ADA ABLE")
        Next
        For Each box In {f.LO, f.DOBD2, f.CU}
            Assign(f, box, "BEN BAKER")
        Next
        ' The label text is stored as the branch of the AOBD2 section, although the box is named
        ' AODB2.
        f.AODB2label.Text = "AIR 2"
        Assert.Equal("BEN BAKER", f.DOBD2.Text)
        ' Button1 stores the assignments and disposes the window.
        CallPrivate(f, "Button1_Click")
        Assert.True(f.IsDisposed)
        Dim ds = SQLquery("SELECT leader, leaderCAPID, mySection, branch FROM ICS203 WHERE incident='" & mission & "' AND facility='NORTH ICP' AND incidentDate='2026-12-14 06:00:00' ORDER BY mySection")
        ' Rows sort by mySection, and only AOBD2 carries a branch; the others end in an empty
        ' branch.
        Assert.Equal({"AOBD2 ADA ABLE 1001 AIR 2", "CU BEN BAKER 1002 ", "DOBD2 BEN BAKER 1002 ", "IC ADA ABLE 1001 ", "LO BEN BAKER 1002 ", "TS3 ADA ABLE 1001 "},
                     ds.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r!mySection & " " & r!leader & " " & r!leaderCAPID & " " & r!branch))

        ' A new window reloads the stored assignments of the current period into the same boxes.
        f = New AssignmentList
        f.Show()
        Assert.Equal({"ADA ABLE", "BEN BAKER", "ADA ABLE", "AIR 2", "BEN BAKER", "ADA ABLE", "BEN BAKER"}, {f.IC.Text, f.DOBD2.Text, f.AODB2.Text, f.AODB2label.Text, f.CU.Text, f.TS3.Text, f.LO.Text})
        ' another period shows its own (no) assignments
        f.PeriodSelector.SelectedIndex = 0
        Assert.Equal("", f.IC.Text & f.DOBD2.Text & f.CU.Text & f.TS3.Text & f.LO.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub CancelAndExitCloseWithoutStoring()
        Dim mission = NewAssignmentMission()
        ' Both exits are tried: the Exit menu item and Button2.
        For Each menu In {False, True}
            Dim f As New AssignmentList
            f.Show()
            Assign(f, f.PSC, "ADA ABLE")
            If menu Then f.ExitToolStripMenuItem.PerformClick() Else f.Button2.PerformClick()
            Assert.True(f.IsDisposed)
        Next
        ' Neither exit wrote any ICS203 row for the mission.
        Assert.True(dataEOF(SQLquery("SELECT id FROM ICS203 WHERE incident='" & mission & "'")))
    End Sub

    <Fact>
    Public Sub PrintFillsTheICS203Form()
        Dim mission = NewAssignmentMission()
        ' Rows are seeded straight into ICS203, including DOSC and LSC leaders who are not ICS211
        ' participants.
        For Each row In {"IC,ADA ABLE", "DOBD2,BEN BAKER", "OBD3,ADA ABLE", "LO,BEN BAKER", "DOSC,CAL COOK", "LSC,DEE DANE"}
            SQLexecute("INSERT INTO ICS203 (facility, incident, incidentDate, unitType, mySection, leader) VALUES ('NORTH ICP', '" & mission & "', '2026-12-14 06:00:00', 'ICS203', '" & row.Split(","c)(0) & "', '" & row.Split(","c)(1) & "')")
        Next
        Dim f As New AssignmentList
        f.Show()
        Assert.True(f.PrintICS203ToolStripMenuItem.Enabled)
        Try
            f.PrintICS203ToolStripMenuItem.PerformClick()
        Catch ex As ComponentModel.Win32Exception
            ' Mono opens no viewer here (README); the PDF is written before.
        End Try
        f.Close()
        Dim pdf As New PdfReader(BuildTargetPDFfolder(#12/14/2026 06:00#) & "\ICS203.pdf")
        Dim fields = pdf.AcroFields
        Assert.Equal("ADA ABLE", fields.GetField("ICUCs"))
        Assert.Equal("BEN BAKER", fields.GetField("Liaison Officer"))
        Assert.Equal("BEN BAKER", fields.GetField("DOBD2"))
        ' The stored OBD3 section fills the form field named ODB3.
        Assert.Equal("ADA ABLE", fields.GetField("ODB3"))
        ' DOSC fills Deputy_6 and LSC fills Chief_3.
        Assert.Equal({"CAL COOK", "DEE DANE"}, {fields.GetField("Deputy_6"), fields.GetField("Chief_3")})
        pdf.Close()
    End Sub
End Class
