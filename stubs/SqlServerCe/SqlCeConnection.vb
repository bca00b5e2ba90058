' Stand-in for SQL Server Compact's SqlCeConnection: opens the database file named by the
' connection string's Data Source as an SQLite database through Mono.Data.Sqlite.
Imports System.ComponentModel
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    Public NotInheritable Class SqlCeConnection
        Inherits DbConnection

        Private strConnectionString As String = ""
        Friend Inner As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return strConnectionString
            End Get
            Set(value As String)
                If State <> ConnectionState.Closed Then Throw New InvalidOperationException("The connection is open.")
                strConnectionString = If(value, "")
                If Inner IsNot Nothing Then Inner.Dispose()
                Inner = Nothing
            End Set
        End Property

        ''' <summary>
        ''' The SQLite connection string: only Data Source is handed on, with |DataDirectory| resolved
        ''' and backslashes turned into '/'. Password, Persist Security Info and the other SQL CE keys
        ''' are dropped. A file that doesn't exist fails to open, as in SQL CE.
        ''' </summary>
        Private Function SqliteConnectionString() As String
            Dim cs As New DbConnectionStringBuilder() With {.ConnectionString = strConnectionString}
            Dim strFile As String = If(cs.ContainsKey("Data Source"), CStr(cs("Data Source")), "")
            If strFile.IndexOf("|DataDirectory|", StringComparison.OrdinalIgnoreCase) >= 0 Then
                Dim strDir As String = TryCast(AppDomain.CurrentDomain.GetData("DataDirectory"), String)
                If String.IsNullOrEmpty(strDir) Then strDir = AppDomain.CurrentDomain.BaseDirectory
                strFile = IO.Path.Combine(strDir, strFile.Substring(strFile.IndexOf("|DataDirectory|", StringComparison.OrdinalIgnoreCase) + 15).TrimStart("\"c, "/"c))
            End If
            Dim sqlite As New DbConnectionStringBuilder()
            sqlite("Data Source") = strFile.Replace("\"c, "/"c)
            sqlite("FailIfMissing") = "True"
            Return sqlite.ConnectionString
        End Function

        Public Overrides Sub Open()
            If Inner Is Nothing Then Inner = New SqliteConnection(SqliteConnectionString())
            Inner.Open()
        End Sub

        Public Overrides Sub Close()
            If Inner IsNot Nothing Then Inner.Close()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        <Browsable(False)>
        Public Overrides ReadOnly Property State As ConnectionState
            Get
                If Inner Is Nothing Then Return ConnectionState.Closed
                Return Inner.State
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Dim cs As New DbConnectionStringBuilder() With {.ConnectionString = strConnectionString}
                Return If(cs.ContainsKey("Data Source"), CStr(cs("Data Source")), "")
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                If State <> ConnectionState.Open Then Throw New InvalidOperationException("The connection is not open.")
                ' This gives the SQLite engine's version, not an SQL CE version number.
                Return Inner.ServerVersion
            End Get
        End Property

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Public Shadows Function BeginTransaction() As SqlCeTransaction
            Return BeginTransaction(IsolationLevel.ReadCommitted)
        End Function

        Public Shadows Function BeginTransaction(isolationLevel As IsolationLevel) As SqlCeTransaction
            Return DirectCast(BeginDbTransaction(isolationLevel), SqlCeTransaction)
        End Function

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            If State <> ConnectionState.Open Then Throw New InvalidOperationException("The connection is not open.")
            ' The isolation level asked for is not passed to SQLite here, while SQL CE applies the
            ' level it is given.
            Return New SqlCeTransaction(Me, Inner.BeginTransaction())
        End Function

        Public Shadows Function CreateCommand() As SqlCeCommand
            Return New SqlCeCommand() With {.Connection = Me}
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return CreateCommand()
        End Function

    End Class

End Namespace
