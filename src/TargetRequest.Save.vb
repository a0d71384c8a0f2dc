Imports MySql.Data.MySqlClient
Imports System.Windows
Imports System.Xml
Imports NewToolbox.SystemCommon1
Imports System.Environment
Imports System.IO
Partial Public Class TargetRequest
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the target shown in the form for the mission in MissionNumber. It fills in a default
    ''' desired time, works out coordinates, inserts or updates the Targets row and replaces its
    ''' SituationObjects row. Photo and impact targets also get an image rendered and uploaded.
    ''' Every save that gets this far adds a row to outputSheet, SAR targets get a grid box, and a
    ''' Customers row is made sure of. With Nothing as sender the final summary is skipped and
    ''' photoQualMessage from earlier calls is kept, so several targets can be reported together. A
    ''' click always runs with showTarget True.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs, Optional showTarget As Boolean = True) Handles Button1.Click
        Dim myAddress As Lat_Long
        Dim SQL As String = ""
        Dim ds As DataSet
        Dim dr As DataRow
        Dim insertFields As String = ""
        Dim insertValues As String = ""
        Dim sitInsertFields As String = ""
        Dim sitInsertValues As String = ""
        ' Verify that we have a target name
        If TargetSelector.Text = "" Then Exit Sub

        ' The wait cursor is set after the name check, and each early exit below puts the default
        ' cursor back before leaving.
        Cursor = Cursors.WaitCursor

        ' With no valid desired time, a default is computed from the incident start as
        ' opPeriodHours * 2 - 1 hours later. With 12-hour periods that is 23 hours, so an incident
        ' starting at 06:00 gets 05:00 the next day.
        If Not IsDate(Desired.Text) Then
            ' If the date of the incident and the number of plan cylces used has changed, recompute the because of OPPeriiodHours change 11/21/2012
            Dim wDate = SystemCommon1.Incident_Date
            wDate = DateAdd(DateInterval.Hour, (SystemCommon1.opPeriodHours * 2) - 1, wDate)
            ' Written with a 24-hour clock, the same format clearForm uses for Received, so IsDate
            ' accepts it on the next save.
            Desired.Text = Format$(wDate, "MM/dd/yyyy HH:mm")

            Cursor = Cursors.Default
            ' On a click the save stops here, so the user sees the filled-in time and must click
            ' again. A caller passing showTarget False goes on and saves with the default.
            If showTarget Then Exit Sub
        End If
        ' Cleared so the quality checks further down reflect only this save. When no address
        ' lookup runs it stays empty and no quality column is written.
        SystemCommon1.photoQuality = ""
        ' Only a real click starts a new issue list. Calls with sender Nothing add to whatever
        ' earlier calls left.
        If sender IsNot Nothing Then photoQualMessage = ""


        ' An address lookup runs only with a street address, a city or state, no image flag set,
        ' and an accuracy that is not already HIGH or APPROXIMATE. A target saved earlier as
        ' RANGE_INTERPOLATED or GEOMETRIC_CENTER is therefore looked up again on each save, while
        ' one already marked HIGH keeps its typed coordinates.
        If Address.Text <> "" And (City.Text <> "" Or State.Text <> "") And Not imageFromGoogle And (accuracy.Text <> "HIGH" And accuracy.Text <> "APPROXIMATE") Then
            If Address.Text <> "" Then
                ' Reached only when the city is filled in. The blank state is replaced with WingID
                ' and written back to the form, so it is saved too.
                If State.Text = "" Then State.Text = SystemCommon1.WingID
                ' Builds one line of the form "street, city, state zip" for GetLatLon. That call
                ' also sets the photoQuality and fullAddress values read below.
                myAddress = SystemCommon1.GetLatLon(Address.Text + ", " & City.Text + ", " + State.Text + " " + zip.Text)
                ' The four accepted qualities do the same work and differ only in the accuracy
                ' written. Any other quality leaves coordinates, full address and accuracy as they
                ' were.
                If SystemCommon1.photoQuality = "HIGH" Then
                    latDegrees.Text = myAddress.latitude
                    ' latDegrees_LostFocus is called with each box as sender, so one handler
                    ' serves both the latitude box and the longitude box.
                    latDegrees_LostFocus(latDegrees, Nothing)
                    ' The longitude comes back negative for western positions and is stored
                    ' positive with a W suffix. For example, -97.5 becomes 97.5 and coordinates
                    ' reads "35.2N 97.5W", the layout the split before the image step expects.
                    longDegrees.Text = -myAddress.longitude
                    latDegrees_LostFocus(longDegrees, Nothing)
                    coordinates.Text = myAddress.latitude & "N " & -myAddress.longitude & "W"
                    ' The address text the lookup left in SystemCommon1.fullAddress is kept as
                    ' fullAddressVal, which is saved and shown in the image balloon.
                    fullAddressVal.Text = SystemCommon1.fullAddress
                    accuracy.Text = "HIGH"
                Else
                    If SystemCommon1.photoQuality = "RANGE_INTERPOLATED" Then
                        ' we need to come up with a lat/long
                        latDegrees.Text = myAddress.latitude
                        latDegrees_LostFocus(latDegrees, Nothing)
                        longDegrees.Text = -myAddress.longitude
                        latDegrees_LostFocus(longDegrees, Nothing)
                        coordinates.Text = myAddress.latitude & "N " & -myAddress.longitude & "W"
                        fullAddressVal.Text = SystemCommon1.fullAddress
                        accuracy.Text = "RANGE_INTERPOLATED"

                    Else
                        If SystemCommon1.photoQuality = "APPROXIMATE" Then
                            latDegrees.Text = myAddress.latitude
                            latDegrees_LostFocus(latDegrees, Nothing)
                            longDegrees.Text = -myAddress.longitude
                            latDegrees_LostFocus(longDegrees, Nothing)
                            coordinates.Text = myAddress.latitude & "N " & -myAddress.longitude & "W"
                            fullAddressVal.Text = SystemCommon1.fullAddress
                            accuracy.Text = "APPROXIMATE"
                        Else
                            If SystemCommon1.photoQuality = "GEOMETRIC_CENTER" Then
                                latDegrees.Text = myAddress.latitude
                                latDegrees_LostFocus(latDegrees, Nothing)
                                longDegrees.Text = -myAddress.longitude
                                latDegrees_LostFocus(longDegrees, Nothing)
                                coordinates.Text = myAddress.latitude & "N " & -myAddress.longitude & "W"
                                fullAddressVal.Text = SystemCommon1.fullAddress
                                accuracy.Text = "GEOMETRIC_CENTER"
                            End If

                        End If
                    End If

                End If

            End If

        Else
            ' Without a lookup, coordinates is built from the degree and minute boxes. All four
            ' must hold numbers: a blank box makes the conversion throw, and coordinates is then
            ' blanked.
            Try


                Dim tempLat As String
                Dim tempLong As String
                Dim coordText As String
                ' Int drops any fraction in the degree box, so the degrees must be whole when
                ' minutes are used. For example, 35 and 30 give "35.50000", 97 and 15 give
                ' "097.25000", and coordinates reads "35.50000N  097.25000W ".
                tempLat = Format(Int(latDegrees.Text) + (latMinutes.Text / 60), "00.00000")
                coordText = tempLat & "N "
                tempLong = Format(Int(longDegrees.Text) + (longMinutes.Text / 60), "000.00000")
                coordText = coordText & " " & tempLong & "W "
                coordinates.Text = coordText

            Catch ex As Exception
                ' A blank coordinates value is what later stops Photo and impact targets with the
                ' "not enough information" message.
                coordinates.Text = ""
            End Try
            ' An image taken from the viewer counts as an exact position.
            If imageFromGoogle Then
                accuracy.Text = "HIGH"
            End If


        End If
        ' The flag covers one save only, so the next target starts without it.
        imageFromGoogle = False

        ' Any error in the database, image or grid work below jumps to the handler that shows the
        ' error box. The customer record after that handler is still written.
        Try

            ' A target is identified by its name within the mission. A match is updated; otherwise
            ' a new row is inserted.
            SQL = "SELECT id, fid FROM Targets WHERE targetName='" & SystemCommon1.fixTic(TargetSelector.Text) & "' AND incident='" & SystemCommon1.fixTic(MissionNumber.Text) & "'"
            ds = SQLquery(SQL)
            If Not dataEOF(ds) Then
                ' record exists
                dr = ds.Tables(0).Rows(0)
                ' Reusing the stored fid keeps the image file and the situation object tied to the
                ' same Targets row.
                targetFID.Text = dr.Item("fid")
                ' Most columns in the UPDATE get either the form value or NULL, so clearing a box
                ' clears the stored value too. Quality, latitude and longitude are left unchanged
                ' when there is nothing to write, and so are the address columns for non-Photo
                ' types.
                Dim setFields As String = "received=NULL"
                ' MYSQLdate turns the parsed date into the text written to the column. A received
                ' time that does not parse is stored as NULL.
                If IsDate(Received.Text) Then setFields = "received='" & SystemCommon1.MYSQLdate(CDate(Received.Text)) & "'"
                If AirResource.Checked = True Then
                    setFields = setFields & ", resource='Air'"
                Else
                    setFields = setFields & ", resource='Ground'"
                End If
                If Customerselector.Text <> "" Then
                    setFields = setFields & ", organization='" & SystemCommon1.fixTic(Customerselector.Text) & "'"
                Else
                    setFields = setFields & ", organization=NULL"
                End If
                If Contact.Text <> "" Then
                    setFields = setFields & ", contact='" & SystemCommon1.fixTic(Contact.Text) & "'"
                Else
                    setFields = setFields & ", contact=NULL"
                End If
                If eMail.Text <> "" Then
                    setFields = setFields & ", email='" & SystemCommon1.fixTic(eMail.Text) & "'"
                Else
                    setFields = setFields & ", email=NULL"
                End If
                If Phone.Text <> "" Then
                    setFields = setFields & ", phone='" & SystemCommon1.fixTic(Phone.Text) & "'"
                Else
                    setFields = setFields & ", phone=NULL"
                End If
                If IsDate(Desired.Text) Then
                    setFields = setFields & ", desired='" & SystemCommon1.MYSQLdate(CDate(Desired.Text)) & "'"
                Else
                    setFields = setFields & ", desired=NULL"
                End If
                If Priority.Text <> "" Then
                    setFields = setFields & ", priority='" & SystemCommon1.fixTic(Priority.Text) & "'"
                Else
                    setFields = setFields & ", priority=NULL"
                End If
                If Deliveryinstructions.Text <> "" Then
                    setFields = setFields & ", delivery='" & SystemCommon1.fixTic(Deliveryinstructions.Text) & "'"
                Else
                    setFields = setFields & ", delivery=NULL"
                End If
                If objective.Text <> "" Then
                    Dim s = objective.Text.Replace("&", "and").Replace("<", "less than").Replace(">", "greater than")
                    setFields = setFields & ", objective='" & SystemCommon1.fixTic(objective.Text) & "'"
                Else
                    setFields = setFields & ", objective=NULL"
                End If
                If Sector.Text <> "" Then
                    setFields = setFields & ", sector='" & SystemCommon1.fixTic(Sector.Text) & "'"
                Else
                    setFields = setFields & ", sector=NULL"
                End If

                ' The type buttons are tested in the order Photo, Transport, SAR, Comm, impact;
                ' the first checked one wins, and none checked gives 'Other'. Only Photo writes
                ' the address columns, and only Photo, SAR and impact write latitude and
                ' longitude.
                If Photo.Checked = True Then
                    setFields = setFields & ", type='Photo'"
                    If fullAddressVal.Text <> "" Then
                        setFields = setFields & ", fulladdressval='" & SystemCommon1.fixTic(fullAddressVal.Text) & "'"
                    Else
                        setFields = setFields & ", fulladdressVal=NULL"
                    End If
                    If Address.Text <> "" Then
                        setFields = setFields & ", address='" & SystemCommon1.fixTic(Address.Text) & "'"
                    Else
                        setFields = setFields & ", address=NULL"
                    End If
                    If City.Text <> "" Then
                        setFields = setFields & ", city='" & SystemCommon1.fixTic(City.Text) & "'"
                    Else
                        setFields = setFields & ", city=NULL"
                    End If
                    If State.Text <> "" Then
                        setFields = setFields & ", state='" & SystemCommon1.fixTic(State.Text) & "'"
                    Else
                        setFields = setFields & ", state=NULL"
                    End If
                    If zip.Text <> "" Then
                        setFields = setFields & ", zip='" & SystemCommon1.fixTic(zip.Text) & "'"
                    Else
                        setFields = setFields & ", zip=NULL"
                    End If

                    ' Add accuracy field (GOOGLE VERIFICATION)
                    If photoQuality <> "" Then
                        ' A blank quality writes nothing, so a quality saved earlier stays.
                        setFields = setFields & ", quality='" & SystemCommon1.fixTic(photoQuality) & "'"
                    End If

                    ' Numeric degrees with non-numeric minutes are taken as decimal degrees, as
                    ' typed. Numeric degrees and minutes give whole degrees plus minutes/60, so 35
                    ' and 30 give 35.5. Non-numeric degrees leave the column untouched. The value
                    ' goes in unquoted, as a number.
                    If IsNumeric(latDegrees.Text) And Not IsNumeric(latMinutes.Text) Then
                        setFields = setFields & ", latitude=" & latDegrees.Text
                        Dim lat = CDbl(latDegrees.Text)
                    Else
                        If IsNumeric(latDegrees.Text) And IsNumeric(latMinutes.Text) Then
                            Dim lat = Int(latDegrees.Text) + (latMinutes.Text / 60)
                            setFields = setFields & ", latitude=" & lat
                        End If
                    End If

                    ' Longitude follows the same rules as latitude, so 97 and 15 give 97.25.
                    If IsNumeric(longDegrees.Text) And Not IsNumeric(longMinutes.Text) Then
                        setFields = setFields & ", longitude=" & longDegrees.Text
                        Dim temp = CDbl(longDegrees.Text)
                    Else
                        If IsNumeric(longDegrees.Text) And IsNumeric(longMinutes.Text) Then
                            Dim temp = Int(longDegrees.Text) + (longMinutes.Text / 60)
                            setFields = setFields & ", longitude=" & temp
                        End If

                    End If

                Else
                    If Transport.Checked = True Then
                        setFields = setFields & ", type='Transport'"
                    Else
                        If SAR.Checked = True Then
                            setFields = setFields & ", type='SAR'"
                            ' SAR targets store chart, grid number and section, the same three
                            ' values the situation object lookup and the grid box use.
                            setFields = setFields & ", chart='" & SystemCommon1.fixTic(GridChart.Text) & "'"
                            setFields = setFields & ", Grid='" & SystemCommon1.fixTic(GridNumber.Text) & "'"
                            setFields = setFields & ", section='" & SystemCommon1.fixTic(GridSection.Text) & "'"
                            ' Same latitude and longitude rules as for Photo targets.
                            If IsNumeric(latDegrees.Text) And Not IsNumeric(latMinutes.Text) Then
                                setFields = setFields & ", latitude=" & latDegrees.Text
                                Dim lat = CDbl(latDegrees.Text)
                            Else
                                If IsNumeric(latDegrees.Text) And IsNumeric(latMinutes.Text) Then
                                    Dim lat = Int(latDegrees.Text) + (latMinutes.Text / 60)
                                    setFields = setFields & ", latitude=" & lat
                                End If
                            End If

                            If IsNumeric(longDegrees.Text) And Not IsNumeric(longMinutes.Text) Then
                                setFields = setFields & ", longitude=" & longDegrees.Text
                                Dim temp = CDbl(longDegrees.Text)
                            Else
                                If IsNumeric(longDegrees.Text) And IsNumeric(longMinutes.Text) Then
                                    Dim temp = Int(longDegrees.Text) + (longMinutes.Text / 60)
                                    setFields = setFields & ", longitude=" & temp
                                End If
                            End If

                        Else
                            If Comm.Checked = True Then
                                setFields = setFields & ", type='Comm'"
                            Else
                                If impactAssesssment.Checked = True Then
                                    ' Impact targets store latitude and longitude by the same
                                    ' rules, but no address columns.
                                    setFields = setFields & ", type='ImpactAssessment'"
                                    'Break the lat/long down
                                    If IsNumeric(latDegrees.Text) And Not IsNumeric(latMinutes.Text) Then
                                        setFields = setFields & ", latitude=" & latDegrees.Text
                                        Dim lat = CDbl(latDegrees.Text)
                                    Else
                                        If IsNumeric(latDegrees.Text) And IsNumeric(latMinutes.Text) Then
                                            Dim lat = Int(latDegrees.Text) + (latMinutes.Text / 60)
                                            setFields = setFields & ", latitude=" & lat
                                        End If
                                    End If

                                    If IsNumeric(longDegrees.Text) And Not IsNumeric(longMinutes.Text) Then
                                        setFields = setFields & ", longitude=" & longDegrees.Text
                                        Dim temp = CDbl(longDegrees.Text)
                                    Else
                                        If IsNumeric(longDegrees.Text) And IsNumeric(longMinutes.Text) Then
                                            Dim temp = Int(longDegrees.Text) + (longMinutes.Text / 60)
                                            setFields = setFields & ", longitude=" & temp
                                        End If
                                    End If

                                Else
                                    ' Reached when no type is checked as well as when Other is.
                                    setFields = setFields & ", type='Other'"

                                End If
                            End If
                        End If
                    End If
                End If
                ' The row is addressed by the id found in the lookup, not by name.
                SQL = "UPDATE Targets SET " & setFields & " WHERE id=" & dr.Item("id")
                SQLexecute(SQL)
            Else
                ' Add the record to the targets database
                targetFID.Text = Now.ToFileTimeUtc.ToString
                ' A new target's fid is the current UTC time as a file time, a count of
                ' 100-nanosecond ticks, kept in targetFID for the situation object and the image
                ' file name. The INSERT lists only columns with a value, so absent ones take the
                ' table default. Incident, name, fid and resource are always present.
                insertFields = "Incident"
                insertValues = "'" & SystemCommon1.fixTic(MissionNumber.Text) & "'"
                insertFields = insertFields & ", targetName"
                insertValues = insertValues & ", '" & SystemCommon1.fixTic(TargetSelector.Text) & "'"
                insertFields = insertFields & ", fid"
                insertValues = insertValues & ", '" & targetFID.Text & "'"
                If AirResource.Checked = True Then
                    insertFields = insertFields & ", resource"
                    insertValues = insertValues & ", 'Air'"
                Else
                    insertFields = insertFields & ", resource"
                    insertValues = insertValues & ", 'Ground'"
                End If
                If Customerselector.Text <> "" Then
                    insertFields = insertFields & ", organization"
                    insertValues = insertValues & ", '" & SystemCommon1.fixTic(Customerselector.Text) & "'"
                End If
                If Contact.Text <> "" Then
                    insertFields = insertFields & ", contact"
                    insertValues = insertValues & ", '" & SystemCommon1.fixTic(Contact.Text) & "'"
                End If
                If eMail.Text <> "" Then
                    insertFields = insertFields & ", email"
                    insertValues = insertValues & ", '" & SystemCommon1.fixTic(eMail.Text) & "'"
                End If
                If Phone.Text <> "" Then
                    insertFields = insertFields & ", phone"
                    insertValues = insertValues & ", '" & SystemCommon1.fixTic(Phone.Text) & "'"
                End If
                ' Unlike the UPDATE, the INSERT stores the address columns for every type, not
                ' only Photo.
                If Address.Text <> "" Then
                    insertFields = insertFields & ", address"
                    insertValues = insertValues & ", '" & SystemCommon1.fixTic(Address.Text) & "'"
                End If
                If City.Text <> "" Then
                    insertFields = insertFields & ", city"
                    insertValues = insertValues & ", '" & SystemCommon1.fixTic(City.Text) & "'"
                End If
                If State.Text <> "" Then
                    insertFields = insertFields & ", state"
                    insertValues = insertValues & ", '" & SystemCommon1.fixTic(State.Text) & "'"
                End If
                If zip.Text <> "" Then
                    insertFields = insertFields & ", zip"
                    insertValues = insertValues & ", '" & SystemCommon1.fixTic(zip.Text) & "'"
                End If

                If fullAddressVal.Text <> "" Then
                    insertFields = insertFields & ", fullAddressVal"
                    insertValues = insertValues & ", '" & SystemCommon1.fixTic(fullAddressVal.Text) & "'"
                End If

                If Sector.Text <> "" Then
                    insertFields = insertFields & ", sector"
                    insertValues = insertValues & ", '" & SystemCommon1.fixTic(Sector.Text) & "'"
                End If

                If IsDate(Received.Text) Then
                    insertFields = insertFields & ", received"
                    insertValues = insertValues & ", '" & SystemCommon1.MYSQLdate(CDate(Received.Text)) & "'"
                End If
                If IsDate(Desired.Text) Then
                    insertFields = insertFields & ", desired"
                    insertValues = insertValues & ", '" & SystemCommon1.MYSQLdate(CDate(Desired.Text)) & "'"
                End If
                ' Same latitude and longitude rules as in the UPDATE: decimal degrees as typed, or
                ' whole degrees plus minutes/60.
                If IsNumeric(latDegrees.Text) And Not IsNumeric(latMinutes.Text) Then
                    insertFields = insertFields & ", latitude"
                    insertValues = insertValues & ", " & latDegrees.Text
                Else
                    If IsNumeric(latDegrees.Text) And IsNumeric(latMinutes.Text) Then
                        insertFields = insertFields & ", latitude"
                        Dim lat = Int(latDegrees.Text) + (latMinutes.Text / 60)
                        insertValues = insertValues & ", " & lat
                    End If
                End If

                If IsNumeric(longDegrees.Text) And Not IsNumeric(longMinutes.Text) Then
                    insertFields = insertFields & ", longitude"
                    insertValues = insertValues & ", " & longDegrees.Text
                Else
                    If IsNumeric(longDegrees.Text) And IsNumeric(longMinutes.Text) Then
                        insertFields = insertFields & ", longitude"
                        Dim temp = Int(longDegrees.Text) + (longMinutes.Text / 60)
                        insertValues = insertValues & ", " & temp
                    End If
                End If

                ' Each checked type adds its own type column, so exactly one must be checked for a
                ' valid column list. With none checked no type is stored, whereas the UPDATE
                ' writes 'Other'.
                If Transport.Checked = True Then
                    insertFields = insertFields & ", type"
                    insertValues = insertValues & ", 'Transport'"
                End If
                If SAR.Checked = True Then
                    insertFields = insertFields & ", type"
                    insertValues = insertValues & ", 'SAR'"
                    insertFields = insertFields & ", chart"
                    insertValues = insertValues & ", '" & SystemCommon1.fixTic(GridChart.Text) & "'"
                    insertFields = insertFields & ", Grid"
                    insertValues = insertValues & ", '" & SystemCommon1.fixTic(GridNumber.Text) & "'"
                    insertFields = insertFields & ", section"
                    insertValues = insertValues & ", '" & SystemCommon1.fixTic(GridSection.Text) & "'"
                End If
                If Comm.Checked = True Then
                    insertFields = insertFields & ", type"
                    insertValues = insertValues & ", 'Comm'"
                End If
                If impactAssesssment.Checked = True Then
                    insertFields = insertFields & ", type"
                    insertValues = insertValues & ", 'ImpactAssessment'"
                End If
                If Other.Checked = True Then
                    insertFields = insertFields & ", type"
                    insertValues = insertValues & ", 'Other'"
                End If
                If Photo.Checked = True Then
                    insertFields = insertFields & ", type"
                    insertValues = insertValues & ", 'Photo'"
                End If
                If Priority.Text <> "" Then
                    insertFields = insertFields & ", priority"
                    insertValues = insertValues & ", '" & SystemCommon1.fixTic(Priority.Text) & "'"
                End If
                If Deliveryinstructions.Text <> "" Then
                    insertFields = insertFields & ", delivery"
                    insertValues = insertValues & ", '" & SystemCommon1.fixTic(Deliveryinstructions.Text) & "'"
                End If
                If objective.Text <> "" Then
                    insertFields = insertFields & ", objective"
                    insertValues = insertValues & ", '" & SystemCommon1.fixTic(objective.Text) & "'"
                End If

                ' Add accuracy field (GOOGLE VERIFICATION)
                If photoQuality <> "" Then
                    insertFields = insertFields & ", quality"
                    insertValues = insertValues & ", '" & SystemCommon1.fixTic(photoQuality) & "'"
                End If
                ' Names and values were appended in step, so the Nth column lines up with the Nth
                ' value.
                SQL = "INSERT INTO Targets (" & insertFields & ") VALUES (" & insertValues & ")"
                SQLexecute(SQL)
            End If
            ' Finds any earlier situation object for this target. Most types match by name in v00.
            ' SAR matches by chart, grid number and section in v00, v01 and v11, the columns the
            ' SAR insert below fills.
            If Not SAR.Checked Then
                SQL = "SELECT fid FROM SituationObjects WHERE incident='" & SystemCommon1.fixTic(MissionNumber.Text) & "' AND v00='" & SystemCommon1.fixTic(TargetSelector.Text) & "'"
            Else
                SQL = "SELECT fid FROM SituationObjects WHERE incident='" & SystemCommon1.fixTic(MissionNumber.Text) & "' AND v00='" & SystemCommon1.fixTic(GridChart.Text) & "' AND v01='" & SystemCommon1.fixTic(GridNumber.Text) & "' AND v11='" & SystemCommon1.fixTic(GridSection.Text) & "'"
            End If

            ds = SQLquery(SQL)
            ' Only the first match is deleted. Photo, impact and SAR targets get a fresh row
            ' further down; for Transport, Comm and Other the old row is removed and nothing
            ' replaces it.
            If Not dataEOF(ds) Then
                ' Remove this record from the SituationObjects table so that we don't have a duplicate
                SQLexecute("DELETE FROM SituationObjects WHERE fid=" & ds.Tables(0).Rows(0).Item(0))
            End If

            ' Photo and impact targets get a situation object with the raw degree and minute text,
            ' customer, objective and address details. It is tied to the Targets row by fid and
            ' marked Queued.
            If Photo.Checked = True Or impactAssesssment.Checked Then
                ' Add the situaiton objects record
                sitInsertFields = "V00"
                ' The fixBlank result is added without quotes around it, so it must be a complete
                ' SQL value on its own. The fixTic values further down are wrapped in quotes here.
                sitInsertValues = SystemCommon1.fixBlank(TargetSelector.Text)
                sitInsertFields = sitInsertFields & ", V01"
                sitInsertValues = sitInsertValues & ", " & SystemCommon1.fixBlank("1.0")
                sitInsertFields = sitInsertFields & ", V02"
                sitInsertValues = sitInsertValues & ", " & SystemCommon1.fixBlank("Queued")
                sitInsertFields = sitInsertFields & ", objName"
                sitInsertValues = sitInsertValues & ", " & SystemCommon1.fixBlank(TargetSelector.Text)
                sitInsertFields = sitInsertFields & ", V03"
                sitInsertValues = sitInsertValues & ", " & SystemCommon1.fixBlank(latDegrees.Text)
                sitInsertFields = sitInsertFields & ", V04"
                sitInsertValues = sitInsertValues & ", " & SystemCommon1.fixBlank(latMinutes.Text)
                sitInsertFields = sitInsertFields & ", V05"
                sitInsertValues = sitInsertValues & ", " & SystemCommon1.fixBlank(longDegrees.Text)
                sitInsertFields = sitInsertFields & ", V06"
                sitInsertValues = sitInsertValues & ", " & SystemCommon1.fixBlank(longMinutes.Text)
                sitInsertFields = sitInsertFields & ", Agency"
                ' Agency and tasking are always included and hold an empty string when the box is
                ' blank.
                sitInsertValues = sitInsertValues & ", '" & SystemCommon1.fixTic(Customerselector.Text) & "'"
                sitInsertFields = sitInsertFields & ", tasking"
                sitInsertValues = sitInsertValues & ", '" & SystemCommon1.fixTic(objective.Text) & "'"
                If Priority.Text <> "" Then
                    sitInsertFields = sitInsertFields & ", priority"
                    sitInsertValues = sitInsertValues & ", '" & SystemCommon1.fixTic(Priority.Text) & "'"
                End If
                If Address.Text <> "" Then
                    sitInsertFields = sitInsertFields & ", address"
                    sitInsertValues = sitInsertValues & ", '" & SystemCommon1.fixTic(Address.Text) & "'"
                End If
                If City.Text <> "" Then
                    sitInsertFields = sitInsertFields & ", city"
                    sitInsertValues = sitInsertValues & ", '" & SystemCommon1.fixTic(City.Text) & "'"
                End If
                If State.Text <> "" Then
                    sitInsertFields = sitInsertFields & ", state"
                    sitInsertValues = sitInsertValues & ", '" & SystemCommon1.fixTic(State.Text) & "'"
                End If
                If zip.Text <> "" Then
                    sitInsertFields = sitInsertFields & ", zip"
                    sitInsertValues = sitInsertValues & ", '" & SystemCommon1.fixTic(zip.Text) & "'"
                End If
                If fullAddressVal.Text <> "" Then
                    sitInsertFields = sitInsertFields & ", fullAddressVal"
                    sitInsertValues = sitInsertValues & ", '" & SystemCommon1.fixTic(fullAddressVal.Text) & "'"
                End If
                ' Add accuracy field (GOOGLE VERIFICATION)
                If photoQuality <> "" Then
                    sitInsertFields = sitInsertFields & ", quality"
                    sitInsertValues = sitInsertValues & ", '" & SystemCommon1.fixTic(photoQuality) & "'"
                End If
                If Sector.Text <> "" Then
                    sitInsertFields = sitInsertFields & ", sector"
                    sitInsertValues = sitInsertValues & ", '" & SystemCommon1.fixTic(Sector.Text) & "'"
                End If
                sitInsertFields = sitInsertFields & ", modified"
                ' modified takes the save time in the same tick format as the fid.
                sitInsertValues = sitInsertValues & ", '" & Now.ToFileTimeUtc.ToString & "'"
                sitInsertFields = sitInsertFields & ", fid"
                sitInsertValues = sitInsertValues & ", '" & targetFID.Text & "'"
                sitInsertFields = sitInsertFields & ", incident"
                sitInsertValues = sitInsertValues & ", '" & SystemCommon1.fixTic(MissionNumber.Text) & "'"
                ' Photo targets get objType 'Photo' and impact targets get 'Pin'.
                If Photo.Checked = True Then
                    sitInsertFields = sitInsertFields & ", objType"
                    sitInsertValues = sitInsertValues & ", 'Photo'"
                Else
                    If impactAssesssment.Checked = True Then
                        sitInsertFields = sitInsertFields & ", objType"
                        sitInsertValues = sitInsertValues & ", 'Pin'"
                    End If
                End If

                ' group is a reserved word in MySQL, so the column name is quoted with backticks.
                sitInsertFields = sitInsertFields & ", `group`"
                sitInsertValues = sitInsertValues & ", 'Situation'"

                SQL = "INSERT INTO SituationObjects (" & sitInsertFields & ") VALUES (" & sitInsertValues & ")"
                SQLexecute(SQL)


                ' Now we need to create a KML object to draw the box
                Dim geSlide As New XmlDocument

                ' Photo and impact targets need coordinates to place the image; without them the
                ' save stops here.
                Dim coords As String
                coords = coordinates.Text
                ' The issue is added to photoQualMessage, and a row with blank latitude and
                ' longitude still goes to outputSheet. The Exit Sub below then skips the customer
                ' record, clearForm and the summary, so the form keeps what was typed.
                If coords = "" Then
                    photoQualMessage = photoQualMessage & "Target " & TargetSelector.Text & " does not have enought inforamtion to identify its location" & vbCrLf
                    TargetSelector.Focus()

                    If photoQualMessage <> "" Then
                        Try

                            Dim vbox As New myMessageBox
                            vbox.Label1.Text = "Target " & TargetSelector.Text & " does not have enought inforamtion to identify its location"
                            vbox.Top = 100
                            vbox.Left = 100
                            vbox.Timer1.Enabled = True
                            vbox.TopMost = True
                            vbox.Button1.Text = "Continue ..."
                            vbox.Text = "TARGET PREPARATION"
                            vbox.ShowDialog()
                            vbox.Dispose()

                            ' These locals hide the latitude and longitude boxes inside this
                            ' block, so the output row gets empty coordinate columns.
                            Dim latDegrees As String = ""
                            Dim longDegrees As String = ""

                            ' The row follows the 14-column header set on load, and AIR/GND and
                            ' TYPE are always written as Air and Photo. Address, city, customer
                            ' and objective are quoted so commas inside them do not split the row.
                            outputSheet = outputSheet & TargetSelector.Text & "," & "Air" & "," & "Photo" & "," & """" & Address.Text & """" & "," & """" & City.Text & """" & "," & State.Text & "," & """" & Customerselector.Text & """" & "," & Priority.Text & "," & latDegrees & "," & longDegrees & "," & Sector.Text & "," & """" & objective.Text & """" & "," & accuracy.Text & "," & Desired.Text & vbCrLf

                        Catch ex As Exception

                        End Try
                    End If
                    Cursor = Cursors.Default
                    Exit Sub
                End If
                ' Find the space between the lat and long
                Dim sp As Integer
                Dim lat2 As String
                Dim [long] As String
                ' Splits coordinates at the N and W markers. In "35.50000N  097.25000W " the N is
                ' at position 9, so lat2 is "35.50000". The longitude is taken from position 10 up
                ' to the W at 21 and trimmed to "097.25000". A value with no N makes sp 0, and Mid
                ' then throws into the error handler.
                sp = InStr(coords, "N")
                lat2 = ""
                lat2 = Trim(lat2)
                lat2 = Mid$(coords, 1, sp - 1)
                sp = sp + 1
                [long] = Mid$(coords, sp, InStr(coords, "W") - sp)
                [long] = Trim([long])

                ' Removes the viewer table row whose fourth column, headed "target" on load,
                ' equals the target name; only the first such row goes. Exit For right after
                ' Remove ends the loop before the changed collection would be enumerated again.
                For Each r As DataRow In geDataTable.Rows
                    Dim fid = CStr(r(0))
                    Dim objName = CStr(r(1))
                    Dim ephem = CStr(r(2))
                    Dim incedent = CStr(r(3))
                    If incedent = TargetSelector.Text Then
                        geDataTable.Rows.Remove(r)
                        Exit For
                    End If
                Next

                ' The balloon text lists customer, priority, full address, the parsed latitude and
                ' longitude, and the objective. Each "&" becomes "and", since a bare ampersand
                ' would make LoadXml fail, and apostrophes are removed.
                Dim displayText As String = "Customer: " & Customerselector.Text & "   Priority: " & Priority.Text & vbCrLf & "Address:" & fullAddressVal.Text & vbCrLf & vbCrLf & "Latitude: " & Trim(lat2) & "    Longitude: " & Trim([long]) & vbCrLf & vbCrLf & objective.Text
                displayText = displayText.Replace("&", "and")
                displayText = displayText.Replace("'", "")
                Dim geSlideString As String
                ' The word "Objective" in the line built by buildTargetLine is then replaced with
                ' the same text.
                geSlideString = buildTargetLine(TargetSelector.Text, lat2, [long], displayText)
                geSlideString = geSlideString.Replace("Objective", displayText)
                [long] = Trim([long])

                Dim kmlString As String
                kmlString = "<?xml version=""1.0"" encoding=""UTF-8""?>"
                Dim kmlOperand As String
                kmlOperand = "<kml xmlns=""http://www.opengis.net/kml/2.2"" xmlns:gx=""http://www.google.com/kml/ext/2.2"" xmlns:kml=""http://www.opengis.net/kml/2.2"" xmlns:atom=""http://www.w3.org/2005/Atom"">"
                Dim endKML As String
                endKML = "</kml>"
                kmlString = kmlString & kmlOperand & geSlideString & endKML
                ' Only the target line is parsed into geSlide. Malformed XML throws here and goes
                ' to the error handler.
                geSlide.LoadXml(geSlideString)

                ' The viewer renders the slide and the image is saved as JPEG under the common
                ' application data folder, named by fid. That file is then uploaded with the fid,
                ' so the picture matches the Targets and situation object rows.
                File.WriteAllBytes(GetFolderPath(SpecialFolder.CommonApplicationData) & "\" & targetFID.Text & ".jpg", ImageBytes(ge.Get_GE_Image(geSlide), Imaging.ImageFormat.Jpeg))
                UploadFTPFiles(GetFolderPath(SpecialFolder.CommonApplicationData) & "\" & targetFID.Text & ".jpg", targetFID.Text, True)

                TargetSelector.Focus()
            End If
            ' Output coordinates are whole degrees plus minutes/60, with minutes counted as 0 when
            ' not numeric. Formatting to four places and assigning to a Double rounds the value
            ' and drops trailing zeros, so 35 and 30 give 35.5. This runs for every type, and a
            ' non-numeric degree box throws into the error handler.
            Dim wLat As Double
            Dim wLong As Double
            wLat = Format(Int(latDegrees.Text) + (If(IsNumeric(latMinutes.Text), CDbl(latMinutes.Text), 0) / 60), "00.0000")
            wLong = Format(Int(longDegrees.Text) + (If(IsNumeric(longMinutes.Text), CDbl(longMinutes.Text), 0) / 60), "00.0000")
            ' The same 14-column row as above, with the rounded coordinates.
            outputSheet = outputSheet & TargetSelector.Text & "," & "Air" & "," & "Photo" & "," & """" & Address.Text & """" & "," & """" & City.Text & """" & "," & State.Text & "," & """" & Customerselector.Text & """" & "," & Priority.Text & "," & wLat & "," & wLong & "," & Sector.Text & "," & """" & objective.Text & """" & "," & accuracy.Text & "," & Desired.Text & vbCrLf
            ' SAR targets get a grid situation object and a box drawn around the chosen part of a
            ' grid cell.
            If SAR.Checked = True Then
                ' Nine slots are made. Indexes 0 to 7 hold four latitude/longitude pairs, with
                ' latitude at even indexes and longitude at odd ones.
                Dim targetQuadCoord(8) As Double
                Dim stringList As String
                Dim valueList As String
                Dim gridCoord As Lat_Long


                ' GetGridLatLong turns "chart number" into the grid point. The cell spans 0.125
                ' degree on each side of that point, and each lettered section is one
                ' eighth-degree quarter.
                gridCoord = GetGridLatLong(GridChart.Text & " " & GridNumber.Text)
                ' Every case uses the same corner order: 0/1 highest latitude and longitude, 2/3
                ' lowest latitude with highest longitude, 4/5 highest latitude with lowest
                ' longitude, 6/7 lowest of both. A lies above the point in both latitude and
                ' longitude, B above in latitude and below in longitude, C below in latitude and
                ' above in longitude, and D below in both. Any other section text leaves every
                ' corner at 0.
                Select Case GridSection.Text
                    ' With the point at 35.0, 97.0, "All" covers 34.875 to 35.125 in latitude by
                    ' 96.875 to 97.125 in longitude.
                    Case "All"
                        targetQuadCoord(0) = gridCoord.latitude + 0.125
                        targetQuadCoord(1) = gridCoord.longitude + 0.125
                        targetQuadCoord(2) = gridCoord.latitude - 0.125
                        targetQuadCoord(3) = gridCoord.longitude + 0.125
                        targetQuadCoord(4) = gridCoord.latitude + 0.125
                        targetQuadCoord(5) = gridCoord.longitude - 0.125
                        targetQuadCoord(6) = gridCoord.latitude - 0.125
                        targetQuadCoord(7) = gridCoord.longitude - 0.125
                    ' With the point at 35.0, 97.0, section A runs from 35.0 to 35.125 in latitude
                    ' and from 97.0 to 97.125 in longitude.
                    Case "A"
                        targetQuadCoord(0) = gridCoord.latitude + 0.125
                        targetQuadCoord(1) = gridCoord.longitude + 0.125
                        targetQuadCoord(2) = gridCoord.latitude
                        targetQuadCoord(3) = gridCoord.longitude + 0.125
                        targetQuadCoord(4) = gridCoord.latitude + 0.125
                        targetQuadCoord(5) = gridCoord.longitude
                        targetQuadCoord(6) = gridCoord.latitude
                        targetQuadCoord(7) = gridCoord.longitude
                    Case "B"
                        targetQuadCoord(0) = gridCoord.latitude + 0.125
                        targetQuadCoord(1) = gridCoord.longitude
                        targetQuadCoord(2) = gridCoord.latitude
                        targetQuadCoord(3) = gridCoord.longitude
                        targetQuadCoord(4) = gridCoord.latitude + 0.125
                        targetQuadCoord(5) = gridCoord.longitude - 0.125
                        targetQuadCoord(6) = gridCoord.latitude
                        targetQuadCoord(7) = gridCoord.longitude - 0.125
                    Case "C"
                        targetQuadCoord(0) = gridCoord.latitude
                        targetQuadCoord(1) = gridCoord.longitude + 0.125
                        targetQuadCoord(2) = gridCoord.latitude - 0.125
                        targetQuadCoord(3) = gridCoord.longitude + 0.125
                        targetQuadCoord(4) = gridCoord.latitude
                        targetQuadCoord(5) = gridCoord.longitude
                        targetQuadCoord(6) = gridCoord.latitude - 0.125
                        targetQuadCoord(7) = gridCoord.longitude
                    Case "D"
                        targetQuadCoord(0) = gridCoord.latitude
                        targetQuadCoord(1) = gridCoord.longitude
                        targetQuadCoord(2) = gridCoord.latitude - 0.125
                        targetQuadCoord(3) = gridCoord.longitude
                        targetQuadCoord(4) = gridCoord.latitude
                        targetQuadCoord(5) = gridCoord.longitude - 0.125
                        targetQuadCoord(6) = gridCoord.latitude - 0.125
                        targetQuadCoord(7) = gridCoord.longitude - 0.125
                    ' A and B is the half with latitude above the point, across the full longitude
                    ' span.
                    Case "A and B"
                        targetQuadCoord(0) = gridCoord.latitude + 0.125
                        targetQuadCoord(1) = gridCoord.longitude + 0.125              ' NW
                        targetQuadCoord(2) = gridCoord.latitude
                        targetQuadCoord(3) = gridCoord.longitude + 0.125              ' NE
                        targetQuadCoord(4) = gridCoord.latitude + 0.125
                        targetQuadCoord(5) = gridCoord.longitude - 0.125             ' SW
                        targetQuadCoord(6) = gridCoord.latitude
                        targetQuadCoord(7) = gridCoord.longitude - 0.125           ' SE
                    Case "C and D"
                        targetQuadCoord(0) = gridCoord.latitude
                        targetQuadCoord(1) = gridCoord.longitude + 0.125              ' NW
                        targetQuadCoord(2) = gridCoord.latitude - 0.125
                        targetQuadCoord(3) = gridCoord.longitude + 0.125              ' NE
                        targetQuadCoord(4) = gridCoord.latitude
                        targetQuadCoord(5) = gridCoord.longitude - 0.125             ' SW
                        targetQuadCoord(6) = gridCoord.latitude - 0.125
                        targetQuadCoord(7) = gridCoord.longitude - 0.125           ' SE
                    ' A and C is the half with longitude above the point, across the full latitude
                    ' span.
                    Case "A and C"
                        targetQuadCoord(0) = gridCoord.latitude + 0.125
                        targetQuadCoord(1) = gridCoord.longitude + 0.125              ' NW
                        targetQuadCoord(2) = gridCoord.latitude - 0.125
                        targetQuadCoord(3) = gridCoord.longitude + 0.125              ' NE
                        targetQuadCoord(4) = gridCoord.latitude + 0.125
                        targetQuadCoord(5) = gridCoord.longitude
                        targetQuadCoord(6) = gridCoord.latitude - 0.125
                        targetQuadCoord(7) = gridCoord.longitude           ' SE
                    Case "B and D"
                        targetQuadCoord(0) = gridCoord.latitude + 0.125
                        targetQuadCoord(1) = gridCoord.longitude              ' NW
                        targetQuadCoord(2) = gridCoord.latitude - 0.125
                        targetQuadCoord(3) = gridCoord.longitude              ' NE
                        targetQuadCoord(4) = gridCoord.latitude + 0.125
                        targetQuadCoord(5) = gridCoord.longitude - 0.125             ' SW
                        targetQuadCoord(6) = gridCoord.latitude - 0.125
                        targetQuadCoord(7) = gridCoord.longitude - 0.125           ' SE
                End Select
                ' The columns match the SAR lookup before the delete (v00 chart, v01 grid number,
                ' v11 section), so the next save of the same grid replaces this row.
                stringList = "v00"
                valueList = "'" & SystemCommon1.fixTic(GridChart.Text) & "'"
                Dim objectList As String = "SET v0='" & GridChart.Text & "'"
                stringList = stringList & ", v01"
                valueList = valueList & ", '" & SystemCommon1.fixTic(GridNumber.Text) & "'"
                objectList = objectList & ", v01='" & GridNumber.Text & "'"
                stringList = stringList & ", objName"
                valueList = valueList & ", '" & SystemCommon1.fixTic(TargetSelector.Text) & "'"
                stringList = stringList & ", V03"
                ' degree2degMin is called with False and with True for the two parts of each
                ' coordinate. The results go in unquoted, so each must be a numeric value.
                valueList = valueList & ", " & SystemCommon1.degree2degMin(gridCoord.latitude, False)
                stringList = stringList & ", V04"
                valueList = valueList & ", " & SystemCommon1.degree2degMin(gridCoord.latitude, True)
                stringList = stringList & ", V05"
                valueList = valueList & ", " & SystemCommon1.degree2degMin(gridCoord.longitude, False)
                stringList = stringList & ", V06"
                valueList = valueList & ", " & SystemCommon1.degree2degMin(gridCoord.longitude, True)
                stringList = stringList & ", v11"
                valueList = valueList & ", '" & SystemCommon1.fixTic(GridSection.Text) & "'"
                objectList = objectList & ", v11='" & GridSection.Text & "'"
                stringList = stringList & ", v02"
                valueList = valueList & ", " & "'Queued'"
                objectList = objectList & ", v02='Queued'"


                stringList = stringList & ", incident"
                valueList = valueList & ", '" & SystemCommon1.fixTic(MissionNumber.Text) & "'"
                stringList = stringList & ", objType"
                ' objType 'Grid' sets these rows apart from the 'Photo' and 'Pin' rows written for
                ' the other types.
                valueList = valueList & ", 'Grid'"
                stringList = stringList & ", tasking"
                valueList = valueList & ", '" & SystemCommon1.fixTic(objective.Text) & "'"
                stringList = stringList & ", Agency"
                valueList = valueList & ", '" & SystemCommon1.fixTic(Customerselector.Text) & "'"
                stringList = stringList & ", fid"
                valueList = valueList & ", '" & targetFID.Text & "'"
                stringList = stringList & ", modified"
                valueList = valueList & ", '" & Now.ToFileTimeUtc.ToString & "'"
                stringList = stringList & ", `group`"
                valueList = valueList & ", 'Situation'"

                SQL = "INSERT INTO SituationObjects (" & stringList & ") VALUES (" & valueList & ")"
                SQLexecute(SQL)

                ' Read the entire file into memory in a string.
                Try
                    ' The box template is read from the program folder. If it cannot be read the
                    ' save ends quietly: the Targets and situation rows are already written, but
                    ' the customer record and clearForm are skipped.
                    Using reader As New System.IO.StreamReader(System.Windows.Forms.Application.StartupPath & "\Box-Template.kml")
                        KMLworkspace = reader.ReadToEnd()
                    End Using
                Catch ex As Exception
                    Cursor = Cursors.Default
                    Exit Sub
                End Try

                ' Replace swaps every occurrence of each placeholder, so the template must spell
                ' the placeholder names exactly as written here.
                KMLworkspace = KMLworkspace.Replace("RouteName", GridChart.Text & GridNumber.Text & GridSection.Text)
                KMLworkspace = KMLworkspace.Replace("RouteDescription", objective.Text)
                KMLworkspace = KMLworkspace.Replace("RouteStatus", "0a000000")
                ' KML puts longitude before latitude, so each point is "longitude,latitude".
                ' Point1 to Point4 take corners 0/1, 2/3, 6/7 and 4/5, going round the box rather
                ' than across it.
                KMLworkspace = KMLworkspace.Replace("Point1", CStr(targetQuadCoord(1)) & "," & CStr(targetQuadCoord(0)))
                KMLworkspace = KMLworkspace.Replace("Point2", CStr(targetQuadCoord(3)) & "," & CStr(targetQuadCoord(2)))
                KMLworkspace = KMLworkspace.Replace("Point3", CStr(targetQuadCoord(7)) & "," & CStr(targetQuadCoord(6)))
                KMLworkspace = KMLworkspace.Replace("Point4", CStr(targetQuadCoord(5)) & "," & CStr(targetQuadCoord(4)))
                ' RouteVal01 to RouteVal03 carry chart, grid number and section, and RouteVal04
                ' and RouteVal05 are emptied. The filled text stays in the KMLworkspace field.
                KMLworkspace = KMLworkspace.Replace("RouteVal01", GridChart.Text)
                KMLworkspace = KMLworkspace.Replace("RouteVal02", GridNumber.Text)
                KMLworkspace = KMLworkspace.Replace("RouteVal03", GridSection.Text)
                KMLworkspace = KMLworkspace.Replace("RouteVal04", "")
                KMLworkspace = KMLworkspace.Replace("RouteVal05", "")

                Dim msnTypeName As New DataTable
                msnTypeName.Columns.Add("Mission")
                msnTypeName.Columns.Add("Type")
                msnTypeName.Columns.Add("Feature")


                TargetSelector.Focus()
                ' With OkOnly the box can only return OK, so the list is always copied to the
                ' clipboard once it closes.
                If photoQualMessage <> "" Then
                    If MsgBox(photoQualMessage, MsgBoxStyle.OkOnly, Nothing) = MsgBoxResult.Ok Then
                        Clipboard.SetText(photoQualMessage)
                    End If
                End If
            End If

        Catch ex As Exception
            ' Shows the error box, then still tries to add an output row. If the coordinates
            ' cannot be converted, that second error is swallowed and no row is written. Either
            ' way the customer step below runs.
            Try

                Dim vbox As New myMessageBox
                vbox.Label1.Text = "An error has prevented the target from being processed. Check the target informatio, especially the coordinates to insure that they are correct."
                vbox.Top = 100
                vbox.Left = 100
                vbox.Timer1.Enabled = True
                vbox.TopMost = True
                vbox.Button1.Text = "Continue ..."
                vbox.Text = "TARGET PREPARATION"
                vbox.ShowDialog()
                vbox.Dispose()

                ' Unlike the main path, the minutes box must be numeric here too, or the row is
                ' skipped.
                Dim tarLat As Double = Format(Int(latDegrees.Text) + (latMinutes.Text / 60), "00.0000")
                Dim tarLong As Double = Format(Int(longDegrees.Text) + (longMinutes.Text / 60), "00.0000")
                outputSheet = outputSheet & TargetSelector.Text & "," & "Air" & "," & "Photo" & "," & """" & Address.Text & """" & "," & """" & City.Text & """" & "," & State.Text & "," & """" & Customerselector.Text & """" & "," & Priority.Text & "," & tarLat & "," & tarLong & "," & Sector.Text & "," & """" & objective.Text & """" & "," & accuracy.Text & "," & Desired.Text & vbCrLf
            Catch exx As Exception

            End Try
        End Try

        ' Make sure that there is a Customer record attahced to this
        SQL = "SELECT title, contact, id FROM Customers WHERE incident='" & SystemCommon1.fixTic(MissionNumber.Text) & "' AND title='" & SystemCommon1.fixTic(Customerselector.Text) & "'"
        ' Customers are keyed by mission and title. An existing row is updated only when a contact
        ' is given, and then email and phone are written only if filled in; blank ones keep their
        ' stored values.
        ds = SQLquery(SQL)
        If Not dataEOF(ds) Then
            Dim setFields As String
            dr = ds.Tables(0).Rows(0)
            setFields = ""
            If Contact.Text <> "" Then
                setFields = "contact='" & SystemCommon1.fixTic(Contact.Text) & "'"
                If eMail.Text <> "" Then
                    setFields = setFields & ", email='" & SystemCommon1.fixTic(eMail.Text) & "'"
                End If
                If Phone.Text <> "" Then
                    setFields = setFields & ", phone='" & SystemCommon1.fixTic(Phone.Text) & "'"
                End If
                SQL = "UPDATE Customers SET " & setFields & " WHERE id=" & dr.Item("id")
                SQLexecute(SQL)
            End If
        Else
            ' Add the record to the Customer table
            insertFields = "title"
            ' A new customer row uses the customer text for both title and org. org is the column
            ' fillCustomers lists, so the name appears there once the list is refilled. A blank
            ' customer is stored the same way, with empty title and org.
            insertValues = "'" & SystemCommon1.fixTic(Customerselector.Text) & "'"
            insertFields = insertFields & ", incident"
            insertValues = insertValues & ", '" & SystemCommon1.fixTic(MissionNumber.Text) & "'"
            insertFields = insertFields & ", org"
            insertValues = insertValues & ", '" & SystemCommon1.fixTic(Customerselector.Text) & "'"
            If Contact.Text <> "" Then
                insertFields = insertFields & ", contact"
                insertValues = insertValues & ", '" & SystemCommon1.fixTic(Contact.Text) & "'"
            End If
            If eMail.Text <> "" Then
                insertFields = insertFields & ", email"
                insertValues = insertValues & ", '" & SystemCommon1.fixTic(eMail.Text) & "'"
            End If
            If Phone.Text <> "" Then
                insertFields = insertFields & ", phone"
                insertValues = insertValues & ", '" & SystemCommon1.fixTic(Phone.Text) & "'"
            End If
            SQL = "INSERT INTO Customers (" & insertFields & ") VALUES (" & insertValues & ")"

            SQLexecute(SQL)
        End If
        ' Only a real click refreshes through Targetselector_SelectedIndexChanged and shows the
        ' gathered issues. Callers passing Nothing report them themselves.
        If sender IsNot Nothing Then
            Targetselector_SelectedIndexChanged(Nothing, Nothing)
            If photoQualMessage <> "" Then
                ' The list gets a header explaining the clipboard copy. OK is the only answer, so
                ' the copy always happens.
                photoQualMessage = "The processing of the target(s) has encountered issues with some of the Targets. A list of the issues is shown below." & vbCrLf & "When you have reviewed the issues and click on the OK button, the list will be available to you in your clipboard." & vbCrLf & vbCrLf & photoQualMessage
                If MsgBox(photoQualMessage, MsgBoxStyle.OkOnly, Nothing) = MsgBoxResult.Ok Then
                    Clipboard.SetText(photoQualMessage)
                End If
            End If
        End If
        Cursor = Cursors.Default
        ' clearForm restores the last contact, email, phone, priority and customer and blanks the
        ' rest. Deselecting the target afterwards leaves the form ready for the next request.
        clearForm()
        TargetSelector.SelectedIndex = -1

    End Sub

End Class
