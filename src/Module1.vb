Imports MySql
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Xml.XPath

Module Module1
    '
    ' Module-level variables
    '
    Public lLine As Integer = 0
    Public eMsg As String = ""
    Public LogTime As String = Now.ToFileTime                                   ' temporarily referece this as a global - can be used to retrieve the transaction
    Public WMIRSmode As Boolean = False
    ''' <summary>
    ''' The database connection, from the settings (section Database: Server, Database, User,
    ''' Password); unset, it is the wing_info database on this machine.
    ''' </summary>
    Friend Function DatabaseConnection() As String
        Return "server=" & r.GetSetting("ICS Toolbox", "Database", "Server", "localhost") & ";database=" & r.GetSetting("ICS Toolbox", "Database", "Database", "wing_info") &
            ";uid=" & r.GetSetting("ICS Toolbox", "Database", "User", "toolbox") & ";pwd=" & r.GetSetting("ICS Toolbox", "Database", "Password", "toolbox")
    End Function
    Public Function SQLquery(ByVal sqlString As String) As DataSet
        '
        ' Queries the toolbox SQL database with sqlStr and returns the results in a dataset
        '
        Const SQL1 As String = " FROM "
        '
        Dim sqlConnection As MySql.Data.MySqlClient.MySqlConnection
        Dim myCommand As MySql.Data.MySqlClient.MySqlCommand
        Dim myDataTable As DataTable
        Dim myDataAdapter As MySql.Data.MySqlClient.MySqlDataAdapter
        '
        Dim dataSet As New DataSet()
        Dim connectionString As String = DatabaseConnection()
        Dim sql As String = sqlString
        Dim tableName As String
        Dim i1 As Integer
        Dim i2 As Integer
        '
        sqlConnection = New MySql.Data.MySqlClient.MySqlConnection(connectionString)
        Try
            myCommand = New MySql.Data.MySqlClient.MySqlCommand(sql, sqlConnection)
            myDataTable = New DataTable()
            myDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
            sqlConnection.Open()

            myDataAdapter.SelectCommand = myCommand
            '
            ' Extract table name from sql and fill the dataset
            '
            i1 = InStr(UCase(sql), SQL1)
            i2 = InStr(i1 + 6, sql, " ")
            If i2 = 0 Then i2 = Len(sql) + 1
            tableName = Mid(sql, i1 + 6, i2 - i1 - 6)
            myDataAdapter.Fill(dataSet, tableName)
            sqlConnection.Close()
        Catch ex As MySqlException
            MessageBox.Show("Database query failed: " & ex.Message)
        Finally
            sqlConnection.Dispose()
        End Try
        Return dataSet
        '
    End Function
    Public Function SQLexecute(ByVal sqlstring As String) As Integer
        '
        ' Executes SQL statement to modify the database
        '
        '   Returns 1 of execution is successful, -1 if not
        '
        SQLexecute = 1
        Dim conStr As String = DatabaseConnection()
        Dim myConnection As New MySql.Data.MySqlClient.MySqlConnection(conStr)
        Dim myCommand As New MySql.Data.MySqlClient.MySqlCommand(sqlstring, myConnection)
        Try
            myCommand.Connection.Open()
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
            SQLexecute = -1
        Finally
            myConnection.Close()
        End Try
    End Function
    Public Function dataEOF(ByVal ds As DataSet) As Boolean
        '
        ' Takes the dataset returned by SQLquery and returns True if there are no rows in the
        ' dataset.  Returns False otherwise.
        '
        dataEOF = True      ' pessimistic execution - assume no records returned
        Try
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    dataEOF = False     ' at least one row was returned
                End If
            End If
        Catch ex As Exception
        End Try
    End Function
End Module
