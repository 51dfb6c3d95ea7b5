Imports Mono.Data.Sqlite
Imports Business.Ledger.MOffice
Imports Business.Ledger.MOffice.TO

''' <summary>
''' A fresh database from the shipped schema, and the sample office logged in, for all tests.
''' </summary>
<SetUpFixture>
Public Class TestSetup

    Public Const OfficeNo As String = "1310100001"

    <OneTimeSetUp>
    Public Sub CreateDatabase()
        Dim bin As String = AppDomain.CurrentDomain.BaseDirectory
        File.Delete(Path.Combine(bin, "test.db"))
        Using conn As New SqliteConnection("Data Source=" & Path.Combine(bin, "test.db"))
            conn.Open()
            Using cmd As SqliteCommand = conn.CreateCommand()
                cmd.CommandText = File.ReadAllText(Path.Combine(bin, "schema.sql"))
                cmd.ExecuteNonQuery()
            End Using
        End Using
        OfficeLedger.GetInstance().SetLoginOffice(New Office(OfficeNo))
    End Sub

    ''' <summary>
    ''' The first column of the first row of a query, through the program's own connection.
    ''' </summary>
    Public Shared Function Scalar(ByVal sql As String) As Object
        Using conn As IDbConnection = DAO.ConnectionFactory.GetOpenConnection()
            Dim cmd As IDbCommand = conn.CreateCommand()
            cmd.CommandText = sql
            Return cmd.ExecuteScalar()
        End Using
    End Function

End Class
