' Prepares a target-request form for the current mission and resets its inputs. On load it fills
' the mission list, creates or reuses the shared Google Earth interaction object, clears its
' temporary places, sets up geDataTable's columns, then calls clearForm and the fill routines.
' Each fill routine clears its list, adds the query rows and ends with a "New ..." entry.
' fillTargetNames filters by MissionNumber.Text, so it must run after the mission selection step.
' clearForm blanks the entry fields or restores the last* values.
Partial Public Class TargetRequest
    Inherits System.Windows.Forms.Form

    Private Sub TargetRequest_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ds As DataSet = Nothing
        Dim dr As DataRow = Nothing
        Dim wait As New waitForm
        wait.Label1.Text = "Please wait while we initialize all the objects. It may take a minute or so..."
        wait.Show()
        targetFID.Text = ""
        ' The mission name goes through fixTic before being quoted into the query, and each
        ' incident is upper-cased as it is added.
        ds = SQLquery("SELECT incident FROM IncidentComplex WHERE name='" & fixTic(myMissionName) & "' order by incident")
        If Not dataEOF(ds) Then
            For Each dr In ds.Tables(0).Rows
                MissionNumber.Items.Add(UCase(dr!incident))
            Next
        End If
        If MissionNumber.Items.Count = 1 Then
            MissionNumber.SelectedIndex = 0
        End If
        ' If construction throws, DoEvents lets pending window messages run and construction is
        ' tried once more. A second failure escapes from Load.
        Try
            If ge Is Nothing Then ge = New GE_Interaction.GE_Interaction()
        Catch ex As Exception
            Application.DoEvents()
            ge = New GE_Interaction.GE_Interaction()
        End Try
        ' Clears temporary places left in Google Earth so this session starts empty.
        ge.DeleteAllTempPlaces()
        geDataTable.Columns.Add("Mission")
        geDataTable.Columns.Add("Type")
        geDataTable.Columns.Add("Feature")
        geDataTable.Columns.Add("target")
        ge.Snip_Delay = 200
        geRunning = True
        clearForm()
        Button1.Enabled = False
        fillTargetNames()
        fillCustomers()
        fillObjectiveTemplates("Photo")
        ds = SQLquery("SELECT ident FROM CHARTS ORDER BY ident")
        For Each dr In ds.Tables(0).Rows
            GridChart.Items.Add(dr!ident)
        Next
        ' The timer starts only after every list has been filled.
        Timer1.Enabled = True
        ' The wait form is closed before the modal prompt so it does not stay on screen behind it.
        wait.Dispose()
        Dim msg As New myMessageBox
        msg.Label1.Text = "Please uncheck 'Terrain' on Google Earth's Sidebar Layers options."
        msg.Top = 100
        msg.Left = 100
        msg.TopMost = True
        msg.Button1.Text = "Continue ..."
        msg.Text = "TARGET PREPARATION"
        msg.ShowDialog()
        msg.Dispose()
        Me.BringToFront()
        ' outputSheet restarts on each load as a CSV header of fourteen column names ending in
        ' CRLF.
        outputSheet = "NAME,AIR/GND,TYPE,ADDRESS,CITY,STATE,CUSTOMER,PRIORITY,LATITUDE,LONGITUDE,SECTOR,OBJECTIVE,ACCURACY,DESIRED" & vbCrLf
    End Sub


    Public Sub fillTargetNames()
        ' populate the targetName ComboBox
        Dim ds As DataSet = Nothing
        Dim dr As DataRow = Nothing
        TargetSelector.Items.Clear()
        ds = SQLquery("SELECT targetName FROM Targets WHERE incident='" & fixTic(MissionNumber.Text) & "' ORDER BY targetName")
        If Not dataEOF(ds) Then
            For Each dr In ds.Tables(0).Rows
                TargetSelector.Items.Add(dr!targetName)
            Next
        End If
        ' "New ..." is added after the loop, so it is the last item even when the query returns no
        ' rows.
        TargetSelector.Items.Add("New ...")
        deliverySelector.Items.Clear()
        ' Only instructions with a non-null title for the same mission are listed.
        ds = SQLquery("SELECT title FROM Instructions WHERE title IS NOT NULL AND incident='" & fixTic(MissionNumber.Text) & "'   ORDER BY title")
        If Not dataEOF(ds) Then
            For Each dr In ds.Tables(0).Rows
                deliverySelector.Items.Add(dr!title)
            Next
        End If
        deliverySelector.Items.Add("New ...")
    End Sub
    Public Sub fillObjectiveTemplates(type As String)
        objectiveSelector.Items.Clear()
        ' The resource is fixed to 'Air' and only the type varies; Load passes "Photo".
        Dim ds As DataSet = SQLquery("Select title FROM targetTemplate WHERE resource='Air' AND (type='" & type & "') ORDER BY title")
        Dim dr As DataRow
        If Not dataEOF(ds) Then
            For Each dr In ds.Tables(0).Rows
                objectiveSelector.Items.Add(dr!title)
            Next
        End If
        objectiveSelector.Items.Add("New ...")
    End Sub
    Public Sub fillCustomers()
        Customerselector.Items.Clear()
        ' GROUP BY lists each non-null org once.
        Dim ds As DataSet = SQLquery("SELECT org FROM Customers WHERE org IS NOT NULL group by org ORDER BY org")
        Dim dr As DataRow
        If Not dataEOF(ds) Then
            For Each dr In ds.Tables(0).Rows
                Customerselector.Items.Add(dr!Org)
            Next
        End If
        Customerselector.Items.Add("New ...")
    End Sub

    ''' <summary>
    ''' Resets the entry fields. Contact, email, phone, priority and customer fall back to the last*
    ''' values, and Received gets the current time, for example 03/07/2024 14:05.
    ''' </summary>
    Public Sub clearForm()
        AirResource.Checked = True
        Priority.SelectedIndex = -1

        Customerselector.SelectedIndex = -1
        Contact.Text = lastContact
        eMail.Text = lastEmail
        Phone.Text = lastPone
        Received.Text = Format(Now, "MM/dd/yyyy HH:mm")
        Desired.Text = ""
        Photo.Checked = True
        Priority.SelectedIndex = -1
        Desired.Text = ""
        latDegrees.Text = ""
        latMinutes.Text = ""
        longDegrees.Text = ""
        longMinutes.Text = ""
        Address.Text = ""
        City.Text = ""
        State.Text = ""
        zip.Text = ""
        fullAddressVal.Text = ""
        Priority.Text = lastPriority
        deliverySelector.SelectedIndex = -1
        Deliveryinstructions.Text = ""
        accuracy.SelectedIndex = -1
        Sector.Text = ""
        Desired.Text = ""
        targetFID.Text = ""
        ' The customer is restored only when lastCustomer is not empty.
        If lastCustomer <> "" Then Customerselector.Text = lastCustomer
        Deliveryinstructions.Text = ""
        ' Calls the selection handler directly with Nothing arguments, but only if the selector
        ' still shows text after its index was reset.
        If deliverySelector.Text <> "" Then deliverySelector_SelectedIndexChanged(Nothing, Nothing)
        objective.Text = ""
        coordinates.Text = ""
    End Sub

End Class
