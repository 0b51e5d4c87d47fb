' Stand-in for SQL Server Compact's SqlCeDataReader, SqlCeResultSet and SqlCeUpdatableRecord
' (System.Data.SqlServerCe): rows come from a Mono.Data.Sqlite reader, with SQLite's Int64 columns
' reported as the Int32 that SQL Server Compact's int columns give, and BINARY(n) values padded to n bytes.
Imports System.Data
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    Public Class SqlCeDataReader
        Inherits DbDataReader

        Private ReadOnly _inner As SqliteDataReader
        Private ReadOnly _command As SqliteCommand
        Private ReadOnly _closeConnection As SqlCeConnection

        Friend Sub New(ByVal inner As SqliteDataReader, ByVal command As SqliteCommand, ByVal closeConnection As SqlCeConnection)
            _inner = inner
            _command = command
            _closeConnection = closeConnection
        End Sub

        ''' <summary>A value as SQL Server Compact gives it: an integer that is not declared BIGINT is an Int32.</summary>
        Friend Shared Function ToCe(ByVal value As Object, ByVal declaredType As String) As Object
            ' A fixed-length BINARY(n) column gives its value padded with zero bytes to n, as SQL Server Compact does.
            Dim m As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(If(declaredType, ""), "^\s*BINARY\s*\(\s*(\d+)\s*\)", Text.RegularExpressions.RegexOptions.IgnoreCase)
            If m.Success AndAlso TypeOf value Is Byte() AndAlso DirectCast(value, Byte()).Length < CInt(m.Groups(1).Value) Then
                Dim padded(CInt(m.Groups(1).Value) - 1) As Byte
                Array.Copy(DirectCast(value, Byte()), padded, DirectCast(value, Byte()).Length)
                Return padded
            End If
            If TypeOf value Is Long AndAlso Not If(declaredType, "").ToUpperInvariant.Contains("BIGINT") AndAlso CLng(value) >= Integer.MinValue AndAlso CLng(value) <= Integer.MaxValue Then Return CInt(value)
            Return value
        End Function

        Public Overrides Function GetValue(ByVal ordinal As Integer) As Object
            Return ToCe(_inner.GetValue(ordinal), _inner.GetDataTypeName(ordinal))
        End Function

        Public Overrides Function GetFieldType(ByVal ordinal As Integer) As Type
            Dim t As Type = _inner.GetFieldType(ordinal)
            If t Is GetType(Long) AndAlso Not _inner.GetDataTypeName(ordinal).ToUpperInvariant.Contains("BIGINT") Then Return GetType(Integer)
            Return t
        End Function

        Public Overrides Function GetValues(ByVal values() As Object) As Integer
            Dim n As Integer = Math.Min(values.Length, FieldCount)
            For i As Integer = 0 To n - 1
                values(i) = GetValue(i)
            Next
            Return n
        End Function

        Public Overrides Function Read() As Boolean
            Return _inner.Read()
        End Function

        Public Overrides Function NextResult() As Boolean
            Return _inner.NextResult()
        End Function

        Public Overrides Sub Close()
            _inner.Close()
            _command.Dispose()
            If _closeConnection IsNot Nothing Then _closeConnection.Close()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso Not _inner.IsClosed Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return _inner.FieldCount
            End Get
        End Property

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return _inner.HasRows
            End Get
        End Property

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return _inner.IsClosed
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return _inner.RecordsAffected
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        Public Overrides Function GetName(ByVal ordinal As Integer) As String
            Return _inner.GetName(ordinal)
        End Function

        Public Overrides Function GetOrdinal(ByVal name As String) As Integer
            Return _inner.GetOrdinal(name)
        End Function

        Public Overrides Function GetDataTypeName(ByVal ordinal As Integer) As String
            Return _inner.GetDataTypeName(ordinal)
        End Function

        ''' <summary>Column types as GetFieldType gives them, so a DataTable loaded from this reader holds Int32 for int columns.</summary>
        Public Overrides Function GetSchemaTable() As DataTable
            Dim table As DataTable = _inner.GetSchemaTable()
            For Each row As DataRow In table.Rows
                row("DataType") = GetFieldType(CInt(row("ColumnOrdinal")))
            Next
            Return table
        End Function

        Public Overrides Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Return _inner.IsDBNull(ordinal)
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function

        Public Overrides Function GetBoolean(ByVal ordinal As Integer) As Boolean
            ' Each typed getter converts whatever value the column holds, so GetBoolean on a text
            ' column holding "True" succeeds here, whereas SQL Server Compact's getters do no
            ' conversion and throw when the data is not already of that type.
            Return Convert.ToBoolean(GetValue(ordinal))
        End Function

        Public Overrides Function GetByte(ByVal ordinal As Integer) As Byte
            Return Convert.ToByte(GetValue(ordinal))
        End Function

        Public Overrides Function GetBytes(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Byte, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            ' GetBytes reads the stored bytes straight from SQLite, so a short BINARY(n) value is
            ' not padded to n here, although GetValue pads it and SQL Server Compact pads it too.
            Return _inner.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetChar(ByVal ordinal As Integer) As Char
            Return Convert.ToChar(GetValue(ordinal))
        End Function

        Public Overrides Function GetChars(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Char, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return _inner.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetDateTime(ByVal ordinal As Integer) As DateTime
            Dim v As Object = GetValue(ordinal)
            If TypeOf v Is String Then Return DateTime.Parse(CStr(v), Globalization.CultureInfo.InvariantCulture)
            Return Convert.ToDateTime(v)
        End Function

        Public Overrides Function GetDecimal(ByVal ordinal As Integer) As Decimal
            Return Convert.ToDecimal(GetValue(ordinal), Globalization.CultureInfo.InvariantCulture)
        End Function

        Public Overrides Function GetDouble(ByVal ordinal As Integer) As Double
            Return Convert.ToDouble(GetValue(ordinal), Globalization.CultureInfo.InvariantCulture)
        End Function

        Public Overrides Function GetFloat(ByVal ordinal As Integer) As Single
            Return Convert.ToSingle(GetValue(ordinal), Globalization.CultureInfo.InvariantCulture)
        End Function

        Public Overrides Function GetGuid(ByVal ordinal As Integer) As Guid
            Return _inner.GetGuid(ordinal)
        End Function

        Public Overrides Function GetInt16(ByVal ordinal As Integer) As Short
            Return Convert.ToInt16(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt32(ByVal ordinal As Integer) As Integer
            Return Convert.ToInt32(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt64(ByVal ordinal As Integer) As Long
            Return Convert.ToInt64(GetValue(ordinal))
        End Function

        Public Overrides Function GetString(ByVal ordinal As Integer) As String
            Dim v As Object = GetValue(ordinal)
            If TypeOf v Is DBNull Then Throw New InvalidCastException("The value is NULL.")
            Return Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)
        End Function
    End Class

    ''' <summary>A table opened by ExecuteResultSet; each inserted record becomes an INSERT of all its columns.</summary>
    Public NotInheritable Class SqlCeResultSet
        Implements IDisposable

        ''' <summary>
        ''' Unlike SQL Server Compact's SqlCeResultSet, which is itself a data reader that can move
        ''' through, read and update rows, this class can only create records and insert them.
        ''' </summary>
        Private ReadOnly _command As SqlCeCommand
        Private ReadOnly _names As List(Of String)

        Friend Sub New(ByVal command As SqlCeCommand, ByVal names As List(Of String))
            _command = command
            _names = names
        End Sub

        Public ReadOnly Property FieldCount As Integer
            Get
                Return _names.Count
            End Get
        End Property

        Public Function CreateRecord() As SqlCeUpdatableRecord
            Return New SqlCeUpdatableRecord(_names.Count)
        End Function

        Public Sub Insert(ByVal record As SqlCeUpdatableRecord)
            Dim cmd As New SqlCeCommand("INSERT INTO [" & _command.CommandText & "] ([" & String.Join("], [", _names) & "]) VALUES (@p" & String.Join(", @p", Enumerable.Range(0, _names.Count)) & ")", CType(_command.Connection, SqlCeConnection))
            cmd.Transaction = _command.Transaction
            For i As Integer = 0 To _names.Count - 1
                cmd.Parameters.Add(New SqlCeParameter() With {.ParameterName = "@p" & i, .Value = record.Values(i)})
            Next
            cmd.ExecuteNonQuery()
        End Sub

        Public Sub Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public NotInheritable Class SqlCeUpdatableRecord
        Friend ReadOnly Values() As Object

        Friend Sub New(ByVal count As Integer)
            ReDim Values(count - 1)
            For i As Integer = 0 To count - 1
                Values(i) = DBNull.Value
            Next
        End Sub

        Public Function SetValues(ByVal values() As Object) As Integer
            Dim n As Integer = Math.Min(values.Length, Me.Values.Length)
            Array.Copy(values, Me.Values, n)
            Return n
        End Function
    End Class

End Namespace
