''' <summary>
''' A Windows Forms grid that lets the user pick toolbox assets for the current incident and save
''' the picks to the database. fillGrid first lists the organization's toolbox assets for the wing,
''' then ticks the rows already in ICS218 for the incident and date, adding rows for ICS218 entries
''' not in the toolbox. The labels tick or clear rows in the grid only, and nothing is written until
''' the Button2 handler runs. That handler inserts or deletes ICS218 and Assets rows to match each
''' row's checkbox, then calls fillGrid to rebuild the grid from the database.
''' </summary>
Public Class ICS_ToolboxAssets
    ''' <summary>
    ''' Holds the time this form instance was created.
    ''' </summary>
    Public thisEventTime As Date = Now

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            ' Moving the current cell ends any open edit, so a checkbox the user just clicked is
            ' committed before the loop reads column 0.
            Grid.CurrentCell = Grid.Item(2, Grid.Rows.Count - 1)
            ' Stops at Count-2, as fillGrid does, because the last grid row is the blank entry
            ' row.
            For q = 0 To Grid.Rows.Count - 2
                If Grid.Item(0, q).Value = True Then                 'checkbox used
                    ' Lets the form repaint and handle input between database round trips on long
                    ' lists.
                    Application.DoEvents()
                    ' The ICS218 row is inserted only when dataEOF holds for this lookup on
                    ' incident, date and number, so saving twice does not add a duplicate.
                    If dataEOF(SQLquery("SELECT id FROM ICS218 WHERE incident='" & sqlText(incident_Numbers(0)) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' AND number='" & sqlText(Grid.Item(2, q).Value) & "'")) Then
                        Dim sfields As String
                        Dim svals As String

                        sfields = "incident"
                        svals = "'" & sqlText(incident_Numbers(0)) & "'"

                        sfields &= ", incidentdate"
                        svals &= ", '" & MYSQLdate(Incident_Date) & "'"

                        sfields &= ", wing"
                        svals &= ", '" & sqlText(WingID) & "'"

                        ' Exact text match: "aircraft" and "Helicopter" set the flag, and any
                        ' other type, including "Vehicle", stores false.
                        If Grid.Item(1, q).Value = "aircraft" Or Grid.Item(1, q).Value = "Helicopter" Then
                            sfields &= ", aircraft"
                            svals &= ", true"
                        Else
                            sfields &= ", aircraft"
                            svals &= ", false"
                        End If

                        sfields &= ", checkin"
                        svals &= ", '" & MYSQLdate(Now) & "'"

                        sfields &= ", available"
                        svals &= ", 1"

                        sfields &= ", number"
                        svals &= ", '" & sqlText(Grid.Item(2, q).Value) & "'"

                        ' Optional cells add their column only when non-empty, so the field list
                        ' and value list always stay the same length.
                        If Grid.Item(4, q).Value <> "" Then
                            sfields &= ", model"
                            svals &= ", '" & UCase(fixTic(Grid.Item(4, q).Value)) & "'"
                        End If

                        If Grid.Item(3, q).Value <> "" Then
                            sfields &= ", radioCall"
                            svals &= ", '" & sqlText(UCase(Grid.Item(3, q).Value)) & "'"
                        End If

                        If Grid.Item(2, q).Value <> "" Then
                            sfields &= ", asset"
                            svals &= ", '" & sqlText(UCase(Grid.Item(2, q).Value)) & "'"
                        End If

                        If Grid.Item(8, q).Value <> "" Then
                            sfields &= ", homeBase"
                            svals &= ", '" & UCase(fixTic(Grid.Item(8, q).Value)) & "'"
                        End If

                        sfields &= ", fid"
                        ' The UTC time in file-time ticks, used as the fid text.
                        svals &= ", '" & Now.ToFileTimeUtc.ToString & "'"

                        Call SQLexecute("INSERT INTO ICS218 (" & sfields & ") VALUES (" & svals & ")")
                    End If

                Else
                    ' An unticked row removes the asset from this incident's ICS218 list, whether
                    ' or not it was there before.
                    Call SQLexecute("DELETE FROM ICS218 WHERE incident='" & sqlText(incident_Numbers(0)) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "' AND number='" & sqlText(Grid.Item(2, q).Value) & "'")
                End If

                ' The Assets insert also runs only when no row with this assetID exists. An
                ' unticked row deletes it from Assets in the ElseIf below.
                If dataEOF(SQLquery("SELECT id FROM Assets WHERE assetID='" & sqlText(Grid.Item(2, q).Value) & "'")) And Grid.Item(0, q).Value = True Then                 'checkbox used

                    Dim sfields As String
                    Dim svals As String

                    sfields = "organization"
                    svals = "'" & sqlText(myOrganization) & "'"

                    sfields &= ", assetID"
                    svals &= ", '" & sqlText(Grid.Item(2, q).Value) & "'"

                    sfields &= ", wing"
                    svals &= ", '" & sqlText(WingID) & "'"

                    sfields &= ", assetType"
                    svals &= ", '" & sqlText(Grid.Item(1, q).Value) & "'"

                    ' ToString on an empty cell throws. Any exception ends the loop and is shown,
                    ' so rows already written stay written, later rows are not processed, and the
                    ' grid is still reloaded below.
                    If Grid.Item(3, q).Value.ToString <> "" Then
                        sfields &= ", assetCallSign"
                        svals &= ", '" & sqlText(Grid.Item(3, q).Value) & "'"
                    End If

                    ' Column 8 feeds both assetBase here and assetHomeBase further down.
                    If Grid.Item(8, q).Value.ToString <> "" Then
                        sfields &= ", assetBase"
                        svals &= ", '" & sqlText(Grid.Item(8, q).Value) & "'"
                    End If

                    If Grid.Item(4, q).Value.ToString <> "" Then
                        sfields &= ", model"
                        svals &= ", '" & sqlText(Grid.Item(4, q).Value) & "'"
                    End If

                    ' Latitude and longitude go through sqlNumber, so a parseable value is written
                    ' unquoted.
                    If Grid.Item(5, q).Value.ToString <> "" Then
                        sfields &= ", latitude"
                        svals &= ", " & sqlNumber(Grid.Item(5, q).Value)
                    End If

                    If Grid.Item(6, q).Value.ToString <> "" Then
                        sfields &= ", longitude"
                        svals &= ", " & sqlNumber(Grid.Item(6, q).Value)
                    End If

                    If Grid.Item(8, q).Value.ToString <> "" Then
                        sfields &= ", assetHomeBase"
                        svals &= ", '" & sqlText(Grid.Item(8, q).Value) & "'"
                    End If

                    If Grid.Item(2, q).Value.ToString <> "" Then
                        sfields &= ", alias"
                        svals &= ", '" & sqlText(Grid.Item(2, q).Value) & "'"
                    End If

                    ' Every newly inserted asset starts with status 'Staging'.
                    sfields &= ", Assetstatus"
                    svals &= ", 'Staging'"

                    Call SQLexecute("INSERT INTO Assets (" & sfields & ") VALUES (" & svals & ")")

                ElseIf Grid.Item(0, q).Value = False Then
                    Call SQLexecute("DELETE FROM Assets WHERE assetID='" & sqlText(Grid.Item(2, q).Value) & "'")
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' Rebuilds every row from the database and drops unsaved ticks. A 'Helicopter' row that is
        ' not in the toolbox list comes back from ICS218 typed as 'aircraft'.
        fillGrid()
    End Sub

    ''' <summary>
    ''' Runs in two passes: toolbox rows first, then ICS218 rows merged onto them. The second pass
    ''' depends on the first having filled column 2.
    ''' </summary>
    Public Sub fillGrid()
        Dim S As String = ""
        Dim i As DataSet = Nothing
        Dim j As DataRow = Nothing

        ' Clearing first means repeated calls, such as after a save, never stack rows.
        Grid.Rows.Clear()

        ' The DEMO incident reads the demo organization's toolbox, while other incidents read
        ' myOrganization's, both limited to WingID.
        If incident_Number = "DEMO" Then
            S = "SELECT * FROM iToolBoxAssets WHERE organization='DEMO' AND state='" & sqlText(WingID) & "' ORDER BY assetType, assetid"
        Else
            S = "SELECT * FROM iToolBoxAssets WHERE organization='" & sqlText(myOrganization) & "' AND state='" & sqlText(WingID) & "' ORDER BY assetType, assetid"
        End If
        i = SQLquery(S)


        If Not dataEOF(i) Then
            For Each j In i.Tables(0).Rows
                ' Rows.Add inserts above the blank entry row, so the new row sits at Count-2. For
                ' example, with one row already loaded, Count goes from 2 to 3 and the new row is
                ' index 1.
                Grid.Rows.Add()
                Grid.Item(1, Grid.Rows.Count - 2).Value = j("assetType").ToString
                Grid.Item(2, Grid.Rows.Count - 2).Value = UCase(j("assetID").ToString)
                Grid.Item(3, Grid.Rows.Count - 2).Value = UCase(j("assetCallSign").ToString)
                Grid.Item(4, Grid.Rows.Count - 2).Value = UCase(j("assetModel").ToString)
                Grid.Item(5, Grid.Rows.Count - 2).Value = j("assetBaseLat").ToString
                Grid.Item(6, Grid.Rows.Count - 2).Value = j("assetBaseLong").ToString
                ' Column 7 keeps the toolbox row id. Rows added only from ICS218 get -1 there.
                Grid.Item(7, Grid.Rows.Count - 2).Value = j("id").ToString
                Grid.Item(8, Grid.Rows.Count - 2).Value = UCase(j("homebase").ToString)
            Next
        End If

        S = "SELECT * FROM ICS218 WHERE incident='" & sqlText(incident_Numbers(0)) & "' AND incidentDate='" & MYSQLdate(Incident_Date) & "'"
        i = SQLquery(S)

        If Not dataEOF(i) Then
            For Each j In i.Tables(0).Rows
                Dim ff As Boolean = False

                ' Matches ICS218.asset to column 2 ignoring case and ticks the first match only.
                For q = 0 To Grid.Rows.Count - 2
                    If UCase(Grid.Item(2, q).Value) = UCase(j("asset")) Then
                        Grid.Item(0, q).Value = True
                        ff = True
                        Exit For
                    End If
                Next

                ' An ICS218 entry with no toolbox row is still shown, already ticked, so the
                ' incident list is never hidden.
                If Not ff Then
                    Grid.Rows.Add()
                    Grid.Item(0, Grid.Rows.Count - 2).Value = True
                    ' Only two types come back from ICS218: the stored flag picks 'aircraft' or
                    ' 'Vehicle'.
                    If j("aircraft") = True Then
                        Grid.Item(1, Grid.Rows.Count - 2).Value = "aircraft"
                    Else
                        Grid.Item(1, Grid.Rows.Count - 2).Value = "Vehicle"
                    End If
                    Grid.Item(2, Grid.Rows.Count - 2).Value = j("asset").ToString
                    Grid.Item(3, Grid.Rows.Count - 2).Value = UCase(j("radioCall").ToString)
                    Grid.Item(4, Grid.Rows.Count - 2).Value = UCase(j("Model").ToString)
                    Grid.Item(8, Grid.Rows.Count - 2).Value = UCase(j("homeBase").ToString)
                    Grid.Item(7, Grid.Rows.Count - 2).Value = -1
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Convert.ToString turns Nothing into an empty string before MySQL escaping, so empty cells
    ''' become ''.
    ''' </summary>
    Private Shared Function sqlText(value As Object) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(Convert.ToString(value))
    End Function

    ''' <summary>
    ''' Returns an unquoted invariant-culture number when the text parses, else a quoted escaped
    ''' string. "38.5" gives 38.5, but "12,5" fails because Float style allows no thousands
    ''' separator, and it gives '12,5'.
    ''' </summary>
    Private Shared Function sqlNumber(value As Object) As String
        Dim d As Double
        If Double.TryParse(Convert.ToString(value), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d) Then
            Return d.ToString("R", Globalization.CultureInfo.InvariantCulture)
        End If
        Return "'" & sqlText(value) & "'"
    End Function

    Private Sub ICS_ToolboxAssets_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        fillGrid()
    End Sub

    ''' <summary>
    ''' The empty handler stops the grid's default error dialog when a cell value cannot be shown.
    ''' </summary>
    Private Sub Grid_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles Grid.DataError
    End Sub

    ''' <summary>
    ''' Ticks every data row in the grid only. Nothing is saved until Button2 is clicked.
    ''' </summary>
    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        For q = 0 To Grid.Rows.Count - 2
            Grid.Item(0, q).Value = True
        Next
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears every tick in the grid. Saving afterwards deletes each listed asset from ICS218 and
    ''' Assets.
    ''' </summary>
    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        For q = 0 To Grid.Rows.Count - 2
            Grid.Item(0, q).Value = False
        Next
    End Sub

    ''' <summary>
    ''' Ticks rows whose type is exactly 'aircraft', so 'Helicopter' rows are left as they are.
    ''' </summary>
    Private Sub aircraft(sender As Object, e As EventArgs) Handles Label3.Click
        For q = 0 To Grid.Rows.Count - 2
            If Grid.Item(1, q).Value = "aircraft" Then
                Grid.Item(0, q).Value = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Ticks rows whose type is exactly 'Vehicle'.
    ''' </summary>
    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click
        For q = 0 To Grid.Rows.Count - 2
            If Grid.Item(1, q).Value = "Vehicle" Then
                Grid.Item(0, q).Value = True
            End If
        Next
    End Sub

End Class
