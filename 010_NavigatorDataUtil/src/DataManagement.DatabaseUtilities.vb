Imports NavigatorDataUtil.CommonND
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Security.Cryptography
Imports System.IO
Imports System.Data.Common
Imports System.Data.Linq

Partial Public Class DataManagement
#Region "MEMBERS"

#End Region

#Region "CTOR"

#End Region

#Region "PROCEDURES"

  ''' <summary>
  ''' Runs a SQL script as a transaction that is either committed once it successfully completes or
  ''' rolled back if any statement in the script fails or there is another exception. 
  ''' </summary>
  ''' <param name="conn">The SQL connection; it is opened here if it is not already open.</param>
  ''' <param name="scriptText">The complete script text. Caller is responsible for getting it.</param>
  ''' <returns>A DataTable of result sets, or a table with a row of statement and rows affected for non-query.</returns>
  ''' <remarks></remarks>
  Private Shared Function RunSqlScript(ByRef conn As DbConnection,
                                       ByVal scriptText As String,
                                       Optional ByRef logger As log4net.ILog = Nothing) As DataTable

   'Locals
   Dim dt As New DataTable
   Dim sqlCmds() As String = Nothing
   Dim cmdCount As Integer = 0
   Dim isSelect As Boolean = False
   Dim rowsAff As Integer = 0
   Dim totalRowsAffected As Integer = 0
   Dim sqlTrans As DbTransaction = Nothing
   Dim sqlCmd As DbCommand = Nothing
   Dim sqlReader As DbDataReader = Nothing
   Dim sqlCmdsSelectNonSelectCount As Integer

   'A strategy is to divide the script into n parts using a delimiter after each statement.
   Try
    ' Every ';' ends a piece, so a script must not use ';' inside string literals or comments. A
    ' trailing ';' leaves an empty piece that is skipped.
    sqlCmds = (scriptText).Split(";"C)

    'Cycle through the array. If the statement is a select use ExecuteReader, otherwise use ExecuteNonQuery.
    'Use a counter to add a new row to a table that will be returned as a value.
    cmdCount = sqlCmds.Count

    'Every connection uses a transaction, so open now and begin the scope of the trasaction.
    If conn.State <> ConnectionState.Open Then
     conn.Open()
    End If
    sqlTrans = conn.BeginTransaction

    'Create a counting object that will track how many legit Sql Statements are in the script (for each, any that are real
    'are either selects, non-select or 'don't run', the later is determined using the expression !sqlCmds(sqlCmdsSelectNonSelectCount).substring(0,2) <> "--"
    sqlCmdsSelectNonSelectCount = 0

    'Set up the command object that will be re-used for each statement in the script with the new transaction
    sqlCmd = conn.CreateCommand
    sqlCmd.Transaction = sqlTrans

    Dim isFirstInsert As Boolean = True
    For Each sql As String In sqlCmds
     rowsAff = -1 'Useful for table row in case there is significant info in the reason a statement fails
     If sql.Trim.Length >= 2 Then
      ' A piece is skipped whole when its trimmed text starts with "--", including any statement
      ' on the lines after that comment.
      If sql.Trim.Substring(0, 2) <> "--" Then
       'Only run statements which are neither comments nor empty strings.
       sqlCmd.Transaction = sqlTrans
       sqlCmd.CommandText = sql

       ' Only the first six characters decide the path. A statement starting with SELECT returns
       ' rows, and anything else reports a rows-affected row.
       If sql.Trim.Length >= 6 AndAlso sql.Trim.Substring(0, 6).ToUpper = "SELECT" Then
        'Selects are handled by manually loading into the datatable.
        sqlReader = sqlCmd.ExecuteReader
        ' Selects and non-selects share dt, so a mixed script returns one table carrying both the
        ' result columns and the Statement/RowsAffected columns.
        dt.Load(sqlReader, LoadOption.OverwriteChanges)
       Else
        If isFirstInsert Then
         ' Added only once, on the first non-select, so later rows reuse the same two columns.
         dt.Columns.Add(New DataColumn("Statement", Type.GetType("System.String")))
         dt.Columns.Add(New DataColumn("RowsAffected", Type.GetType("System.Int32")))
         isFirstInsert = False
        End If
        'Non selects are handled by ExecuteNonQuery
        rowsAff = sqlCmd.ExecuteNonQuery
        totalRowsAffected = totalRowsAffected + rowsAff
        Dim rowDebug As DataRow = dt.NewRow
        sqlCmdsSelectNonSelectCount += 1
        rowDebug("Statement") = sql
        rowDebug("RowsAffected") = rowsAff
        dt.Rows.Add(rowDebug)
       End If
       DataOperations.CloseReader(sqlReader)

       'Figure out it is might be an SP call
       isSelect = ((sql.Contains("?") Or sql.Contains("@")))

      Else
       'This statement can be discounted for overall success rate because it wasn't run as part of the transaction.
       cmdCount = cmdCount - 1
      End If
     ElseIf sql.Trim = String.Empty Then
      cmdCount = cmdCount - 1
     End If

     isSelect = False
    Next

    sqlTrans.Commit()

   Catch ex As Exception
    If logger IsNot Nothing Then logger.Error(ex.ToString)
    DataOperations.CloseReader(sqlReader)
    ' The transaction is rolled back and the exception rethrown, so no partial table is returned.
    If sqlTrans IsNot Nothing Then sqlTrans.Rollback()
    Throw

   Finally
    ' The connection is closed here even when the caller opened it beforehand.
    DataOperations.CloseConnection(conn)
   End Try

   Return dt
  End Function

  ''' <summary>
  ''' Computes the hash code for a byte array using MD5 algorithm.
  ''' </summary>
  ''' <param name="rawData"></param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Shared Function ComputeHash(ByVal rawData As Byte()) As Byte() 'Here's a way to print to console if log4net had that appender: hashInBits.Select(Function(x) x.ToString("X2"))
   ' MD5 always yields a 16-byte hash; a new algorithm instance is created on every call.
   Dim myAlg As HashAlgorithm = HashAlgorithm.Create("MD5")
   Dim hashInBits() As Byte = myAlg.ComputeHash(rawData)
   Return hashInBits
  End Function

