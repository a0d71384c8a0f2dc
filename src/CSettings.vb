Imports System.IO

''' <summary>
''' The program's settings store: GetSetting and SaveSetting in the shape of Visual Basic's own,
''' kept in settings.xml in the user's application-data folder so that the next run reads them back.
''' Application, section and key are matched without regard to case.
''' </summary>
Public Class CSettings
    Private ReadOnly values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly settingsFile As String

    Public Sub New(ByVal loadSaved As Boolean)
        settingsFile = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "NewToolbox", "settings.xml")
        If loadSaved AndAlso File.Exists(settingsFile) Then
            For Each s As XElement In XDocument.Load(settingsFile).Root.Elements("setting")
                values(s.@key) = s.Value
            Next
        End If
    End Sub

    Public Function GetSetting(ByVal appName As String, ByVal section As String, ByVal key As String, Optional ByVal defaultValue As String = "") As String
        Dim value As String = Nothing
        If values.TryGetValue(appName & "\" & section & "\" & key, value) Then Return value
        Return defaultValue
    End Function

    Public Sub SaveSetting(ByVal appName As String, ByVal section As String, ByVal key As String, ByVal setting As String)
        values(appName & "\" & section & "\" & key) = setting
        Directory.CreateDirectory(Path.GetDirectoryName(settingsFile))
        Dim doc As New XElement("settings")
        For Each pair In values
            doc.Add(New XElement("setting", New XAttribute("key", pair.Key), pair.Value))
        Next
        doc.Save(settingsFile)
    End Sub
End Class
