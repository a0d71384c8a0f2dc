Imports System.IO
Imports iTextSharp.text.pdf

''' <summary>
''' Fills a PDF form template: each key of the Hashtable names a field of the template, which is
''' set to the value ("On" ticks a check box); keys the template lacks are passed over. The filled
''' form is written to the output path.
''' </summary>
Public Class FillinForm
    Public Sub Main1(ByVal fields As Hashtable, ByVal templatePath As String, ByVal outputPath As String)
        Dim reader As New PdfReader(templatePath)
        Using output As New FileStream(outputPath, FileMode.Create)
            Dim stamper As New PdfStamper(reader, output)
            Dim form As AcroFields = stamper.AcroFields
            For Each key As Object In fields.Keys
                Dim name As String = CStr(key)
                If form.GetFieldType(name) = AcroFields.FIELD_TYPE_CHECKBOX AndAlso fields(key) IsNot Nothing AndAlso CStr(fields(key)) = "On" Then
                    Dim states() As String = form.GetAppearanceStates(name)
                    form.SetField(name, If(states.Contains("On"), "On", states.FirstOrDefault(Function(s) s <> "Off")))
                ElseIf form.GetFieldType(name) <> AcroFields.FIELD_TYPE_NONE Then
                    form.SetField(name, If(fields(key) Is Nothing, "", fields(key).ToString))
                End If
            Next
            stamper.Close()
        End Using
        reader.Close()
    End Sub

    Public Sub Main(ByVal fields As Hashtable, ByVal templatePath As String, ByVal outputPath As String)
        Main1(fields, templatePath, outputPath)
    End Sub
End Class
