Imports System.IO
Imports iTextSharp.text.pdf

Public Class PdfTests
    ''' <summary>
    ''' Fills a template from the application folder into a new temp file named by a GUID and
    ''' returns that path.
    ''' </summary>
    Private Shared Function Filled(name As String, fields As Hashtable) As String
        Dim target As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".pdf")
        Call New FillinForm().Main1(fields, Application.StartupPath & "\" & name, target)
        Return target
    End Function

    <Fact>
    Public Sub Main1FillsTextAndTicksCheckBoxAndPassesOverUnknownKeys()
        ' A key with no matching field is passed over, and a checkbox not named stays Off.
        Dim reader As New PdfReader(Filled("ICS302L.pdf", New Hashtable From {{"V001", "99M0001"}, {"Sighting", "On"}, {"No such field", "x"}}))
        Assert.Equal("99M0001", reader.AcroFields.GetField("V001"))
        Assert.Equal("On", reader.AcroFields.GetField("Sighting"))
        Assert.Equal("Off", reader.AcroFields.GetField("Sound"))
        reader.Close()
    End Sub

    <Fact>
    Public Sub MergingFilledFormsGivesTheSumOfTheirPages()
        Dim a = Filled("ICS209.pdf", New Hashtable From {{"MISSION NUMBER", "99M0001"}})
        Dim b = Filled("ICS Form 208.pdf", New Hashtable From {{"SafetyMessage", "Be safe"}})
        Dim merged = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".pdf")
        ' Merging from file paths and combining from in-memory copies give the same count, four
        ' pages for the two forms together.
        BuildMultiPagePDF({a, b}, merged)
        Assert.Equal(4, New PdfReader(merged).NumberOfPages)
        CombinePDFs(New List(Of MemoryStream) From {New MemoryStream(File.ReadAllBytes(a)), New MemoryStream(File.ReadAllBytes(b))}, merged & "2", False)
        Assert.Equal(4, New PdfReader(merged & "2").NumberOfPages)
    End Sub
End Class
