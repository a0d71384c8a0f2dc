''' <summary>
''' Drives an asset entry form; loading it clears the fields and sets the wing from WingID. When the
''' call sign field loses focus with changed text, the first asset matching the organization, call
''' sign and wing fills the fields. When the home base field changes, its text becomes an airport
''' identifier whose latitude and longitude are looked up. lastEntry, set by the shared GotFocus
''' handler, tells both LostFocus handlers whether the text changed.
''' </summary>
Public Class AssetDetailEntry
    Public lastEntry As String = ""
    Private Sub AssetDetailEntry_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        clearForm()
    End Sub

    Public Sub clearForm()
        assetID.Text = ""
        ' The call sign field is not reset here.
        wing.Text = WingID

        assetType.Text = ""
        model.Text = ""
        homeBase.Text = ""
        latitude.Text = ""
        longitude.Text = ""
    End Sub
    Private Sub callSign_GotFocus(sender As Object, e As EventArgs) Handles callSign.GotFocus, homeBase.GotFocus
        lastEntry = sender.text
    End Sub

    Private Sub callSign_LostFocus(sender As Object, e As EventArgs) Handles callSign.LostFocus
        If callSign.Text <> lastEntry Then
            ' perform look-up for existing asset in database

            Dim assetLook = SQLquery("SELECT * FROM assets WHERE organization='" & fixTic(myOrganization) & "' AND assetCallSign='" & fixTic(callSign.Text) & "' AND wing='" & fixTic(WingID) & "'")
            Dim d As DataRow
            ' With no match, the fields keep their current values.
            If dataEOF(assetLook) = False Then
                ' read in record
                d = assetLook.Tables(0).Rows(0)
                assetID.Text = d("assetID").ToString
                wing.Text = d("wing").ToString
                assetType.Text = d("assetType").ToString
                model.Text = d("model").ToString
                homeBase.Text = d("assetHomeBase").ToString
                latitude.Text = d("latitude").ToString
                longitude.Text = d("longitude").ToString

            End If
        End If
    End Sub

    Private Sub homeBase_LostFocus(sender As Object, e As EventArgs) Handles homeBase.LostFocus
        If homeBase.Text <> lastEntry Then
            Dim d As DataRow
            Dim ident As String = homeBase.Text
            Select Case ident
                Case ""
                Case Else
                    ' Example: "kabc field" loses its leading K, is cut at the first space to
                    ' "abc", then becomes "ABC"; empty text skips this and is queried as is.
                    If UCase(Mid(ident, 1, 1)) = "K" Then ident = Mid(ident, 2, Len(ident) - 1)
                    Dim p As Integer = InStr(ident, " ")
                    If p > 1 Then ident = Mid(ident, 1, p - 1)
                    ident = Trim(UCase(ident))
            End Select
            Dim aprts As DataSet = SQLquery("SELECT latitude, longitude FROM pubarpts WHERE ident='" & fixTic(ident) & "'")
            If dataEOF(aprts) = False Then
                d = aprts.Tables(0).Rows(0)
                ' OK first get the airport data
                latitude.Text = d("latitude")
                longitude.Text = d("longitude")
                Return
            End If
            ' No airport matched, so the old coordinates are cleared.
            latitude.Text = ""
            longitude.Text = ""
        End If
    End Sub
End Class
