Partial Public Class CAPF122
    Inherits Form

    ''' <summary>
    ''' Bounds are inclusive: 61 rows, 10 columns indexed 0 to 9.
    ''' </summary>
    Dim extra(60, 9) As String '1st-3rd cols are arrivals, 4th-6th are departures, 7th is LRA, 8th is linked arrival, and 9th-10th is LRA time and LRA reason
    Dim XMLstring As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