#Region "EXCEPTIONS"
  ''' <summary>
  ''' Does some or all of the following with the exception message given:
  ''' 1. Print it to the LINQPad console.
  ''' 2. Log it using log4net. The level used is error.
  ''' </summary>
  ''' <param name="e">The exception; can be null to simply log another type of error message.</param>
  ''' <param name="headText">Text prepended to the log message, or by itself if Exception is null; no linefeeds are added.</param>
  ''' <param name="tailText">Text appended to the log message; no linefeeds are added.</param>
  ''' <param name="iLog">The log4net ILog object to log to, possibly null if not logging (for non-fatal exceptions).</param>
  ''' <remarks></remarks>
  ''' <history>
  '''Regression testing should be done for regions of code that call into this method because mistakes, particularly changes to log4net.ILog.Error() overloads or use of the iLog parametert, were not caught by the compiler
  ''' </history>
  Private Shared Sub ReportException_DONTUSE(ByRef e As Exception,
                                ByVal headText As String,
                                ByVal tailText As String,
                                ByRef iLog As log4net.ILog,
   dialogType As ErrorDialogMessageType)

   ' A null exception throws instead of logging headText by itself.
   If e Is Nothing Then
    Throw New NavigatorDataException("An exception was to be reported but the Exception is NULL.", Nothing)
   End If

   ' Without a logger only the message goes to the console; headText, tailText and dialogType are
   ' ignored.
   If iLog Is Nothing Then
    Console.WriteLine(e.Message() & Environment.NewLine() & " (This message was not logged.) ")
    Exit Sub
   End If

   ' A dialogType other than these three writes nothing to the console but is still logged.
   Select Case dialogType
    Case ErrorDialogMessageType.Full
     Console.WriteLine(headText + e.Message + tailText)
    Case ErrorDialogMessageType.IncludeHead
     Console.WriteLine(headText + e.Message)
    Case ErrorDialogMessageType.IncludeTail
     Console.WriteLine(e.Message + tailText)
   End Select

   Try
    'Not red sure that the preferred method is appropriate
    iLog.Error(headText + e.ToString + tailText, DirectCast(e, Exception))
   Catch ex As Exception
    Throw ex
   End Try

  End Sub


#End Region
  ''' <summary>
  ''' Deletes all data from a database EXCEPT the AppSetting table.
  ''' </summary>
  ''' <returns>The number of tables that were affected by data deletion.</returns>
  ''' <remarks>THIS IS NOT USED BY THE SPRINTER ACTIVATION CODE/APP.</remarks>
  Private Function ClearDatabase() As Integer

   Dim labSection = From ls In _linq.LabSections
      Select ls

   Dim labFile = From lf In _linq.LabFiles
      Select lf

   Dim file = From f In _linq.Files
      Select f

   Dim lab = From l In _linq.Labs
      Select l

   Dim section = From s In _linq.Sections
      Select s

   Dim labPack = From lp In _linq.LabPacks
      Select lp

   Dim deleteCount As Integer = 0


   Try

    'Fetch and open the connection. Linq does not automanage a connection opened Outside its context.
    DataOperations.OpenConnection(_linq.Connection)

    ' All three batches share this transaction; nothing is kept unless the commit below is
    ' reached.
    _linq.Transaction = _linq.Connection.BeginTransaction

    'Files
    _linq.LabSections.DeleteAllOnSubmit(labSection)
    _linq.LabFiles.DeleteAllOnSubmit(labFile)
    ' After a successful SubmitChanges the change set is empty, so each count covers only the rows
    ' queued in its own batch. The total is a row count, not a table count.
    deleteCount += _linq.GetChangeSet.Deletes.Count

    Try
     _linq.SubmitChanges()
    Catch ex As Exception
     Dim msg As New System.Text.StringBuilder
     If _linq.ChangeConflicts.Count > 0 Then
      For Each cc As ObjectChangeConflict In _linq.ChangeConflicts
       msg.AppendLine(cc.IsDeleted)
       msg.AppendLine(cc.IsResolved)
       cc.Resolve(RefreshMode.KeepChanges)
      Next
     Else
      _logger.Error(ex.ToString)
     End If
     Throw
    End Try

    ' Each batch is submitted before the next is queued. The LabSections and LabFiles rows are
    ' gone before Files, Labs and Sections, and LabPacks are deleted last.
    _linq.Files.DeleteAllOnSubmit(file)
    _linq.Labs.DeleteAllOnSubmit(lab)
    _linq.Sections.DeleteAllOnSubmit(section)
    deleteCount += _linq.GetChangeSet.Deletes.Count

    Try
     _linq.SubmitChanges()
    Catch ex As Exception
     Dim msg As New System.Text.StringBuilder
     If _linq.ChangeConflicts.Count > 0 Then
      For Each cc As ObjectChangeConflict In _linq.ChangeConflicts
       msg.AppendLine(cc.IsDeleted)
       msg.AppendLine(cc.IsResolved)
       cc.Resolve(RefreshMode.KeepChanges)
      Next
     Else
      _logger.Error(ex.ToString)
     End If
     Throw
    End Try

    _linq.LabPacks.DeleteAllOnSubmit(labPack)
    deleteCount += _linq.GetChangeSet.Deletes.Count

    Try
     _linq.SubmitChanges()
    Catch ex As Exception
     Dim msg As New System.Text.StringBuilder
     If _linq.ChangeConflicts.Count > 0 Then
      For Each cc As ObjectChangeConflict In _linq.ChangeConflicts
       msg.AppendLine(cc.IsDeleted)
       msg.AppendLine(cc.IsResolved)
       cc.Resolve(RefreshMode.KeepChanges)
      Next
     Else
      _logger.Error(ex.ToString)
     End If
     Throw
    End Try

    _linq.Transaction.Commit()

   Catch ex As Exception
    _logger.Error(ex.ToString)
    If _linq.Transaction IsNot Nothing Then
     _linq.Transaction.Rollback()
    End If
    ' Any failure rolls back every batch, so 0 is reported even if
    ' some batches were submitted.
    deleteCount = 0
   Finally
    ' Cleared so later work on the shared context does not run under this finished transaction.
    _linq.Transaction = Nothing
    DataOperations.CloseConnection(_linq.Connection)
   End Try

   Return deleteCount
  End Function

  ''' <summary>
  ''' Takes a required table and its parent and returns a SKU which can become part of an entity
  ''' </summary>
  ''' <param name="tableType">A member of the NavigatorTable enumeration (returns the parent to this table)</param>
  ''' <param name="parentSKU">The parent which precedes this table in the DB hierarchy</param>
  ''' <returns>A SKU that can then be used in an entity; otherwise, an empty string </returns>
  ''' <remarks></remarks>
 Public Function GenerateStrictSKU(ByVal tableType As NavigatorTable, ByVal parentSKU As String) As Object
        Dim newSKU As String = ""
        Dim maxSKU As String
        Dim startSKU As String
        Dim testSKU As String = ""
        Dim baseNum As Integer = -1
        If tableType = NavigatorTable.Lab Then
            'Use the section SKU as prefix and then try 3 digits as suffix
            If Not RegexSectionSKU.Match(parentSKU).Success Then
                Throw New FormatException("'" & parentSKU & "' is not a valid parent SKU when generating SKU for a lab.")
            End If

            ' The query is deferred, so each Contains below reads the SKUs from the database
            ' again, as do the section and lab pack queries. The first free candidate wins, and an
            ' empty string is returned when all are taken.
            Dim existingSKUs As IEnumerable(Of String) = From l In _linq.Labs
                            Select l.SKU


            ' Worked example: parent "1203000" gives candidates 1203001 through 1203999. The
            ' integer drops leading zeros, so parent "0102000" tries 102001, padded back to
            ' "0102001".
            startSKU = Microsoft.VisualBasic.Left(parentSKU, 4) & "001"

            maxSKU = Microsoft.VisualBasic.Left(parentSKU, 4) & "999"
            For i As Integer = Integer.Parse(startSKU) To Integer.Parse(maxSKU)

                'Have to convert back to 7 digit SKUs
                testSKU = PadToLength(i, 7)
                If Not existingSKUs.Contains(testSKU) Then
                    newSKU = testSKU
                    Exit For
                End If
            Next
        ElseIf tableType = NavigatorTable.Section Then
            'There is no reason not to generate SKU here.

            'Use the LP SKU as prefix and then try 2 digits as suffix.

            If Not RegexLabPackSKU.Match(parentSKU).Success Then
                Throw New FormatException("'" & parentSKU & "' is not a valid parent SKU when generating SKU for a section.")
            End If

            Dim existingSKUs As IEnumerable(Of String) = From s In _linq.Sections
                            Select s.SKU


            ' Worked example: parent "0100000" gives 101000 through 199000 in steps of 1000,
            ' padded to "0101000" ... "0199000". A lab pack therefore holds at most 99 generated
            ' section SKUs.
            startSKU = Microsoft.VisualBasic.Left(parentSKU, 2) & "01000"
            maxSKU = Microsoft.VisualBasic.Left(parentSKU, 2) & "99000"

            For i As Integer = Integer.Parse(startSKU) To Integer.Parse(maxSKU) Step 1000


                testSKU = PadToLength(i, 7)
                If Not existingSKUs.Contains(testSKU) Then
                    newSKU = testSKU
                    Exit For
                End If
            Next
        ElseIf tableType = NavigatorTable.LabPack Then
            'The parentSKU must be empty for a lab pack.

            If parentSKU.Trim <> String.Empty Then
                Throw New NavigatorDataException("Parent SKU must be empty when generating a SKU for a lab pack.", Nothing)
            End If

            Dim existingSKUs As IEnumerable(Of String) = From lp In _linq.LabPacks
                            Select lp.SKU

            ' Candidates are "0100000", "0200000" ... "9900000", so at most 99 lab packs;
            ' "0000000" is never produced.
            startSKU = "0100000"
            maxSKU = "9900000"
            For i As Integer = Integer.Parse(startSKU) To Integer.Parse(maxSKU) Step 100000

                testSKU = PadToLength(i, 7)
                If Not existingSKUs.Contains(testSKU) Then
                    newSKU = testSKU
                    Exit For
                End If

            Next
        End If

        Return newSKU
    End Function

#Region "INSERT UPDATE DELETE"
  Public Function Delete_AppSetting(ByVal key As String, ByVal category As String) As Integer
   Dim appSet As AppSettings
   Dim deletes As Integer = 0

   Try
    ' Only a Custom database keeps general settings. Any other type throws, which the outer catch
    ' logs, and 0 is returned.
    If _databaseType <> NavigatorDataUtil.DatabaseType.Custom Then
     If _databaseType = NavigatorDataUtil.DatabaseType.Standard Then
      Throw New NavigatorDataException("General purpose settings cannot be added to standard database.", Nothing)
     Else
      Throw New NavigatorDataException("The instance of DataManagment has invalid database type.", Nothing)
     End If

    End If

    ' Key and category must both match; only the first matching row is deleted.
    appSet = Aggregate apSet In _linq.AppSettings
      Where apSet.Key = key AndAlso apSet.Category = category
      Into FirstOrDefault()

    ' A missing setting is logged by the outer catch, and 0 is returned rather than an exception
    ' reaching the caller.
    If appSet Is Nothing Then
     Throw New NavigatorDataException("No setting exists in database for key '" & key & "' ", Nothing)
    End If

    _linq.AppSettings.DeleteOnSubmit(appSet)
    deletes = _linq.GetChangeSet.Deletes.Count

    Try
     _linq.SubmitChanges()
    Catch ex As Exception
     Dim msg As New System.Text.StringBuilder
     If _linq.ChangeConflicts.Count > 0 Then
      For Each cc As ObjectChangeConflict In _linq.ChangeConflicts
       msg.AppendLine(cc.IsDeleted)
       msg.AppendLine(cc.IsResolved)
       cc.Resolve(RefreshMode.KeepChanges)
      Next
     Else
      _logger.Error(ex.ToString)
     End If
     deletes = 0
    End Try
   Catch ex As Exception
    _logger.Error(ex.ToString)
   End Try

   Return deletes
  End Function

  Public Function Insert_ActivationCredentials(ByVal kvUsername As KeyValuePair(Of String, String),
                                      ByVal kvPass As KeyValuePair(Of String, String),
                                      ByVal kvActivation As KeyValuePair(Of String, String),
                                      Optional ByRef outerTrans As DbTransaction = Nothing) As Integer

   Dim rowsAffected As Integer = 0
   Dim cmd As DbCommand = Nothing

   Try
    ' A blank value in any of the three pairs is logged and returns 0 before the database is
    ' touched.
    If kvUsername.Key.Trim.Length() < 0 Or kvUsername.Value.Trim.Length() < 1 Then
     _logger.Error("DataManagement.Upsert_ActivationCredentials(): Username key or value was invalid.")
     Return 0
    End If

    If kvPass.Key.Trim.Length() < 0 Or kvPass.Value.Trim.Length() < 1 Then
     _logger.Error("DataManagement.Upsert_ActivationCredentials(): Password key or value was invalid.")
     Return 0
    End If

    If kvActivation.Key.Trim.Length() < 0 Or kvActivation.Value.Trim.Length() < 1 Then
     _logger.Error("DataManagement.Upsert_ActivationCredentials(): Activation key or value was invalid.")
     Return 0
    End If

    If _databaseType <> NavigatorDataUtil.DatabaseType.Custom Then
     If _databaseType = NavigatorDataUtil.DatabaseType.Standard Then
      Throw New NavigatorDataException("General purpose settings cannot be added to standard database.", Nothing)
     Else
      Throw New NavigatorDataException("The instance of DataManagment has invalid database type.", Nothing)
     End If
    End If

    'Fetch and open the connection. Linq does not automanage a connection opened Outside its context.
    DataOperations.OpenConnection(_linq.Connection)

    ' A caller-supplied transaction is used as is. On an exception it is left for the caller to
    ' roll back.
    If outerTrans IsNot Nothing Then
     _linq.Transaction = outerTrans
    Else
     _linq.Transaction = _linq.Connection.BeginTransaction
    End If

    cmd = _linq.Connection.CreateCommand
    DataOperations.OpenConnection(cmd.Connection)
    ' Every ACTIVATION row is removed first, so the three inserts replace the whole credential set
    ' rather than adding to it.
    cmd.CommandText = "DELETE FROM AppSettings WHERE Category = 'ACTIVATION'"
    cmd.ExecuteNonQuery()

    cmd.CommandText = "INSERT INTO AppSettings ([Key], Value, Category) VALUES (@Key, @Value, 'ACTIVATION')"

    cmd.Parameters.Clear()
    cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@Key", DbType.String, kvUsername.Key, ParameterDirection.Input))
    cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@Value", DbType.String, kvUsername.Value, ParameterDirection.Input))
    rowsAffected += cmd.ExecuteNonQuery()

    ' rowsAffected is cumulative, so the checks expect 1, 2 and 3 after each insert; a full save
    ' returns 3.
    If rowsAffected <> 1 Then
     _linq.Transaction.Rollback()
     _logger.Error("Insert of username failed, save credential operation was rolled back.")
     Exit Try
    End If
    cmd.Parameters.Clear()

    cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@Key", DbType.String, kvPass.Key, ParameterDirection.Input))
    cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@Value", DbType.String, kvPass.Value, ParameterDirection.Input))
    rowsAffected += cmd.ExecuteNonQuery()

    If rowsAffected <> 2 Then
     _linq.Transaction.Rollback()
     _logger.Error("Insert of password failed, save credential operation was rolled back.")
    Else
     cmd.Parameters.Clear()

     cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@Key", DbType.String, kvActivation.Key, ParameterDirection.Input))
     cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@Value", DbType.String, kvActivation.Value, ParameterDirection.Input))
     rowsAffected += cmd.ExecuteNonQuery()

     If rowsAffected <> 3 Then
      _linq.Transaction.Rollback()
      _logger.Error("Insert of activation key failed, save credential operation was rolled back.")
     End If
    End If

    _linq.Transaction.Commit()

   Catch ex As Exception
    _logger.Error(ex.ToString)
    If outerTrans Is Nothing AndAlso _linq.Transaction IsNot Nothing Then
     _linq.Transaction.Rollback()
    End If
   End Try

   Return rowsAffected
  End Function

#End Region

#End Region

End Class
