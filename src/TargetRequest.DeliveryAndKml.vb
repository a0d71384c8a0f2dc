' Handles choosing a delivery method for the current mission number, and builds one KML placemark
' for a photo. Choosing "New ..." opens a dialog and inserts a new Instructions row. Choosing any
' other entry loads the stored instructions for that title into the instructions box. Both paths
' end by recomputing whether Button1 is enabled. buildTargetLine reads a template file from the
' application folder and fills its placeholder words with the photo's values.
Imports System.IO

Partial Public Class TargetRequest
    Inherits System.Windows.Forms.Form

    Private Sub deliverySelector_SelectedIndexChanged(sender As Object, e As EventArgs) Handles deliverySelector.SelectedIndexChanged
        Dim rs As DataSet
        Dim row As DataRow

        rs = Nothing
        row = Nothing

        ' "New ..." is a sentinel entry that starts creation rather than a lookup by title.
        If deliverySelector.Text = "New ..." Then
            Dim f As New newTarget
            f.Label1.Text = "Enter a descriptive short name for this delivery method. It should be discreptive enough to allow a specific delivery Instructions detail to be unique to the name."
            f.Text = "New Delivery Instructions"
            f.Panel2.Visible = True
            f.Height = 392
            If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The lock stays set while the list and text are changed here, and is cleared
                ' after both the OK and cancel paths.
                TargetselectorLock = True
                deliverySelector.Items.Add(f.NewName.Text)
                deliverySelector.Text = f.NewName.Text
                Dim Ftext As String
                Dim vtext As String
                Ftext = "Incident"
                vtext = "'" & fixTic(MissionNumber.Text) & "'"

                Ftext = Ftext & ", title"
                vtext = vtext & ", '" & fixTic(f.NewName.Text) & "'"


                ' The Instructions column is added only when the dialog's text is non-empty, so an
                ' empty entry inserts just the incident and title.
                If f.instructions.Text <> "" Then
                    Ftext = Ftext & ", Instructions"
                    vtext = vtext & ", '" & fixTic(f.instructions.Text) & "'"
                End If

                SQLexecute("INSERT INTO Instructions (" & Ftext & ") VALUES (" & vtext & ")")
                Deliveryinstructions.Text = f.instructions.Text
            Else
                ' On cancel the selection is cleared and the form is reset.
                deliverySelector.SelectedIndex = -1
                clearForm()
            End If
            TargetselectorLock = False
            f.Dispose()
        Else
            rs = SQLquery("SELECT * FROM Instructions WHERE incident='" & fixTic(MissionNumber.Text) & "' AND title='" & fixTic(deliverySelector.Text) & "'")
            ' When no row matches, the instructions box keeps its current text.
            If dataEOF(rs) Then
            Else
                row = rs.Tables(0).Rows(0)
                Deliveryinstructions.Text = row.Item("Instructions")
            End If
        End If

        Button1.Enabled = checkForButton1()
    End Sub

    Function buildTargetLine(photoName As String, photoLatitude As Double, photoLongitude As Double, photoDesc As String) As String
        Using sr As StreamReader = New StreamReader(Application.StartupPath & "\Photo-Template.kml")
            buildTargetLine = sr.ReadToEnd()

        End Using
        ' Each Replace changes every occurrence in the whole string so far, including text put in
        ' by earlier calls, so the order of these calls shapes the result.
        buildTargetLine = buildTargetLine.Replace("PhotoID", FixXML(photoName))
        buildTargetLine = buildTargetLine.Replace("DisplayName", FixXML(photoName))
        buildTargetLine = buildTargetLine.Replace("PhotoStatus", "ff00ffff")
        buildTargetLine = buildTargetLine.Replace("labelColor", "ff00ffff")
        buildTargetLine = buildTargetLine.Replace("kmlIcon", "camera.png")
        buildTargetLine = buildTargetLine.Replace("PhotoScale", "1.0")
        ' The Double is turned into text using the invariant culture's number format.
        buildTargetLine = buildTargetLine.Replace("Longitude", photoLongitude.ToString(Globalization.CultureInfo.InvariantCulture))
        ' A latitude of 45.25 becomes "45.25", even where the system uses a comma as the decimal
        ' separator.
        buildTargetLine = buildTargetLine.Replace("Latitude", photoLatitude.ToString(Globalization.CultureInfo.InvariantCulture))
        buildTargetLine = buildTargetLine.Replace("Objective", FixXML(photoDesc))

    End Function
End Class
