' Lists the current wing's vehicles or aircraft, and opens a detail dialog so the user can edit
' the selected one. The form's caption picks the mode: "Vehicle License Selector" uses the
' vehicles table, and any other caption uses the aircraft table. On load, the list box is filled
' with the wing's licenses or tail numbers. Picking an entry builds a vehicleDetail or
' aircraftDetails dialog and fills it from the matching row. If the dialog returns OK, the entered
' values are assembled into an INSERT when no row was found, or an UPDATE of the loaded row
' otherwise, and the statement is passed to SQLexecute. The load handler and the selection handler
' each test the caption on their own, so it must be set before the form loads and stay the same
' while it is open.
Imports MySql.Data.MySqlClient
''' <summary>
''' Has no fields of its own. All state lives in the Licenses list box, in wingID, and in the local
''' variables of the selection handler.
''' </summary>
Public Class vehicleselect

    ''' <summary>
    ''' Clears Licenses before refilling it, so entries never pile up when the form loads again. The
    ''' query keys on the trimmed wing ID and sorts ascending, so the list reads in license or tail
    ''' order. When dataEOF reports no rows, the list stays empty.
    ''' </summary>
    Private Sub vehicleselect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Licenses.Items.Clear()
        ' The exact caption text is the only switch between the two modes. Any other caption,
        ' including an empty one, goes to the aircraft branch here and in the selection handler.
        If Text = "Vehicle License Selector" Then
            ' Trim strips surrounding spaces from wingID before escaping, so a padded ID still
            ' matches the wing column. Only the license column is fetched because the list shows
            ' nothing else.
            Dim rs As DataSet = SQLquery("SELECT license FROM vehicles WHERE wing='" & MySqlHelper.EscapeString(Trim(wingID)) & "' ORDER BY license")
            If Not dataEOF(rs) Then

                ' Each row adds its license value unchanged, so a license stored twice for the
                ' wing would appear twice in the list.
                For Each rw As DataRow In rs.Tables(0).Rows()
                    Licenses.Items.Add(rw("license"))

                Next

            End If
        Else
            ' Same pattern for aircraft, listing the wing's tail numbers. The selection handler
            ' later looks the aircraft up again by this tail text.
            Dim rs As DataSet = SQLquery("SELECT tail FROM aircraft WHERE wing='" & MySqlHelper.EscapeString(Trim(wingID)) & "' ORDER BY tail")
            If Not dataEOF(rs) Then
                For Each rw As DataRow In rs.Tables(0).Rows()
                    Licenses.Items.Add(rw("tail"))
                Next
            End If
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the detail dialog for the chosen entry and writes the edited values back to the table.
    ''' SelectedIndex is -1 when nothing is selected, so such change events fall through and do
    ''' nothing.
    ''' </summary>
    Private Sub Licenses_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Licenses.SelectedIndexChanged
        If Not Licenses.SelectedIndex = -1 Then
            Dim rs As DataSet
            Dim rw As DataRow
            Dim i As Integer
            ' recordNum stays 0 unless a vehicle row is found. After the dialog closes, 0 is taken
            ' to mean a new vehicle, which selects INSERT over UPDATE.
            Dim recordNum As Integer = 0
            ' cols and vals build the INSERT column list and value list in step: each column
            ' appended to cols must get exactly one value appended to vals, in the same order.
            ' localCol builds the SET list of an UPDATE.
            Dim cols, vals, localCol As String

            If Text = "Vehicle License Selector" Then

                ' A fresh vehicleDetail is created for each selection, so any control not set
                ' below keeps the dialog's starting state rather than a value from a previously
                ' shown vehicle.
                Dim vehicleFrm As New vehicleDetail
                vehicleFrm.license.Text = Licenses.Text

                ' expire starts at the default Date value. It is replaced only by a non-null
                ' stored expiration later than that default. Without a stored expiration it keeps
                ' the default, and that is the value MYSQLdate receives if approval is saved.
                Dim expire As Date
                ' The row is looked up by the exact list text, without the wing filter used to
                ' fill the list. If several rows share the license, only the first row returned is
                ' used.
                rs = SQLquery("SELECT * FROM vehicles WHERE license='" & MySqlHelper.EscapeString(Licenses.Text) & "'")
                If Not dataEOF(rs) Then
                    ' Every field comes from the first row. If no row matched, the dialog opens
                    ' with only the license filled in and recordNum still at 0.
                    With rs.Tables(0).Rows(0)
                        ' The expiration is read only when checkNull returns False, and CDate
                        ' turns it into a Date before comparing it with expire.
                        If checkNull(.Item("expiration")) = False Then
                            If CDate(.Item("expiration")) > expire Then expire = .Item("expiration")
                        End If

                        ' recordNumber is read without a null check. It later identifies the row
                        ' in the WHERE clause of the UPDATE, independently of the license text.
                        recordNum = .Item("recordNumber")

                        ' Each optional text column is copied only when checkNull returns False;
                        ' otherwise the control is set to an empty string. The same pattern
                        ' repeats for model, color, callSign, seats and roof.
                        If checkNull(.Item("make")) = False Then
                            vehicleFrm.vMake.Text = .Item("make")
                        Else
                            vehicleFrm.vMake.Text = ""
                        End If

                        If checkNull(.Item("model")) = False Then
                            vehicleFrm.vModel.Text = .Item("model")
                        Else
                            vehicleFrm.vModel.Text = ""
                        End If

                        If checkNull(.Item("color")) = False Then
                            vehicleFrm.colors.Text = .Item("color")
                        Else
                            vehicleFrm.colors.Text = ""
                        End If

                        If checkNull(.Item("callSign")) = False Then
                            vehicleFrm.callSign.Text = .Item("callSign")
                        Else
                            vehicleFrm.callSign.Text = ""
                        End If

                        If checkNull(.Item("seats")) = False Then
                            vehicleFrm.seats.Text = .Item("seats")
                        Else
                            vehicleFrm.seats.Text = ""
                        End If

                        If checkNull(.Item("roof")) = False Then
                            vehicleFrm.roof.Text = .Item("roof")
                        Else
                            vehicleFrm.roof.Text = ""
                        End If

                        ' Flag columns are compared with 0, so any non-zero stored value checks
                        ' the box. These columns are read without checkNull.
                        If .Item("cap") <> 0 Then vehicleFrm.CAP.Checked = True Else vehicleFrm.CAP.Checked = False
                        If .Item("Fa") <> 0 Then vehicleFrm.fa.Checked = True Else vehicleFrm.fa.Checked = False
                        If .Item("Fext") <> 0 Then vehicleFrm.FEx.Checked = True Else vehicleFrm.FEx.Checked = False
                        ' This line only ever sets SAR to True. When the flag is 0, the box keeps
                        ' whatever state the new dialog starts with.
                        If .Item("sar") <> 0 Then vehicleFrm.SAR.Checked = True
                        If .Item("vhf") <> 0 Then vehicleFrm.VHF.Checked = True Else vehicleFrm.VHF.Checked = False
                        If .Item("df") <> 0 Then vehicleFrm.DF.Checked = True Else vehicleFrm.DF.Checked = False
                        If .Item("corporate") <> 0 Then vehicleFrm.corp.Checked = True Else vehicleFrm.corp.Checked = False


                        ' The stored type is compared with each item of the dialog's type list,
                        ' and the first equal item is selected. If none matches, SelectedIndex
                        ' stays -1. On save, an empty type then blocks an INSERT, while an UPDATE
                        ' leaves the stored type unchanged.
                        vehicleFrm.vType.SelectedIndex = -1
                        For i = 0 To vehicleFrm.vType.Items.Count - 1
                            If .Item("type") = vehicleFrm.vType.Items(i) Then
                                vehicleFrm.vType.SelectedIndex = i
                                Exit For
                            End If
                        Next

                        ' Approval is derived rather than copied. Corporate vehicles always show
                        ' as approved. Others show as approved only when the approved flag is
                        ' non-zero and a non-null expiration lies after Now(). Example: approved=1
                        ' with an expiration already past leaves the box unchecked, so an
                        ' unchanged save writes approved=FALSE.
                        vehicleFrm.Aprv.Checked = False
                        If .Item("corporate") <> 0 Then
                            vehicleFrm.Aprv.Checked = True
                        ElseIf .Item("approved") <> 0 Then
                            If checkNull(.Item("expiration")) = False Then
                                ' Now() includes the time of day. A date-only expiration equal to
                                ' today reads as midnight, so it is already before Now() and does
                                ' not count as approved.
                                If .Item("expiration") > Now() Then
                                    vehicleFrm.Aprv.Checked = True
                                End If
                            End If
                        End If

                    End With

                End If

                ' Only an OK result saves anything; vbOK and DialogResult.OK share the value 1.
                ' Any other result discards the dialog's edits and leaves the database untouched.
                If vehicleFrm.ShowDialog = vbOK Then
                    ' A recordNum of 0 means no row was found for the license, so a new row is
                    ' inserted instead of updated.
                    If recordNum = 0 Then
                        ' License, type and wing always go into the INSERT. The wing value is the
                        ' trimmed current wingID, so the new vehicle appears the next time this
                        ' wing's list is loaded.
                        cols = "License"
                        vals = "'" & MySqlHelper.EscapeString(vehicleFrm.license.Text) & "'"

                        cols = cols & ", type"
                        vals = vals & ", '" & MySqlHelper.EscapeString(vehicleFrm.vType.Text) & "'"

                        cols = cols & ", wing"
                        vals = vals & ", '" & MySqlHelper.EscapeString(Trim(wingID)) & "'"

                        ' Seats are added only when IsNumeric accepts the text, placed as a quoted
                        ' literal. Otherwise the column is left out and receives the table's
                        ' default.
                        If IsNumeric(vehicleFrm.seats.Text) Then
                            cols = cols & ", seats"
                            vals = vals & ", '" & vehicleFrm.seats.Text & "'"
                        End If

                        ' The corporate flag is always written, as TRUE or FALSE, so it never
                        ' relies on a column default.
                        If vehicleFrm.corp.Checked Then
                            cols = cols & ", corporate"
                            vals = vals & ", TRUE"
                        Else
                            cols = cols & ", corporate"
                            vals = vals & ", FALSE"
                        End If

                        ' Optional text columns are added only when the box is non-empty, so a
                        ' blank entry leaves the column at its default instead of storing an empty
                        ' string.
                        If vehicleFrm.callSign.Text <> "" Then
                            cols = cols & ", callsign"
                            vals = vals & ", '" & MySqlHelper.EscapeString(vehicleFrm.callSign.Text) & "'"
                        End If

                        If vehicleFrm.vMake.Text <> "" Then
                            cols = cols & ", make"
                            vals = vals & ", '" & MySqlHelper.EscapeString(vehicleFrm.vMake.Text) & "'"
                        End If

                        If vehicleFrm.vModel.Text <> "" Then
                            cols = cols & ", model"
                            vals = vals & ", '" & MySqlHelper.EscapeString(vehicleFrm.vModel.Text) & "'"
                        End If

                        If vehicleFrm.colors.Text <> "" Then
                            cols = cols & ", color"
                            vals = vals & ", '" & MySqlHelper.EscapeString(vehicleFrm.colors.Text) & "'"
                        End If

                        If vehicleFrm.roof.Text <> "" Then
                            cols = cols & ", roof"
                            vals = vals & ", '" & MySqlHelper.EscapeString(vehicleFrm.roof.Text) & "'"
                        End If

                        ' Approval writes approved and expiration together. The expiration is the
                        ' value read from the stored row, not anything typed in the dialog. For a
                        ' new vehicle with no row, it is the default Date value.
                        If vehicleFrm.Aprv.Checked Then
                            cols = cols & ", approved, expiration"
                            vals = vals & ", TRUE, '" & MYSQLdate(expire) & "'"
                        End If

                        ' The six equipment flags fa, fExt, cap, sar, vhf and df are always
                        ' written, TRUE when the box is checked and FALSE otherwise.
                        If vehicleFrm.fa.Checked Then
                            cols = cols & ", fa"
                            vals = vals & ", TRUE"
                        Else
                            cols = cols & ", fa"
                            vals = vals & ", FALSE"
                        End If
                        If vehicleFrm.FEx.Checked Then
                            cols = cols & ", fExt"
                            vals = vals & ", TRUE"
                        Else
                            cols = cols & ", fExt"
                            vals = vals & ", FALSE"
                        End If

                        If vehicleFrm.CAP.Checked Then
                            cols = cols & ", cap"
                            vals = vals & ", TRUE"
                        Else
                            cols = cols & ", cap"
                            vals = vals & ", FALSE"
                        End If

                        If vehicleFrm.SAR.Checked Then
                            cols = cols & ", sar"
                            vals = vals & ", TRUE"
                        Else
                            cols = cols & ", sar"
                            vals = vals & ", FALSE"
                        End If

                        If vehicleFrm.VHF.Checked Then
                            cols = cols & ", vhf"
                            vals = vals & ", TRUE"
                        Else
                            cols = cols & ", vhf"
                            vals = vals & ", FALSE"
                        End If

                        If vehicleFrm.DF.Checked Then
                            cols = cols & ", df"
                            vals = vals & ", TRUE"
                        Else
                            cols = cols & ", df"
                            vals = vals & ", FALSE"
                        End If

                        ' The check runs after the lists are built and only on this insert path.
                        ' An empty type text or an empty license shows the message and leaves the
                        ' method, so nothing is inserted.
                        If vehicleFrm.vType.Text = "" Or vehicleFrm.license.Text = "" Then
                            MsgBox("You must include the vehicle license and model. No changes were made to the vehicle database.")
                            Exit Sub
                        End If
                        ' The two lists are joined into one statement. Columns and values line up
                        ' because every step above appended to both in the same order.
                        SQLexecute("INSERT INTO vehicles (" & cols & ") VALUES (" & vals & ")")
                    Else
                        ' The license is always rewritten from the dialog, so a changed license
                        ' value renames the row that recordNumber identifies.
                        localCol = "license='" & MySqlHelper.EscapeString(vehicleFrm.license.Text) & "'"

                        ' Type is set only when non-empty, so an unmatched or blank type keeps the
                        ' stored value. The text fields below are set to NULL when blank instead.
                        If vehicleFrm.vType.Text <> "" Then
                            localCol = localCol & ", type='" & MySqlHelper.EscapeString(vehicleFrm.vType.Text) & "'"
                        End If

                        If vehicleFrm.vMake.Text <> "" Then
                            localCol = localCol & ", make='" & MySqlHelper.EscapeString(vehicleFrm.vMake.Text) & "'"
                        Else
                            localCol = localCol & ", make=NULL"
                        End If

                        If vehicleFrm.vModel.Text <> "" Then
                            localCol = localCol & ", model='" & MySqlHelper.EscapeString(vehicleFrm.vModel.Text) & "'"
                        Else
                            localCol = localCol & ", model=NULL"
                        End If

                        ' Seats become NULL whenever the text is not numeric, which includes an
                        ' empty box. Numeric text goes in as a quoted literal without escaping,
                        ' relying on the IsNumeric check.
                        If IsNumeric(vehicleFrm.seats.Text) Then
                            localCol = localCol & ", seats='" & vehicleFrm.seats.Text & "'"
                        Else
                            localCol = localCol & ", seats=NULL"
                        End If

                        If vehicleFrm.roof.Text <> "" Then
                            localCol = localCol & ", roof='" & MySqlHelper.EscapeString(vehicleFrm.roof.Text) & "'"
                        Else
                            localCol = localCol & ", roof=NULL"
                        End If

                        If vehicleFrm.colors.Text <> "" Then
                            localCol = localCol & ", color='" & MySqlHelper.EscapeString(vehicleFrm.colors.Text) & "'"
                        Else
                            localCol = localCol & ", color=NULL"
                        End If

                        If vehicleFrm.callSign.Text <> "" Then
                            localCol = localCol & ", callSign='" & MySqlHelper.EscapeString(vehicleFrm.callSign.Text) & "'"
                        Else
                            localCol = localCol & ", callSign=NULL"
                        End If

                        ' All seven boolean columns are written on every update, so an unchecked
                        ' box always stores FALSE.
                        If vehicleFrm.corp.Checked Then
                            localCol = localCol & ", corporate=TRUE"
                        Else
                            localCol = localCol & ", corporate=FALSE"
                        End If

                        If vehicleFrm.fa.Checked Then
                            localCol = localCol & ", fa=TRUE"
                        Else
                            localCol = localCol & ", fa=FALSE"
                        End If
                        If vehicleFrm.FEx.Checked Then
                            localCol = localCol & ", fExt=TRUE"
                        Else
                            localCol = localCol & ", fExt=FALSE"
                        End If

                        If vehicleFrm.CAP.Checked Then
                            localCol = localCol & ", cap=TRUE"
                        Else
                            localCol = localCol & ", cap=FALSE"
                        End If

                        If vehicleFrm.SAR.Checked Then
                            localCol = localCol & ", sar=TRUE"
                        Else
                            localCol = localCol & ", sar=FALSE"
                        End If

                        If vehicleFrm.VHF.Checked Then
                            localCol = localCol & ", vhf=TRUE"
                        Else
                            localCol = localCol & ", vhf=FALSE"
                        End If

                        If vehicleFrm.DF.Checked Then
                            localCol = localCol & ", df=TRUE"
                        Else
                            localCol = localCol & ", df=FALSE"
                        End If

                        ' When approval is unchecked, approved is cleared and the stored
                        ' expiration is left as it is.
                        If vehicleFrm.Aprv.Checked Then
                            localCol = localCol & ", approved=TRUE, expiration='" & MYSQLdate(expire) & "'"
                        Else
                            localCol = localCol & ", approved=FALSE"
                        End If
                        ' recordNumber, not license, selects the row, so the update reaches the
                        ' row that was loaded even when the license text was changed in the
                        ' dialog.
                        SQLexecute("UPDATE vehicles SET " & localCol & " WHERE recordNumber=" & recordNum)
                    End If

                End If
            Else
                ' The aircraft dialog is reset before stored values are applied. Text fields are
                ' emptied and the corporate box unchecked, so a null column shows as blank. Burn
                ' is not reset and is only set when its stored value is non-null.
                Dim acftFrm As New aircraftDetails
                ' tail stays Nothing unless a stored row is found. In VB a Nothing string compares
                ' equal to "", and that comparison later selects INSERT over UPDATE.
                Dim tail As String
                acftFrm.tail.Text = Licenses.Text
                acftFrm.seats.Text = ""
                acftFrm.homeBase.Text = ""
                acftFrm.corp.Checked = False
                acftFrm.CAPFLT.Text = ""
                acftFrm.cruise.Text = ""
                acftFrm.range.Text = ""
                acftFrm.colors.Text = ""

                ' ClearSelected removes item selection in the equipment list but does not change
                ' check states. Checks therefore start from the new dialog's own state and are
                ' only added below.
                acftFrm.ACequipment.ClearSelected()
                ' The model list is rebuilt from acfGrp, ordered by aircraftType, before the
                ' stored type is matched, because the matching loop searches these items.
                acftFrm.model.Items.Clear()
                rs = SQLquery("SELECT aircraftType FROM acfGrp ORDER BY aircraftType")
                If Not dataEOF(rs) Then

                    For Each rw In rs.Tables(0).Rows()
                        acftFrm.model.Items.Add(rw.Item("aircraftType"))

                    Next
                End If
                ' The aircraft is looked up by the selected tail, again without a wing filter.
                ' Only the first matching row is used.
                rs = SQLquery("SELECT * FROM aircraft WHERE tail='" & MySqlHelper.EscapeString(Licenses.Text) & "'")
                If Not dataEOF(rs) Then
                    rw = rs.Tables(0).Rows(0)
                    ' The stored tail decides between INSERT and UPDATE after the dialog closes.
                    tail = rw.Item("tail")

                    ' A null type leaves the model selection as it is. A non-null type that
                    ' matches no acfGrp entry does the same, and the model text then comes from
                    ' whatever the dialog holds.
                    If checkNull(rw.Item("type")) = False Then
                        For i = 0 To acftFrm.model.Items.Count - 1
                            If acftFrm.model.Items(i) = rw.Item("type") Then
                                acftFrm.model.SelectedIndex = i
                                Exit For
                            End If
                        Next
                    End If

                    If checkNull(rw.Item("homebase")) = False Then
                        acftFrm.homeBase.Text = rw.Item("homebase")
                    End If

                    If checkNull(rw.Item("seats")) = False Then
                        acftFrm.seats.Text = rw.Item("seats")
                    End If

                    If checkNull(rw.Item("burn")) = False Then acftFrm.Burn.Text = rw.Item("burn")

                    If checkNull(rw.Item("capflight")) = False Then
                        acftFrm.CAPFLT.Text = rw.Item("capflight")
                    End If

                    If checkNull(rw.Item("cruise")) = False Then
                        acftFrm.cruise.Text = rw.Item("cruise")
                    End If

                    ' range_hr goes through Format with the pattern HH:mm, so the box shows hours
                    ' and minutes. On save, the text is written back only if IsDate accepts it.
                    If checkNull(rw.Item("range_hr")) = False Then
                        acftFrm.range.Text = Format(rw.Item("range_hr"), "HH:mm")
                    End If

                    If checkNull(rw.Item("color")) = False Then
                        acftFrm.colors.Text = rw.Item("color")
                    End If

                    ' Each equipment flag has a fixed position in ACequipment, 0 through 18, in
                    ' the same order the save loops use. The list must hold at least 19 items, or
                    ' SetItemChecked throws for the missing index. A flag of 0 leaves the item as
                    ' it started rather than unchecking it.
                    If rw.Item("cap_radio") <> 0 Then
                        acftFrm.ACequipment.SetItemChecked(0, True)
                    End If
                    If rw.Item("police_radio") <> 0 Then
                        acftFrm.ACequipment.SetItemChecked(1, True)
                    End If
                    If rw.Item("vor") <> 0 Then
                        acftFrm.ACequipment.SetItemChecked(2, True)
                    End If
                    If rw.Item("adf") <> 0 Then
                        acftFrm.ACequipment.SetItemChecked(3, True)
                    End If
                    If rw.Item("elt") <> 0 Then
                        acftFrm.ACequipment.SetItemChecked(4, True)
                    End If
                    If rw.Item("night") <> 0 Then
                        acftFrm.ACequipment.SetItemChecked(5, True)
                    End If
                    If rw.Item("instrument") <> 0 Then
                        acftFrm.ACequipment.SetItemChecked(6, True)
                    End If
                    If rw.Item("Fire_ext") <> 0 Then
                        acftFrm.ACequipment.SetItemChecked(7, True)
                    End If
                    If rw.Item("First_aid") <> 0 Then
                        acftFrm.ACequipment.SetItemChecked(8, True)
                    End If
                    If rw.Item("signal") <> 0 Then
                        acftFrm.ACequipment.SetItemChecked(9, True)
                    End If
                    If rw.Item("Flares") <> 0 Then
                        acftFrm.ACequipment.SetItemChecked(10, True)
                    End If
                    If rw.Item("message") <> 0 Then
                        acftFrm.ACequipment.SetItemChecked(11, True)
                    End If
                    If rw.Item("survival") <> 0 Then
                        acftFrm.ACequipment.SetItemChecked(12, True)
                    End If
                    If rw.Item("transponder") <> 0 Then
                        acftFrm.ACequipment.SetItemChecked(13, True)
                    End If
                    If rw.Item("df") <> 0 Then
                        acftFrm.ACequipment.SetItemChecked(14, True)
                    End If
                    If rw.Item("gps") <> 0 Then
                        acftFrm.ACequipment.SetItemChecked(15, True)
                    End If
                    If rw.Item("loran") <> 0 Then
                        acftFrm.ACequipment.SetItemChecked(16, True)
                    End If
                    If rw.Item("packet") <> 0 Then
                        acftFrm.ACequipment.SetItemChecked(17, True)
                    End If
                    If rw.Item("video") <> 0 Then
                        acftFrm.ACequipment.SetItemChecked(18, True)
                    End If
                    ' Corporate is only ever set to True here. The box was unchecked during the
                    ' reset above, so a 0 flag shows as unchecked.
                    If rw.Item("corporate") <> 0 Then
                        acftFrm.corp.Checked = True
                    End If
                End If

                ' As with vehicles, only an OK result writes anything.
                If acftFrm.ShowDialog = vbOK Then

                    ' An empty or Nothing tail means no stored row was found, so a new aircraft is
                    ' inserted using the tail text from the dialog.
                    If tail = "" Then
                        cols = "Tail"
                        vals = "'" & MySqlHelper.EscapeString(acftFrm.tail.Text) & "'"

                        ' Type is always included. If no model text is present, an empty string is
                        ' inserted.
                        cols = cols & ", type"
                        vals = vals & ", '" & MySqlHelper.EscapeString(acftFrm.model.Text) & "'"

                        ' Seats and burn are added only when IsNumeric accepts them, as quoted
                        ' literals without escaping. Text columns are added only when non-empty.
                        If IsNumeric(acftFrm.seats.Text) Then
                            cols = cols & ", seats"
                            vals = vals & ", '" & acftFrm.seats.Text & "'"
                        End If

                        If IsNumeric(acftFrm.Burn.Text) Then
                            cols = cols & ", burn"
                            vals = vals & ", '" & acftFrm.Burn.Text & "'"
                        End If


                        ' The corporate flag is always written, as TRUE or FALSE.
                        If acftFrm.corp.Checked Then
                            cols = cols & ", corporate"
                            vals = vals & ", TRUE"
                        Else
                            cols = cols & ", corporate"
                            vals = vals & ", FALSE"
                        End If

                        If acftFrm.CAPFLT.Text <> "" Then
                            cols = cols & ", capflight"
                            vals = vals & ", '" & MySqlHelper.EscapeString(acftFrm.CAPFLT.Text) & "'"
                        End If

                        If IsNumeric(acftFrm.cruise.Text) Then
                            cols = cols & ", cruise"
                            ' Cruise is added quoted here, as in the update. Both rely on
                            ' the IsNumeric check to keep the literal numeric.
                            vals = vals & ", '" & acftFrm.cruise.Text & "'"
                        End If

                        ' range_hr is added only when IsDate accepts the text. Text it rejects
                        ' leaves the column at its default.
                        If IsDate(acftFrm.range.Text) Then
                            cols = cols & ", range_hr"
                            vals = vals & ", '" & MySqlHelper.EscapeString(acftFrm.range.Text) & "'"
                        End If

                        If acftFrm.colors.Text <> "" Then
                            cols = cols & ", color"
                            vals = vals & ", '" & MySqlHelper.EscapeString(acftFrm.colors.Text) & "'"
                        End If

                        If acftFrm.homeBase.Text <> "" Then
                            cols = cols & ", homebase"
                            vals = vals & ", '" & MySqlHelper.EscapeString(acftFrm.homeBase.Text) & "'"
                        End If

                        ' Walks ACequipment by index and appends one boolean column for each index
                        ' from 0 to 18, always TRUE or FALSE. An index past 18 matches no Case and
                        ' adds nothing. A list shorter than 19 items leaves the columns for the
                        ' missing indexes at their defaults.
                        For i = 0 To acftFrm.ACequipment.Items.Count - 1
                            Select Case i
                                Case 0
                                    ' Only the Checked state counts as TRUE. An item in the
                                    ' Indeterminate state is stored as FALSE.
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        cols = cols & ", cap_radio"
                                        vals = vals & ", TRUE"
                                    Else
                                        cols = cols & ", cap_radio"
                                        vals = vals & ", FALSE"
                                    End If
                                Case 1
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        cols = cols & ", police_radio"
                                        vals = vals & ", TRUE"
                                    Else
                                        cols = cols & ", police_radio"
                                        vals = vals & ", FALSE"
                                    End If
                                Case 2
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        cols = cols & ", vor"
                                        vals = vals & ", TRUE"
                                    Else
                                        cols = cols & ", vor"
                                        vals = vals & ", FALSE"
                                    End If
                                Case 3
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        cols = cols & ", adf"
                                        vals = vals & ", TRUE"
                                    Else
                                        cols = cols & ", adf"
                                        vals = vals & ", FALSE"
                                    End If
                                Case 4
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        cols = cols & ", elt"
                                        vals = vals & ", TRUE"
                                    Else
                                        cols = cols & ", elt"
                                        vals = vals & ", FALSE"
                                    End If
                                Case 5
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        cols = cols & ", night"
                                        vals = vals & ", TRUE"
                                    Else
                                        cols = cols & ", night"
                                        vals = vals & ", FALSE"
                                    End If
                                Case 6
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        cols = cols & ", instrument"
                                        vals = vals & ", TRUE"
                                    Else
                                        cols = cols & ", instrument"
                                        vals = vals & ", FALSE"
                                    End If
                                Case 7
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        cols = cols & ", fire_ext"
                                        vals = vals & ", TRUE"
                                    Else
                                        cols = cols & ", fire_ext"
                                        vals = vals & ", FALSE"
                                    End If
                                Case 8
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        cols = cols & ", first_aid"
                                        vals = vals & ", TRUE"
                                    Else
                                        cols = cols & ", first_aid"
                                        vals = vals & ", FALSE"
                                    End If
                                Case 9
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        ' signal is a reserved word in MySQL, so it is quoted with
                                        ' backticks here and in the matching update step.
                                        cols = cols & ", `signal`"
                                        vals = vals & ", TRUE"
                                    Else
                                        cols = cols & ", `signal`"
                                        vals = vals & ", FALSE"
                                    End If
                                Case 10
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        cols = cols & ", flares"
                                        vals = vals & ", TRUE"
                                    Else
                                        cols = cols & ", flares"
                                        vals = vals & ", FALSE"
                                    End If
                                Case 11
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        cols = cols & ", message"
                                        vals = vals & ", TRUE"
                                    Else
                                        cols = cols & ", message"
                                        vals = vals & ", FALSE"
                                    End If
                                Case 12
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        cols = cols & ", survival"
                                        vals = vals & ", TRUE"
                                    Else
                                        cols = cols & ", survival"
                                        vals = vals & ", FALSE"
                                    End If
                                Case 13
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        cols = cols & ", transponder"
                                        vals = vals & ", TRUE"
                                    Else
                                        cols = cols & ", transponder"
                                        vals = vals & ", FALSE"
                                    End If
                                Case 14
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        cols = cols & ", df"
                                        vals = vals & ", TRUE"
                                    Else
                                        cols = cols & ", df"
                                        vals = vals & ", FALSE"
                                    End If
                                Case 15
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        cols = cols & ", gps"
                                        vals = vals & ", TRUE"
                                    Else
                                        cols = cols & ", gps"
                                        vals = vals & ", FALSE"
                                    End If
                                Case 16
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        cols = cols & ", loran"
                                        vals = vals & ", TRUE"
                                    Else
                                        cols = cols & ", loran"
                                        vals = vals & ", FALSE"
                                    End If
                                Case 17
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        cols = cols & ", packet"
                                        vals = vals & ", TRUE"
                                    Else
                                        cols = cols & ", packet"
                                        vals = vals & ", FALSE"
                                    End If
                                Case 18
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        cols = cols & ", video"
                                        vals = vals & ", TRUE"
                                    Else
                                        cols = cols & ", video"
                                        vals = vals & ", FALSE"
                                    End If
                            End Select
                        Next
                        ' The assembled lists go into one INSERT, and the columns and values stay
                        ' aligned because each step above appends to both.
                        SQLexecute("INSERT INTO aircraft (" & cols & ") VALUES (" & vals & ")")

                    Else
                        ' The SET list never includes tail. The WHERE clause uses the tail read
                        ' from the stored row when the form was filled.
                        localCol = "type='" & MySqlHelper.EscapeString(acftFrm.model.Text) & "'"

                        ' In the update, every optional column is always present. Non-numeric
                        ' seats, burn or cruise, range text that IsDate rejects, and empty text
                        ' fields are all written as NULL, so clearing a box in the dialog clears
                        ' the stored value.
                        If IsNumeric(acftFrm.seats.Text) Then
                            localCol = localCol & ", seats='" & acftFrm.seats.Text & "'"
                        Else
                            localCol = localCol & ", seats=NULL"
                        End If

                        If IsNumeric(acftFrm.Burn.Text) Then
                            localCol = localCol & ", burn='" & acftFrm.Burn.Text & "'"
                        Else
                            localCol = localCol & ", burn=NULL"
                        End If

                        ' Corporate is always rewritten, so unchecking the box stores FALSE.
                        If acftFrm.corp.Checked Then
                            localCol = localCol & ", corporate=TRUE"
                        Else
                            localCol = localCol & ", corporate=FALSE"
                        End If

                        If acftFrm.CAPFLT.Text <> "" Then
                            localCol = localCol & ", capflight='" & MySqlHelper.EscapeString(acftFrm.CAPFLT.Text) & "'"
                        Else
                            localCol = localCol & ", capflight=NULL"
                        End If

                        If IsNumeric(acftFrm.cruise.Text) Then
                            localCol = localCol & ", cruise='" & acftFrm.cruise.Text & "'"
                        Else
                            localCol = localCol & ", cruise=NULL"
                        End If

                        If IsDate(acftFrm.range.Text) Then
                            localCol = localCol & ", range_hr='" & MySqlHelper.EscapeString(acftFrm.range.Text) & "'"
                        Else
                            localCol = localCol & ", range_hr=NULL"
                        End If

                        If acftFrm.colors.Text <> "" Then
                            localCol = localCol & ", color='" & MySqlHelper.EscapeString(acftFrm.colors.Text) & "'"
                        Else
                            localCol = localCol & ", color=NULL"
                        End If

                        If acftFrm.homeBase.Text <> "" Then
                            localCol = localCol & ", homeBase='" & MySqlHelper.EscapeString(acftFrm.homeBase.Text) & "'"
                        Else
                            localCol = localCol & ", homeBase=NULL"
                        End If

                        ' Uses the same index-to-column mapping as the insert. Each index from 0
                        ' to 18 present in the list rewrites its column, and columns for indexes
                        ' the list lacks keep their stored values.
                        For i = 0 To acftFrm.ACequipment.Items.Count - 1
                            Select Case i
                                Case 0
                                    ' As on insert, only Checked is TRUE, so an Indeterminate item
                                    ' overwrites the stored flag with FALSE.
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        localCol = localCol & ", cap_radio=TRUE"
                                    Else
                                        localCol = localCol & ", cap_radio=FALSE"
                                    End If
                                Case 1
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        localCol = localCol & ", police_radio=TRUE"
                                    Else
                                        localCol = localCol & ", police_radio=FALSE"
                                    End If
                                Case 2
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        localCol = localCol & ", vor=TRUE"
                                    Else
                                        localCol = localCol & ", vor=FALSE"
                                    End If
                                Case 3
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        localCol = localCol & ", adf=TRUE"
                                    Else
                                        localCol = localCol & ", adf=FALSE"
                                    End If
                                Case 4
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        localCol = localCol & ", elt=TRUE"
                                    Else
                                        localCol = localCol & ", elt=FALSE"
                                    End If
                                Case 5
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        localCol = localCol & ", night=TRUE"
                                    Else
                                        localCol = localCol & ", night=FALSE"
                                    End If
                                Case 6
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        localCol = localCol & ", instrument=TRUE"
                                    Else
                                        localCol = localCol & ", instrument=FALSE"
                                    End If
                                Case 7
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        localCol = localCol & ", fire_ext=TRUE"
                                    Else
                                        localCol = localCol & ", fire_ext=FALSE"
                                    End If
                                Case 8
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        localCol = localCol & ", first_aid=TRUE"
                                    Else
                                        localCol = localCol & ", first_aid=FALSE"
                                    End If
                                Case 9
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        localCol = localCol & ", `signal`=TRUE"
                                    Else
                                        localCol = localCol & ", `signal`=FALSE"
                                    End If
                                Case 10
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        localCol = localCol & ", flares=TRUE"
                                    Else
                                        localCol = localCol & ", flares=FALSE"
                                    End If
                                Case 11
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        localCol = localCol & ", message=TRUE"
                                    Else
                                        localCol = localCol & ", message=FALSE"
                                    End If
                                Case 12
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        localCol = localCol & ", survival=TRUE"
                                    Else
                                        localCol = localCol & ", survival=FALSE"
                                    End If
                                Case 13
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        localCol = localCol & ", transponder=TRUE"
                                    Else
                                        localCol = localCol & ", transponder=FALSE"
                                    End If
                                Case 14
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        localCol = localCol & ", df=TRUE"
                                    Else
                                        localCol = localCol & ", df=FALSE"
                                    End If
                                Case 15
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        localCol = localCol & ", gps=TRUE"
                                    Else
                                        localCol = localCol & ", gps=FALSE"
                                    End If
                                Case 16
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        localCol = localCol & ", loran=TRUE"
                                    Else
                                        localCol = localCol & ", loran=FALSE"
                                    End If
                                Case 17
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        localCol = localCol & ", packet=TRUE"
                                    Else
                                        localCol = localCol & ", packet=FALSE"
                                    End If
                                Case 18
                                    If acftFrm.ACequipment.GetItemCheckState(i) = CheckState.Checked Then
                                        localCol = localCol & ", video=TRUE"
                                    Else
                                        localCol = localCol & ", video=FALSE"
                                    End If
                            End Select
                        Next
                        ' The stored tail is escaped like any other text, because it is spliced
                        ' into the WHERE string. Rows are matched by that exact stored value.
                        SQLexecute("UPDATE aircraft SET " & localCol & " WHERE tail='" & MySqlHelper.EscapeString(tail) & "'")

                    End If
                End If
            End If
        End If
    End Sub
End Class
