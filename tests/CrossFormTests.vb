Imports iTextSharp.text.pdf

''' <summary>A record written in one window and read in another, on a mission with the command post ICP.</summary>
Public Class CrossFormTests
    ''' <summary>
    ''' This sets the shared mission globals and makes a document folder under the temp path named
    ''' after the mission.
    ''' </summary>
    Private Shared Function OpenMissionAt(incident As String) As String
        Dim name = NewMission(incident)
        Incident_Date = #12/14/2026 06:00#
        opPeriodHours = 12
        WingID = "NV"
        myDocumentFolder = IO.Path.Combine(IO.Path.GetTempPath(), name)
        IO.Directory.CreateDirectory(myDocumentFolder)
        SQLexecute("INSERT INTO Facilities (facilityName, facilityType, incident) VALUES ('ICP', 'ICP', '" & name & "')")
        Return name
    End Function

    Private Shared Function OpenIAP() As IAP
        Dim f As New IAP
        f.Show()
        f.PeriodSelector.SelectedItem = "12/14/26 06:00 to 12/14/26 18:00"
        f.ICPName.SelectedItem = "ICP"
        Return f
    End Function

    ''' <summary>
    ''' Only a Win32Exception thrown inside the invoked handler, which reflection wraps in
    ''' TargetInvocationException, is ignored; any other failure still fails the test.
    ''' </summary>
    Private Shared Sub Opening(action As Action)
        Try
            action()
        Catch ex As Reflection.TargetInvocationException When TypeOf ex.InnerException Is ComponentModel.Win32Exception
        End Try
    End Sub

    <Fact>
    Public Sub ICS302LeadIsOpenInTheIAPAndClosedInTheCAPF122()
        ' The incident number is 96M plus the tick count mod 100000, which is at most five digits.
        Dim incident = "96M" & (Now.Ticks Mod 100000)
        OpenMissionAt(incident)
        Dim leads As New ICS302 With {.callButton = New Button}
        leads.Show()
        ' "New ..." makes Button1 store a new lead of type Smoke.
        leads.leads.Text = "New ..."
        leads.LeadType.Text = "Smoke"
        Opening(Sub() CallPrivate(leads, "Button1_Click"))
        Dim f = OpenIAP()
        Using w As New DialogWatcher()
            ' Ticking Leads writes a PDF for each open lead, named after the lead's id, with no
            ' messages.
            f.Leads.Checked = True
            Assert.Empty(w.Messages)
        End Using
        Assert.True(IO.File.Exists(BuildTargetPDFfolder("") & "\ICS302L-" & Scalar("SELECT id FROM leads WHERE incident='" & incident & "'") & ".pdf"))
        f.Close()
        ' Giving the lead a closing time and saving it again lets CAPF122 list it in G1 as "Lead
        ' <incident>-1 - Smoke".
        leads.leadClosed.Text = Now.ToString
        CallPrivate(leads, "Button1_Click")
        leads.Close()
        Dim report As New CAPF122
        Using New DialogWatcher(DialogResult.Yes)
            report.Show()
        End Using
        Assert.Contains("Lead " & incident & "-1 - Smoke", report.G1.Text)
        report.Close()
    End Sub

    <Fact>
    Public Sub ICS206PlanPrintsInTheIAPWithoutItsWindowOpenedFirst()
        Dim name = OpenMissionAt("96M0206")
        Dim medical As String = "MED " & name
        SQLexecute("INSERT INTO ICS206Alias (incident, facility, MedName) VALUES ('" & name & "', 'ICP', '" & medical & "')")
        Using plan As New ICS206
            plan.Show()
            plan.medFacilityName.Items.Add(medical)
            plan.medFacilityName.Text = medical
            plan.HosName1.Text = "ST MARY"
            ' Leaving the hospital name stores it for the facility alias before the window is
            ' disposed.
            CallPrivate(plan, "AidName1_LostFocus", plan.HosName1, EventArgs.Empty)
        End Using
        FileNames.Clear()
        Dim f = OpenIAP()
        f.IncludeICS206.Checked = True
        ' Ticking the first medical facility makes Button1 print its ICS206 into the period
        ' folder.
        f.MedFacilities.SetItemChecked(0, True)
        CallPrivate(f, "Button1_Click")
        Dim pdf As New PdfReader(BuildTargetPDFfolder("") & "\ICS206 - " & medical & ".pdf")
        Assert.Equal("ST MARY", pdf.AcroFields.GetField("HosName1"))
        pdf.Close()
        ICS206_Active = False ' set by the IAP's ICS 206 list; the main window's menu waits on it
    End Sub

    <Fact>
    Public Sub ICS208FromTheDemoIsTheICS209SafetyMessage()
        OpenMissionAt("96M0208")
        ' The demo writes the ICS208 safety message, which the ICS209 window is expected to show
        ' in i_33.
        Call New documentSimulator().createICS208()
        Using w As New DialogWatcher(), f As New ICS209
            f.Show()
            f.ICPName.Text = "ICP"
            f.beginningOpPeriod.Text = "12/14/26 06:00 to 12/14/26 18:00"
            Assert.StartsWith("Educate everyone", f.i_33.Text)
        End Using
    End Sub
End Class
