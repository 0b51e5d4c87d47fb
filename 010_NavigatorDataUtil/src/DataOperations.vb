' Static ADO.NET helpers that build command parameters, read typed column values by name from a
' DbDataReader, open and close connections and readers, fetch the last identity value, write a
' DataTable as text, and upsert rows in the AppSettings table. The column readers all resolve the
' ordinal with GetOrdinal and check IsDBNull before reading. On DBNull they return Nothing or a
' type default. UpdateAppSetting builds an UPDATE and an INSERT command on one caller-supplied
' connection and optional transaction, then hands both to Upsert. Upsert runs the update first and
' runs the insert only when the update changed no rows.
Imports System.Drawing
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Windows.Forms
Imports System.Data.SqlServerCe

Public Class DataOperations
    ''' <summary>
    ''' Builds a SQL Server Compact parameter without needing a command; direction defaults to
    ''' Input, so callers pass it only for output or return values.
    ''' </summary>
    Public Shared Function CreateSqlCeParameter(ByVal name As String, ByVal type As SqlDbType, ByVal value As Object, Optional ByVal direction As ParameterDirection = ParameterDirection.Input) As SqlCeParameter
        Dim p As SqlCeParameter = New SqlCeParameter
        p.ParameterName = name
        p.SqlDbType = type
        p.Direction = direction
        p.Value = value
        Return p
    End Function
    ''' <summary>
    ''' The parameter comes from cmd so its provider type matches the command, but it is not added
    ''' to cmd.Parameters; the caller must add it.
    ''' </summary>
    Public Shared Function CreateParameter(ByVal cmd As DbCommand, ByVal name As String, ByVal type As DbType, ByVal value As Object, Optional ByVal direction As ParameterDirection = ParameterDirection.Input) As DbParameter
        Dim p As IDbDataParameter = Nothing
        p = cmd.CreateParameter
        p.ParameterName = name
        p.DbType = type
        p.Direction = direction
        p.Value = value
        Return p
    End Function

    ''' <summary>
    ''' GetOrdinal throws if the column name is missing; a DBNull column yields Nothing, so callers
    ''' can tell a missing value from 0.
    ''' </summary>
    Public Shared Function GetDbDecimal(ByVal rdr As DbDataReader, ByVal columnName As String) As Decimal?
        Dim retVal As Decimal? = Nothing
        Dim columnOrdinal As Integer = -1
        columnOrdinal = rdr.GetOrdinal(columnName)
        If Not rdr.IsDBNull(columnOrdinal) Then
            retVal = rdr.GetDecimal(columnOrdinal)
        End If

        Return retVal
    End Function

    Public Shared Function GetDbInt(ByVal rdr As DbDataReader, ByVal columnName As String) As Integer?
        Dim columnOrdinal As Integer = -1
        columnOrdinal = rdr.GetOrdinal(columnName)
        ' An uninitialized nullable local starts as Nothing, which is what a DBNull column
        ' returns.
        Dim retVal As Integer?
        If Not rdr.IsDBNull(columnOrdinal) Then
            retVal = rdr.GetInt32(columnOrdinal)
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' DBNull comes back as String.Empty, so a null column and an empty string look the same to
    ''' callers.
    ''' </summary>
    Public Shared Function GetDbString(ByVal rdr As DbDataReader, ByVal columnName As String) As String
        Dim retVal As String = String.Empty
        Dim columnOrdinal As Integer = -1
        columnOrdinal = rdr.GetOrdinal(columnName)
        If Not rdr.IsDBNull(columnOrdinal) Then
            retVal = rdr.GetString(columnOrdinal)
        End If
        Return retVal
    End Function



    ''' <summary>
    ''' DBNull comes back as False, which cannot be told apart from a stored False.
    ''' </summary>
    Public Shared Function GetDbBool(ByVal rdr As DbDataReader, ByVal columnName As String) As Boolean
        Dim retVal As Boolean = False
        Dim columnOrdinal As Integer = -1
        columnOrdinal = rdr.GetOrdinal(columnName)
        If Not rdr.IsDBNull(columnOrdinal) Then
            retVal = rdr.GetBoolean(columnOrdinal)
        End If
        Return retVal
    End Function


    <Obsolete("Image type not supported, use GetDbBytes(). ")> _
    Public Shared Function GetDbImage(ByVal rdr As DbDataReader, ByVal columnName As String) As Byte()
        Dim retVal As Byte() = Nothing
        Dim columnOrdinal As Integer = -1
        columnOrdinal = rdr.GetOrdinal(columnName)
        If Not rdr.IsDBNull(columnOrdinal) Then
            retVal = DirectCast(rdr.Item(columnName), Byte())
        End If
        Return retVal
    End Function


    ''' <summary>
    ''' Reads through the name indexer and casts to Byte(), so a non-binary column throws
    ''' InvalidCastException; DBNull gives Nothing.
    ''' </summary>
    Public Shared Function GetDbBytes(ByVal rdr As DbDataReader, ByVal columnName As String) As Byte()
        Dim retVal As Byte() = Nothing
        Dim columnOrdinal As Integer = -1
        columnOrdinal = rdr.GetOrdinal(columnName)
        If Not rdr.IsDBNull(columnOrdinal) Then
            retVal = DirectCast(rdr.Item(columnName), Byte())
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' Uses DateTime.ToString with the current culture's default format; DBNull gives an empty
    ''' string.
    ''' </summary>
    Public Shared Function GetDbDateTimeString(ByVal rdr As DbDataReader, ByVal columnName As String) As String
        Dim retVal As String = ""
        Dim columnOrdinal As Integer = -1
        columnOrdinal = rdr.GetOrdinal(columnName)
        If Not rdr.IsDBNull(columnOrdinal) Then
            retVal = rdr.GetDateTime(columnOrdinal).ToString
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' DBNull leaves the default DateTime (DateTime.MinValue) rather than Nothing, so callers must
    ''' test for that value.
    ''' </summary>
    Public Shared Function GetDbDateTime(ByVal rdr As DbDataReader, ByVal columnName As String) As DateTime
        Dim retVal As DateTime
        Dim columnOrdinal As Integer = -1
        columnOrdinal = rdr.GetOrdinal(columnName)
        If Not rdr.IsDBNull(columnOrdinal) Then
            retVal = rdr.GetDateTime(columnOrdinal)
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' Open is called for any state other than Open; a Nothing connection passes through unchanged
    ''' and is returned as is.
    ''' </summary>
    Public Shared Function OpenConnection(ByRef conn As DbConnection) As DbConnection
        If conn IsNot Nothing AndAlso conn.State <> ConnectionState.Open Then
            conn.Open()
        End If
        Return conn
    End Function
    Public Shared Function GetNewIdentity(ByRef conn As DbConnection, ByRef trans As DbTransaction) As Integer
        Dim retVal As Integer = -1
        Dim cmd As DbCommand = conn.CreateCommand
        If trans IsNot Nothing Then
            cmd.Transaction = trans
        End If
        cmd.CommandText = "SELECT @@IDENTITY"
        If conn.State <> ConnectionState.Open Then conn.Open()
        Dim id As Object = cmd.ExecuteScalar
        retVal = Convert.ToInt32(id)
        Return retVal
    End Function
    Public Shared Sub CloseConnection(ByRef conn As DbConnection)
        If conn IsNot Nothing AndAlso conn.State <> ConnectionState.Closed Then
            conn.Close()
        End If
    End Sub
    Public Shared Sub CloseReader(ByRef rdr As DbDataReader)
        If rdr IsNot Nothing Then
            If Not rdr.IsClosed Then
                rdr.Close()
            End If
        End If
    End Sub
    Public Shared Sub DisplayWinDataTable(ByVal table As DataTable)
        Throw New NotImplementedException("Needs STA threading work.")

    End Sub

    ''' <summary>
    ''' Writes each row's column values followed by "; ". WriteLine(Environment.NewLine) ends the
    ''' row and adds one blank line after it. DBNull values print as empty text.
    ''' </summary>
    Public Shared Sub DisplayDataTable(ByVal table As DataTable, ByVal outStream As IO.TextWriter)

        Dim left As Integer = 0
        Dim top As Integer = 0
        For Each dr As DataRow In table.Rows
            For Each col As DataColumn In table.Columns
                outStream.Write(dr.Item(col.ColumnName).ToString & "; ")
            Next
            outStream.WriteLine(Environment.NewLine)
        Next

    End Sub

    ''' <summary>
    ''' Update-then-insert: if UpdateCommand affects 0 rows the key is taken as absent and
    ''' InsertCommand runs. For example, an existing key returns 1 from the update and the insert is
    ''' skipped; a new key gets 0 from the update and 1 from the insert. Each command's connection
    ''' is opened if needed.
    ''' </summary>
    Private Shared Function Upsert(ByRef da As DbDataAdapter) As Integer
        Dim result As Integer = 0
        If da.UpdateCommand.Connection.State <> ConnectionState.Open Then
            With da.UpdateCommand
                OpenConnection(.Connection)
            End With
        End If
        result = da.UpdateCommand.ExecuteNonQuery
        If result = 0 Then
            With da
                If .InsertCommand.Connection.State <> ConnectionState.Open Then
                    With da.InsertCommand
                        OpenConnection(.Connection)
                    End With
                End If
                result = .InsertCommand.ExecuteNonQuery
            End With
        End If
        Return result
    End Function
    Private Shared Function DetermineFactory(ByVal conn As DbConnection) As DbProviderFactory
        Dim retVal As DbProviderFactory = Nothing
        Dim isSql As Boolean = TypeOf conn Is SqlConnection
        Dim isCE As Boolean = TypeOf conn Is SqlCeConnection
        Dim isOdbc As Boolean = TypeOf conn Is System.Data.Odbc.OdbcConnection
        Dim isOleDb As Boolean = TypeOf conn Is System.Data.OleDb.OleDbConnection
        If isSql Then
            retVal = DbProviderFactories.GetFactory("System.Data.SqlClient")
        ElseIf isCE Then
            retVal = DbProviderFactories.GetFactory("System.Data.SqlServerCe.3.5")
        ElseIf isOdbc Then
            retVal = DbProviderFactories.GetFactory("System.Data.Odbc")
        ElseIf isOleDb Then
            retVal = DbProviderFactories.GetFactory("System.Data.OleDb")
        End If
        Return retVal
    End Function
    Public Shared Function UpdateAppSetting(ByVal updKey_pVal As String, ByVal updVal_pVal As String, ByVal insKey_pVal As String, ByVal insVal_pVal As String, ByRef conn As DbConnection, ByVal pFactory As DbProviderFactory, Optional ByRef trans As DbTransaction = Nothing, Optional ByVal catKey_pVal As String = "", Optional ByVal catVal_pVal As String = "") As Integer
        Dim da As DbDataAdapter = Nothing
        Dim dcb As DbCommandBuilder = Nothing
        Dim updkeyName As String
        Dim updValueName As String
        Dim insKeyPName As String
        Dim insValPName As String

        Dim catKeyPName As String
        Dim catKeyPName2 As String
        Dim paramA As DbParameter = Nothing
        Dim paramB As DbParameter
        Dim paramC As DbParameter
        Dim paramD As DbParameter = Nothing
        Dim paramE As DbParameter
        Dim paramF As DbParameter
        Dim rows As Integer = 0
        updkeyName = "@Key"
        updValueName = "@Value"
        insKeyPName = "@Key2"
        insValPName = "@Value2"
        catKeyPName = "@Category"
        catKeyPName2 = "@Category2"

        ' The adapter only carries the two commands for Upsert; no DataSet is filled or updated.
        da = pFactory.CreateDataAdapter

        With da
            .InsertCommand = pFactory.CreateCommand

            .InsertCommand.Connection = conn
            If trans IsNot Nothing Then .InsertCommand.Transaction = trans
            .InsertCommand.CommandText = "INSERT INTO AppSettings ([Key], Value, Category) VALUES (@Key2, @Value2, @Category2) "

            .UpdateCommand = pFactory.CreateCommand
            .UpdateCommand.Connection = conn
            If trans IsNot Nothing Then .UpdateCommand.Transaction = trans
            .UpdateCommand.CommandText = "UPDATE AppSettings SET Value=@Value, Category=@Category WHERE [Key] = @Key"
            OpenConnection(conn)

            paramA = .UpdateCommand.CreateParameter
            paramA.ParameterName = updkeyName
            paramA.Value = updKey_pVal
            .UpdateCommand.Parameters.Add(paramA)

            paramD = .InsertCommand.CreateParameter
            paramD.ParameterName = insKeyPName
            paramD.Value = insKey_pVal
            .InsertCommand.Parameters.Add(paramD)

            paramB = .UpdateCommand.CreateParameter
            paramB.ParameterName = updValueName
            paramB.Value = updVal_pVal
            .UpdateCommand.Parameters.Add(paramB)

            paramE = .InsertCommand.CreateParameter
            paramE.ParameterName = insValPName
            paramE.Value = insVal_pVal
            .InsertCommand.Parameters.Add(paramE)


            ' Both parameter names are fixed non-empty strings, so the test depends only on the
            ' two category values. catKey_pVal goes to the update and catVal_pVal to the insert.
            ' For example, catKey "UI" with catVal "" fails the test and Category is left
            ' unwritten.
            If catKeyPName.Trim <> String.Empty And catKey_pVal.Trim <> String.Empty And catKeyPName2 <> String.Empty And catVal_pVal.Trim <> String.Empty Then
                paramC = .UpdateCommand.CreateParameter
                paramC.ParameterName = catKeyPName
                paramC.Value = catKey_pVal
                .UpdateCommand.Parameters.Add(paramC)

                paramF = .InsertCommand.CreateParameter
                paramF.ParameterName = catKeyPName2
                paramF.Value = catVal_pVal
                .InsertCommand.Parameters.Add(paramF)
            Else
                ' Both commands are rewritten without the Category placeholder, so they match the
                ' parameters added above, none of which is @Category.
                .UpdateCommand.CommandText = "UPDATE AppSettings SET Value=@Value WHERE [Key] = @Key"
                .InsertCommand.CommandText = "INSERT INTO AppSettings ([Key], Value) VALUES (@Key2, @Value2) "
            End If

            rows += Upsert(da)
        End With
        Return rows
    End Function
End Class
