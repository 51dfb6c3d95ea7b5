' Stand-in for System.Data.OleDb, which Mono does not implement. It takes OleDb-style commands
' with ? placeholders and positional parameters and hands them on to SQLite (Mono.Data.Sqlite),
' so the DAO code runs unchanged against a SQLite file. A failing statement raises OleDbException
' as the real provider would. Only the members the program calls are here.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbException
        Inherits DbException

        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub

    End Class

    Public Class OleDbParameter
        Implements IDbDataParameter

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        Public Property DbType As DbType Implements IDataParameter.DbType
        Public Property Direction As ParameterDirection = ParameterDirection.Input Implements IDataParameter.Direction
        Public ReadOnly Property IsNullable As Boolean = True Implements IDataParameter.IsNullable
        Public Property ParameterName As String Implements IDataParameter.ParameterName
        Public Property SourceColumn As String Implements IDataParameter.SourceColumn
        Public Property SourceVersion As DataRowVersion Implements IDataParameter.SourceVersion
        Public Property Value As Object Implements IDataParameter.Value
        Public Property Precision As Byte Implements IDbDataParameter.Precision
        Public Property Scale As Byte Implements IDbDataParameter.Scale
        Public Property Size As Integer Implements IDbDataParameter.Size

    End Class

    ''' <summary>
    ''' Parameters in the order they were added, which is the order of the ? marks.
    ''' </summary>
    Public Class OleDbParameterCollection
        Inherits ArrayList
        Implements IDataParameterCollection

        Public Overloads Function Contains(ByVal parameterName As String) As Boolean Implements IDataParameterCollection.Contains
            Return IndexOf(parameterName) >= 0
        End Function

        Public Overloads Function IndexOf(ByVal parameterName As String) As Integer Implements IDataParameterCollection.IndexOf
            For i As Integer = 0 To Count - 1
                If CType(Me(i), IDataParameter).ParameterName = parameterName Then Return i
            Next
            Return -1
        End Function

        Public Overloads Sub RemoveAt(ByVal parameterName As String) Implements IDataParameterCollection.RemoveAt
            RemoveAt(IndexOf(parameterName))
        End Sub

        Private Property ItemByName(ByVal parameterName As String) As Object Implements IDataParameterCollection.Item
            Get
                Return Me(IndexOf(parameterName))
            End Get
            Set(ByVal value As Object)
                Me(IndexOf(parameterName)) = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' A relative Data Source is taken from the program's folder.
    ''' </summary>
    Public Class OleDbConnection
        Implements IDbConnection

        Friend ReadOnly Inner As New SqliteConnection()

        Public Property ConnectionString As String Implements IDbConnection.ConnectionString

        Public ReadOnly Property ConnectionTimeout As Integer Implements IDbConnection.ConnectionTimeout
            Get
                ' The real OleDbConnection reports its Connect Timeout, 15 seconds by default;
                ' this stub always answers 0.
                Return 0
            End Get
        End Property

        Public ReadOnly Property Database As String Implements IDbConnection.Database
            Get
                Return Inner.Database
            End Get
        End Property

        Public ReadOnly Property State As ConnectionState Implements IDbConnection.State
            Get
                Return Inner.State
            End Get
        End Property

        Public Sub Open() Implements IDbConnection.Open
            Dim builder As New DbConnectionStringBuilder()
            builder.ConnectionString = ConnectionString
            Dim file As String = CStr(builder("Data Source"))
            ' Only Data Source is read, and Provider and every other keyword are dropped, whereas
            ' the real class hands the whole string to the named OLE DB provider. An absolute Data
            ' Source passes through Path.Combine unchanged.
            Inner.ConnectionString = "Data Source=" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, file)
            Try
                Inner.Open()
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Sub

        Public Sub Close() Implements IDbConnection.Close
            Inner.Close()
        End Sub

        Public Sub ChangeDatabase(ByVal databaseName As String) Implements IDbConnection.ChangeDatabase
            Inner.ChangeDatabase(databaseName)
        End Sub

        Public Function BeginTransaction() As IDbTransaction Implements IDbConnection.BeginTransaction
            Return New OleDbTransaction(Me, Inner.BeginTransaction())
        End Function

        Public Function BeginTransaction(ByVal il As IsolationLevel) As IDbTransaction Implements IDbConnection.BeginTransaction
            Return New OleDbTransaction(Me, Inner.BeginTransaction(il))
        End Function

        Public Function CreateCommand() As IDbCommand Implements IDbConnection.CreateCommand
            Dim command As New OleDbCommand()
            command.Connection = Me
            Return command
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub

    End Class

    Public Class OleDbTransaction
        Implements IDbTransaction

        Private ReadOnly owner As OleDbConnection
        Friend ReadOnly Inner As SqliteTransaction

        Friend Sub New(ByVal owner As OleDbConnection, ByVal inner As SqliteTransaction)
            Me.owner = owner
            Me.Inner = inner
        End Sub

        Public ReadOnly Property Connection As IDbConnection Implements IDbTransaction.Connection
            Get
                Return owner
            End Get
        End Property

        Public ReadOnly Property IsolationLevel As IsolationLevel Implements IDbTransaction.IsolationLevel
            Get
                Return Inner.IsolationLevel
            End Get
        End Property

        Public Sub Commit() Implements IDbTransaction.Commit
            Inner.Commit()
        End Sub

        Public Sub Rollback() Implements IDbTransaction.Rollback
            Inner.Rollback()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub

    End Class

    Public Class OleDbCommand
        Implements IDbCommand

        Private ReadOnly parameterList As New OleDbParameterCollection()

        Public Property CommandText As String Implements IDbCommand.CommandText
        ''' <summary>
        ''' CommandTimeout is stored but never passed to SQLite. It also defaults to 0 here, rather
        ''' than the real class's 30 seconds.
        ''' </summary>
        Public Property CommandTimeout As Integer Implements IDbCommand.CommandTimeout
        Public Property CommandType As CommandType = CommandType.Text Implements IDbCommand.CommandType
        Public Property Connection As IDbConnection Implements IDbCommand.Connection
        Public Property Transaction As IDbTransaction Implements IDbCommand.Transaction
        Public Property UpdatedRowSource As UpdateRowSource Implements IDbCommand.UpdatedRowSource

        Public ReadOnly Property Parameters As IDataParameterCollection Implements IDbCommand.Parameters
            Get
                Return parameterList
            End Get
        End Property

        Public Function CreateParameter() As IDbDataParameter Implements IDbCommand.CreateParameter
            Return New OleDbParameter()
        End Function

        ''' <summary>
        ''' Each ? is bound by position to the parameter added in the same place.
        ''' </summary>
        Private Function CreateInner() As SqliteCommand
            Dim command As New SqliteCommand(CommandText, CType(Connection, OleDbConnection).Inner)
            If Transaction IsNot Nothing Then command.Transaction = CType(Transaction, OleDbTransaction).Inner
            For Each parameter As IDataParameter In parameterList
                ' Only Value crosses over; DbType, Size, Precision, Scale and Direction are
                ' ignored. So an output parameter never gets a value back, unlike with the real
                ' provider.
                command.Parameters.Add(New SqliteParameter() With {.Value = parameter.Value})
            Next
            Return command
        End Function

        Public Function ExecuteNonQuery() As Integer Implements IDbCommand.ExecuteNonQuery
            Try
                Return CreateInner().ExecuteNonQuery()
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        Public Function ExecuteReader() As IDataReader Implements IDbCommand.ExecuteReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        Public Function ExecuteReader(ByVal behavior As CommandBehavior) As IDataReader Implements IDbCommand.ExecuteReader
            Try
                Return CreateInner().ExecuteReader(behavior)
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        Public Function ExecuteScalar() As Object Implements IDbCommand.ExecuteScalar
            Try
                Return CreateInner().ExecuteScalar()
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        ''' <summary>
        ''' Cancel, Prepare and Dispose do nothing here, while the real OleDbCommand cancels a
        ''' running command, prepares the statement and releases its resources.
        ''' </summary>
        Public Sub Cancel() Implements IDbCommand.Cancel
        End Sub

        Public Sub Prepare() Implements IDbCommand.Prepare
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

End Namespace
