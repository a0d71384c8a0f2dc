' Backs a form of assignment boxes, each filled from a drop-down list of incident members.
' Clicking a box moves its tab's combo box over it and shows it; when the combo loses focus, its
' text is written back to the box kept in lastObject, so a click must always come before the
' matching LostFocus. Load seeds the six combo lists with a blank entry plus member names from
' ICS211 and picks the second operational period.
Imports NewToolbox.Module1
Partial Public Class AssignmentList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Now() is evaluated once, when the form instance is built.
    ''' </summary>
    Public thisEventTime As Date = Now()

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Shared by every assignment box; sender is the clicked box.
    ''' </summary>
    Private Sub TextBox3_Click(sender As Object, e As EventArgs) Handles IC.Click, UC2.Click, UC1.Click, LO.Click, PIO.Click, SO.Click, ICD.Click, _
        AOBD.Click, AOBD1.Click, AODB2.Click, AR1.Click, AR2.Click, AR3.Click, AR4.Click, AR5.Click, AR6.Click, CCU.Click, CU.Click, DFASC.Click, DG1.Click, DG10.Click, DG11.Click, DG12.Click, DG13.Click, DG14.Click, DG15.Click, DG2.Click, DG3.Click, DG4.Click, DG5.Click, DG6.Click, DG7.Click, DG8.Click, DG9.Click, DLSC.Click, DMU.Click, DOBD2.Click, DOBD3.Click, DODB1.Click, DOSC.Click, DPSC.Click, DU.Click, FASC.Click, LSC.Click, OBD1.Click, OBD3.Click, ODB2.Click, OSC.Click, OSCP1.Click, PSC.Click, PU.Click, RU.Click, SB1DIR.Click, SB1FU.Click, SB1GU.Click, SB1SU.Click, SB2COM.Click, SB2DIR.Click, SB2FU.Click, SB2MU.Click, STGM.Click, SU.Click, TS1.Click, TS2.Click, TS3.Click, TS4.Click, TU.Click
        ' Each tab has its own pick list; the one on the clicked box's tab is used.
        Dim pList As ComboBox = CType(sender, Control).Parent.Controls.OfType(Of ComboBox)().First()
        ' Remembered so pList_LostFocus knows which box receives the chosen text.
        lastObject = sender
        pList.Top = sender.top
        pList.Left = sender.left
        ' A blank box skips the search, since every list already starts with "" at index 0.
        If sender.text <> "" Then
            Dim found As Boolean = False
            ' Starts at 1 because index 0 is the blank entry Load adds.
            For i As Integer = 1 To pList.Items.Count - 1
                If pList.Items(i) = sender.text Then
                    found = True
                    Exit For
                End If
            Next
            ' A typed name not in the list is added to all six lists so every tab can offer it;
            ' the local list is one of them, so it gains the item too.
            If Not found Then
                Me.pList.Items.Add(sender.text)
                pList1.Items.Add(sender.text)
                pList2.Items.Add(sender.text)
                pList3.Items.Add(sender.text)
                pList4.Items.Add(sender.text)
                pList5.Items.Add(sender.text)
            End If
        End If
        pList.Text = sender.text
        ' Sending the box back leaves the combo, now at the same position, drawn on top of it.
        sender.sendtoback()
        pList.Visible = True
        pList.Focus()
    End Sub

    Private Sub pList_LostFocus(sender As Object, e As EventArgs) Handles pList.LostFocus, pList1.LostFocus, pList2.LostFocus, pList3.LostFocus, pList4.LostFocus, pList5.LostFocus
        ' Works for whichever of the six lists lost focus.
        Dim pList As ComboBox = sender
        lastObject.Text = pList.Text
        If pList.Text <> "" And False Then
            pList.Items.Remove(pList.Text)
            pList1.Items.Remove(pList.Text)
            pList2.Items.Remove(pList.Text)
            pList3.Items.Remove(pList.Text)
            pList4.Items.Remove(pList.Text)
            pList5.Items.Remove(pList.Text)
        End If
        ' Hiding the combo uncovers the box again.
        pList.Visible = False
    End Sub

    ''' <summary>
    ''' Blanks every assignment box and section label but leaves the pick lists and their items
    ''' unchanged.
    ''' </summary>
    Public Sub clearList()
        IC.Text = ""
        UC1.Text = ""
        UC2.Text = ""
        ICD.Text = ""
        SO.Text = ""
        PIO.Text = ""
        LO.Text = ""
        AR1.Text = ""
        AR2.Text = ""
        AR3.Text = ""
        AR4.Text = ""
        AR5.Text = ""
        AR6.Text = ""
        PSC.Text = ""
        DPSC.Text = ""
        RU.Text = ""
        SU.Text = ""
        DU.Text = ""
        DMU.Text = ""
        TS1.Text = ""
        TS2.Text = ""
        TS3.Text = ""
        TS4.Text = ""
        LSC.Text = ""
        DLSC.Text = ""
        SB1label.Text = ""
        SB1DIR.Text = ""
        SB1SU.Text = ""
        SB1FU.Text = ""
        SB1GU.Text = ""
        SB2label.Text = ""
        SB2DIR.Text = ""
        SB2COM.Text = ""
        SB2MU.Text = ""
        SB2FU.Text = ""
        OSC.Text = ""
        DOSC.Text = ""
        OSCP1.Text = ""
        STGM.Text = ""
        OPB1label.Text = ""
        OBD1.Text = ""
        DODB1.Text = ""
        DG1.Text = ""
        DG2.Text = ""
        DG3.Text = ""
        DG4.Text = ""
        DG5.Text = ""
        OPB2label.Text = ""
        ODB2.Text = ""
        DOBD2.Text = ""
        DG6.Text = ""
        DG7.Text = ""
        DG8.Text = ""
        DG9.Text = ""
        DG10.Text = ""
        OPB3label.Text = ""
        OBD3.Text = ""
        DOBD3.Text = ""
        DG11.Text = ""
        DG12.Text = ""
        DG13.Text = ""
        DG14.Text = ""
        DG15.Text = ""
        AOBD.Text = ""
        AOBD1.Text = ""
        AODB2.Text = ""
        FASC.Text = ""
        DFASC.Text = ""
        TU.Text = ""
        PU.Text = ""
        CCU.Text = ""
        CU.Text = ""

    End Sub
    Private Sub AssignmentList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim w As New waitForm
        w.Label1.Text = "Please wait while the form is initialized..."
        w.ProgressBar1.Visible = False
        w.Button1.Visible = False
        w.Height = 50
        ' DoEvents lets the wait form paint before the slow queries start.
        w.Show()
        Application.DoEvents()
        Dim x As Integer
        Dim I As DataSet
        Dim rs As DataRow
        ' Each list is cleared and given a blank first item, the empty choice the click handler's
        ' search skips.
        pList.Items.Clear()
        pList.Items.Add("")
        pList1.Items.Clear()
        pList1.Items.Add("")
        pList2.Items.Clear()
        pList2.Items.Add("")
        pList3.Items.Clear()
        pList3.Items.Add("")
        pList4.Items.Clear()
        pList4.Items.Add("")
        pList5.Items.Clear()
        pList5.Items.Add("")


        ' Builds a lookup from uppercased member name to CAPID; any row whose Add throws is
        ' skipped silently.
        I = SQLquery("SELECT capid, name FROM ICS211 where incidentDate='" & MYSQLdate(Incident_Date) & "' AND incident='" & fixTic(myMissionName) & "'")
        If Not dataEOF(I) Then
            For Each rs In I.Tables(0).Rows
                Try
                    mbrCAPIDs.Add(UCase(rs.Item("Name")), rs.Item("capid"))
                Catch ex As Exception
                End Try
            Next
        End If
        FillPeriodSelector(PeriodSelector)
        PeriodSelector.SelectedIndex = 1
        Application.DoEvents()
        ' The period start is the text before " to": for "A to B", InStr gives 2 and Mid returns
        ' "A". Without " to", x is 0, Mid gets length -1 and throws, so getDuties is skipped and
        ' currentOperiod keeps its old value.
        x = InStr(PeriodSelector.Text, " to")
        Try
            getDuties(Mid(PeriodSelector.Text, 1, x - 1))
            currentOperiod = Mid(PeriodSelector.Text, 1, x - 1)
        Catch ex As Exception

        End Try
        DateAdd(DateInterval.Hour, perOffset, CDate(currentOperiod))
        ' Keyed by CAPID, so a second row with the same CAPID makes Add throw and that row's name
        ' is left out of every list.
        Dim members As New Hashtable

        I = SQLquery("SELECT name, capid FROM ICS211 WHERE incidentDate='" & MYSQLdate(Incident_Date) & "' AND incident='" & fixTic(myMissionName) & "' GROUP BY name, capid ORDER by name")
        If Not dataEOF(I) Then
            For Each rs In I.Tables(0).Rows
                Try
                    members.Add(rs.Item("capid"), "1")
                    pList.Items.Add(rs.Item("name"))
                    pList1.Items.Add(rs.Item("name"))
                    pList2.Items.Add(rs.Item("name"))
                    pList3.Items.Add(rs.Item("name"))
                    pList4.Items.Add(rs.Item("name"))
                    pList5.Items.Add(rs.Item("name"))
                Catch ex As Exception
                End Try
            Next
        End If
        FillFacilities(ICPname)
        ' Setting the index to -1 first makes the change back to 1 raise SelectedIndexChanged.
        ' Setting it to 1 again while it is already 1 would raise no event.
        PeriodSelector.SelectedIndex = -1
        PeriodSelector.SelectedIndex = 1

        ' Closes the wait form once the period change has run.
        w.Dispose()

    End Sub
End Class
