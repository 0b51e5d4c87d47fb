' Stand-in for SQL Server Compact's SqlCeConnection and SqlCeTransaction (System.Data.SqlServerCe):
' the database file named by the connection string is opened as a SQLite database through Mono.Data.Sqlite.
Imports System.Data
Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    Public NotInheritable Class SqlCeConnection
        Inherits DbConnection

        Private _connectionString As String = ""
        Friend Inner As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            _connectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(ByVal value As String)
                _connectionString = If(value, "")
            End Set
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        ''' <summary>The file that "Data Source" names: |DataDirectory| is the AppDomain's "DataDirectory",
        ''' else its base directory; '\' separators become the platform's. Password and other keys are ignored.</summary>
        Public Overrides ReadOnly Property DataSource As String
            Get
                For Each part As String In _connectionString.Split(";"c)
                    Dim i As Integer = part.IndexOf("="c)
                    If i < 0 Then Continue For
                    Dim key As String = part.Substring(0, i).Trim.ToLowerInvariant
                    If key <> "data source" AndAlso key <> "datasource" Then Continue For
                    Dim value As String = part.Substring(i + 1).Trim.Trim(""""c, "'"c).Replace("\"c, Path.DirectorySeparatorChar)
                    Const marker As String = "|DataDirectory|"
                    If value.StartsWith(marker, StringComparison.OrdinalIgnoreCase) Then
                        Dim dir As String = TryCast(AppDomain.CurrentDomain.GetData("DataDirectory"), String)
                        If String.IsNullOrEmpty(dir) Then dir = AppDomain.CurrentDomain.BaseDirectory
                        value = Path.Combine(dir, value.Substring(marker.Length).TrimStart(Path.DirectorySeparatorChar))
                    End If
                    Return value
                Next
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                If Inner Is Nothing Then Throw New InvalidOperationException("The connection is closed.")
                ' This gives SQLite's version string, not SQL Server Compact's engine version.
                Return Inner.ServerVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(Inner Is Nothing, ConnectionState.Closed, Inner.State)
            End Get
        End Property

        ''' <summary>Like SQL Server Compact, opening a database file that does not exist fails.</summary>
        Public Overrides Sub Open()
            If Inner IsNot Nothing Then Throw New InvalidOperationException("The connection is already open.")
            Dim file As String = DataSource
            If file = "" Then Throw New ArgumentException("The connection string names no data source.")
            Dim conn As New SqliteConnection("Data Source=" & file & ";FailIfMissing=True")
            conn.Open()
            Inner = conn
        End Sub

        Public Overrides Sub Close()
            If Inner IsNot Nothing Then
                Inner.Close()
                Inner = Nothing
            End If
        End Sub

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            If Inner Is Nothing Then Throw New InvalidOperationException("The connection is closed.")
            ' The requested isolation level is ignored and SQLite's default transaction is begun,
            ' whereas SQL Server Compact applies the level asked for.
            Return New SqlCeTransaction(Me, Inner.BeginTransaction())
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New SqlCeCommand() With {.Connection = Me}
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public NotInheritable Class SqlCeTransaction
        Inherits DbTransaction

        Private ReadOnly _connection As SqlCeConnection
        Friend ReadOnly Inner As SqliteTransaction

        Friend Sub New(ByVal connection As SqlCeConnection, ByVal inner As SqliteTransaction)
            _connection = connection
            Me.Inner = inner
        End Sub

        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
        End Property

        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                Return Inner.IsolationLevel
            End Get
        End Property

        Public Overrides Sub Commit()
            Inner.Commit()
        End Sub

        Public Overrides Sub Rollback()
            Inner.Rollback()
        End Sub
    End Class

End Namespace
