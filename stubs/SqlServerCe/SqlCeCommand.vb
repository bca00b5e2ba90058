' Stand-in for SQL Server Compact's SqlCeCommand: each execution hands the command text and the
' parameters on to a fresh SQLite command on the connection, so a command can run again while
' result sets it gave earlier are still being read.
Imports System.ComponentModel
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    ''' <summary>
    ''' Each execution builds a new SQLite command from the command text, the transaction and the
    ''' parameters, after checking that the connection is open. A parameter with no value is passed
    ''' as DBNull, and a DbType of Object leaves the type for SQLite to choose.
    ''' </summary>
    Public NotInheritable Class SqlCeCommand
        Inherits DbCommand

        Private ceConnection As SqlCeConnection
        Private ceTransaction As SqlCeTransaction
        Private ReadOnly ceParameters As New SqlCeParameterCollection()

        Public Sub New()
        End Sub

        Public Sub New(commandText As String)
            Me.CommandText = commandText
        End Sub

        Public Sub New(commandText As String, connection As SqlCeConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Public Overrides Property CommandText As String = ""
        Public Overrides Property CommandTimeout As Integer
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean = True
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.None

        Public Shadows Property Connection As SqlCeConnection
            Get
                Return ceConnection
            End Get
            Set(value As SqlCeConnection)
                ceConnection = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return ceConnection
            End Get
            Set(value As DbConnection)
                ceConnection = DirectCast(value, SqlCeConnection)
            End Set
        End Property

        Public Shadows Property Transaction As SqlCeTransaction
            Get
                Return ceTransaction
            End Get
            Set(value As SqlCeTransaction)
                ceTransaction = value
            End Set
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return ceTransaction
            End Get
            Set(value As DbTransaction)
                ceTransaction = DirectCast(value, SqlCeTransaction)
            End Set
        End Property

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Parameters As SqlCeParameterCollection
            Get
                Return ceParameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return ceParameters
            End Get
        End Property

        Public Shadows Function CreateParameter() As SqlCeParameter
            Return New SqlCeParameter()
        End Function

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return CreateParameter()
        End Function

        ''' <summary>An SQLite command with this command's text, transaction and parameters.</summary>
        Private Function CreateSqliteCommand() As SqliteCommand
            If ceConnection Is Nothing OrElse ceConnection.State <> ConnectionState.Open Then
                Throw New InvalidOperationException("The command needs an open connection.")
            End If
            Dim cmd As New SqliteCommand(CommandText, ceConnection.Inner)
            If ceTransaction IsNot Nothing Then cmd.Transaction = ceTransaction.Inner
            For Each p As SqlCeParameter In ceParameters
                Dim sp As New SqliteParameter(p.ParameterName, If(p.Value, DBNull.Value))
                If p.DbType <> DbType.Object Then sp.DbType = p.DbType
                cmd.Parameters.Add(sp)
            Next
            Return cmd
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = CreateSqliteCommand()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using cmd As SqliteCommand = CreateSqliteCommand()
                Return cmd.ExecuteScalar()
            End Using
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Return CreateSqliteCommand().ExecuteReader(behavior)
        End Function

        ''' <summary>
        ''' Runs the command and reads its whole result set at once; the set stays readable after
        ''' the command runs again and after the connection closes.
        ''' </summary>
        Public Function ExecuteResultSet(options As ResultSetOptions) As SqlCeResultSet
            ' The options argument is ignored in this stub, unlike SQL Server Compact, where
            ' ResultSetOptions such as Updatable and Scrollable shape the result set.
            Using cmd As SqliteCommand = CreateSqliteCommand()
                Using reader As SqliteDataReader = cmd.ExecuteReader()
                    Return New SqlCeResultSet(reader)
                End Using
            End Using
        End Function

        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>
        ''' Prepare does nothing in this stub, unlike SQL Server Compact, which compiles the command
        ''' on the data source.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

    End Class

End Namespace
