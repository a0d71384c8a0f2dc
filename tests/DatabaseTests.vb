''' <summary>
''' SQLexecute returns the affected row count, or -1 when the server rejects the statement. SQLquery
''' shows a "Database query failed" message and returns a data set that dataEOF reports empty.
''' </summary>
Public Class DatabaseTests
    <Fact>
    Public Sub RowRoundTripsThroughSQLexecuteAndSQLquery()
        Dim name As String = "Round trip " & Guid.NewGuid.ToString("N")
        Assert.Equal(1, SQLexecute("INSERT INTO IncidentComplex (incident, name) VALUES ('99M0001', '" & name & "')"))
        Dim ds As DataSet = SQLquery("SELECT incident FROM IncidentComplex WHERE name='" & name & "'")
        Assert.False(dataEOF(ds))
        Assert.Equal("99M0001", ds.Tables(0).Rows(0)("incident"))
    End Sub

    <Fact>
    Public Sub StatementTheServerRejectsGivesAnEmptyDataSet()
        Using watcher As New DialogWatcher()
            Dim ds As DataSet = SQLquery("SELECT nothing FROM NoSuchTable")
            Assert.True(dataEOF(ds))
            Assert.Contains("Database query failed", watcher.Messages.Single())
        End Using
        ' An insert into a missing table returns -1.
        Assert.Equal(-1, SQLexecute("INSERT INTO NoSuchTable (a) VALUES (1)"))
    End Sub
End Class
