' Stand-in for SQL Server Compact's SqlCeCommand, SqlCeParameter, SqlCeDataAdapter and ResultSetOptions
' (System.Data.SqlServerCe): each command runs as a Mono.Data.Sqlite command on the connection's SQLite
' database, with only the SQL that SQLite lacks rewritten.
Imports System.Data
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    <Flags()>
    Public Enum ResultSetOptions
        None = 0
        Updatable = 1
        Scrollable = 2
        Sensitive = 4
        Insensitive = 8
    End Enum

    Public NotInheritable Class SqlCeCommand
        Inherits DbCommand

        Private _connection As SqlCeConnection
        Private _transaction As SqlCeTransaction
        Private ReadOnly _parameters As New SqlCeParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal commandText As String, Optional ByVal connection As SqlCeConnection = Nothing)
            Me.CommandText = commandText
            _connection = connection
        End Sub

        Public Overrides Property CommandText As String = ""
        Public Overrides Property CommandTimeout As Integer
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
            Set(ByVal value As DbConnection)
                _connection = DirectCast(value, SqlCeConnection)
            End Set
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return _transaction
            End Get
            Set(ByVal value As DbTransaction)
                _transaction = DirectCast(value, SqlCeTransaction)
            End Set
        End Property

        Public Overrides Sub Cancel()
        End Sub

        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New SqlCeParameter()
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            ' Mono.Data.Sqlite runs every statement in the command text, so a whole script
            ' executes in one call here, whereas SQL Server Compact accepts only one statement per
            ' command.
            Using cmd As SqliteCommand = ToSqlite()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using cmd As SqliteCommand = ToSqlite()
                Return SqlCeDataReader.ToCe(cmd.ExecuteScalar(), Nothing)
            End Using
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Dim cmd As SqliteCommand = ToSqlite()
            Return New SqlCeDataReader(cmd.ExecuteReader(behavior And Not CommandBehavior.CloseConnection), cmd, If((behavior And CommandBehavior.CloseConnection) <> 0, _connection, Nothing))
        End Function

        ''' <summary>A table opened for inserting rows (CommandType TableDirect, CommandText the table name).</summary>
        Public Function ExecuteResultSet(ByVal options As ResultSetOptions) As SqlCeResultSet
            ' The options argument is ignored and only the column names are read, whereas SQL
            ' Server Compact's ExecuteResultSet honours options such as Scrollable and Updatable.
            Dim names As New List(Of String)
            Using rdr As DbDataReader = ExecuteReader(CommandBehavior.SchemaOnly)
                For i As Integer = 0 To rdr.FieldCount - 1
                    names.Add(rdr.GetName(i))
                Next
            End Using
            Return New SqlCeResultSet(Me, names)
        End Function

        Private Function ToSqlite() As SqliteCommand
            If _connection Is Nothing OrElse _connection.Inner Is Nothing Then Throw New InvalidOperationException("The command's connection is not open.")
            Dim cmd As SqliteCommand = _connection.Inner.CreateCommand()
            If _transaction IsNot Nothing Then cmd.Transaction = _transaction.Inner
            cmd.CommandText = If(CommandType = CommandType.TableDirect, "SELECT * FROM [" & CommandText & "]", Translate(CommandText))
            For Each p As SqlCeParameter In _parameters
                cmd.Parameters.Add(New SqliteParameter(If(p.ParameterName.StartsWith("@"), "", "@") & p.ParameterName, If(p.Value, DBNull.Value)))
            Next
            Return cmd
        End Function

        Private Shared ReadOnly TopPattern As New Regex("\bSELECT(\s+DISTINCT)?\s+TOP\s*\(?\s*(\d+|@\w+)\s*\)?", RegexOptions.IgnoreCase)

        ''' <summary>Rewrites what SQLite lacks: @@IDENTITY, SELECT TOP (n), LEN(, CONVERT(type, x).</summary>
        Friend Shared Function Translate(ByVal sql As String) As String
            ' SQL Server Compact runs its own SQL as written, but here only these forms are
            ' rewritten and any other T-SQL reaches SQLite unchanged; for example SELECT TOP (5)
            ' Name FROM Labs becomes SELECT Name FROM Labs LIMIT 5.
            sql = Regex.Replace(sql, "@@IDENTITY", "last_insert_rowid()", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "\bLEN\(", "length(", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "\bCONVERT\(\s*(\w+)\s*,\s*([^()]*(\([^()]*\))?[^()]*)\)", "CAST($2 AS $1)", RegexOptions.IgnoreCase)
            Dim m As Match = TopPattern.Match(sql)
            While m.Success
                ' The LIMIT goes where this SELECT ends: at the parenthesis that closes it, or the end.
                Dim depth As Integer = 0, i As Integer = m.Index + m.Length
                While i < sql.Length AndAlso Not (sql(i) = ")"c AndAlso depth = 0)
                    If sql(i) = "("c Then depth += 1
                    If sql(i) = ")"c Then depth -= 1
                    i += 1
                End While
                sql = sql.Substring(0, m.Index) & "SELECT" & m.Groups(1).Value & sql.Substring(m.Index + m.Length, i - m.Index - m.Length) & " LIMIT " & m.Groups(2).Value & sql.Substring(i)
                m = TopPattern.Match(sql)
            End While
            Return sql
        End Function
    End Class

    Public NotInheritable Class SqlCeParameter
        Inherits DbParameter

        Public Sub New()
        End Sub

        Public Sub New(ByVal parameterName As String, ByVal dbType As SqlDbType, ByVal size As Integer, ByVal direction As ParameterDirection, ByVal isNullable As Boolean, ByVal precision As Byte, ByVal scale As Byte, ByVal sourceColumn As String, ByVal sourceVersion As DataRowVersion, ByVal value As Object)
            Me.ParameterName = parameterName
            Me.SqlDbType = dbType
            Me.Size = size
            Me.Direction = direction
            Me.IsNullable = isNullable
            Me.Precision = precision
            Me.Scale = scale
            Me.SourceColumn = sourceColumn
            Me.SourceVersion = sourceVersion
            Me.Value = value
        End Sub

        ''' <summary>
        ''' ToSqlite binds only ParameterName and Value, so SqlDbType, DbType, Size, Precision,
        ''' Scale and Direction have no effect on the command here, unlike in SQL Server Compact.
        ''' </summary>
        Public Property SqlDbType As SqlDbType = SqlDbType.NVarChar
        Public Overrides Property DbType As DbType = DbType.String
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        Public Overrides Sub ResetDbType()
            DbType = DbType.String
        End Sub
    End Class

    Public NotInheritable Class SqlCeParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly _items As New List(Of SqlCeParameter)

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return _items
            End Get
        End Property

        Public Overrides Function Add(ByVal value As Object) As Integer
            _items.Add(DirectCast(value, SqlCeParameter))
            Return _items.Count - 1
        End Function

        Public Overrides Sub AddRange(ByVal values As Array)
            For Each v As Object In values
                Add(v)
            Next
        End Sub

        Public Overrides Sub Clear()
            _items.Clear()
        End Sub

        Public Overrides Function Contains(ByVal value As Object) As Boolean
            Return _items.Contains(TryCast(value, SqlCeParameter))
        End Function

        Public Overrides Function Contains(ByVal value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            DirectCast(_items, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return _items.GetEnumerator()
        End Function

        Public Overrides Function IndexOf(ByVal value As Object) As Integer
            Return _items.IndexOf(TryCast(value, SqlCeParameter))
        End Function

        Public Overrides Function IndexOf(ByVal parameterName As String) As Integer
            Return _items.FindIndex(Function(p) String.Equals(p.ParameterName.TrimStart("@"c), parameterName.TrimStart("@"c), StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            _items.Insert(index, DirectCast(value, SqlCeParameter))
        End Sub

        Public Overrides Sub Remove(ByVal value As Object)
            _items.Remove(DirectCast(value, SqlCeParameter))
        End Sub

        Public Overrides Sub RemoveAt(ByVal index As Integer)
            _items.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(ByVal parameterName As String)
            RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Function GetParameter(ByVal index As Integer) As DbParameter
            Return _items(index)
        End Function

        Protected Overrides Function GetParameter(ByVal parameterName As String) As DbParameter
            Return _items(IndexOf(parameterName))
        End Function

        Protected Overrides Sub SetParameter(ByVal index As Integer, ByVal value As DbParameter)
            _items(index) = DirectCast(value, SqlCeParameter)
        End Sub

        Protected Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As DbParameter)
            _items(IndexOf(parameterName)) = DirectCast(value, SqlCeParameter)
        End Sub
    End Class

    ''' <summary>
    ''' Only the DbDataAdapter base is here: this class lacks SQL Server Compact's constructors that
    ''' take a command, or SQL text and a connection, and it has no typed command properties.
    ''' </summary>
    Public NotInheritable Class SqlCeDataAdapter
        Inherits DbDataAdapter
    End Class

End Namespace
