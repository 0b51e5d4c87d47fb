' Stores and reads general-purpose key/value settings, grouped by category, through the shared
' LINQ context _linq, and only when _databaseType is Custom. Upsert_AppSetting inserts a new row,
' or overwrites the value of the row matching both key and category. It works inside either the
' caller's transaction or one it opens and commits itself. Get_AppSetting reads the same
' key/category pair and returns Nothing instead of throwing when the row is missing, the database
' type is wrong, or the query fails. Both methods report failures through _logger rather than to
' the caller.
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Data.Linq
Imports NavigatorDataUtil.DataOperations
Imports log4net
Imports System.Data.SqlServerCe

Partial Public Class DataManagement

    Public Function Upsert_AppSetting(ByVal key As String, ByVal val As Object, ByVal category As String, Optional ByRef outerTrans As IDbTransaction = Nothing) As Integer
        Dim numAffected As Integer = 0
        Dim apS As AppSettings
        Try
            ' Any type other than Custom throws here, but the outer Catch catches and logs it, so
            ' the caller only sees a return value of 0.
            If _databaseType <> NavigatorDataUtil.DatabaseType.Custom Then
                If _databaseType = NavigatorDataUtil.DatabaseType.Standard Then
                    Throw New NavigatorDataException("General purpose settings cannot be added to standard database.", Nothing)
                Else
                    Throw New NavigatorDataException("The instance of DataManagment has invalid database type.", Nothing)
                End If
            End If

            ' The connection is opened first because BeginTransaction needs an open connection.
            OpenConnection(_linq.Connection)

            ' With a caller's transaction the submit joins it, and commit or rollback stay with
            ' the caller; otherwise a new transaction is started and owned here.
            If outerTrans IsNot Nothing Then
                _linq.Transaction = outerTrans
            Else
                _linq.Transaction = _linq.Connection.BeginTransaction
            End If

            apS = (From apSet In _linq.AppSettings
                   Where apSet.Key = key And apSet.Category = category
                   Select apSet).FirstOrDefault()

            If apS Is Nothing Then
                apS = New AppSettings
                apS.Key = key
                apS.Value = val
                apS.Category = category
                _linq.AppSettings.InsertOnSubmit(apS)
                ' GetChangeSet counts every pending insert in the context, so this is 1 when the
                ' new row is the only unsubmitted change.
                numAffected = _linq.GetChangeSet.Inserts.Count
            Else
                apS.Value = val
                numAffected = _linq.GetChangeSet.Updates.Count
            End If

            Try
                _linq.SubmitChanges()
            Catch ex As Exception
                Dim msg As StringBuilder = New StringBuilder
                ' Conflicts are resolved and any other submit error is logged, but nothing is
                ' saved either way: the failure is rethrown, so the Catch below rolls back and
                ' 0 is returned.
                If _linq.ChangeConflicts.Count > 0 Then
                    For Each occ As ObjectChangeConflict In _linq.ChangeConflicts
                        msg.AppendLine(occ.IsDeleted)
                        msg.AppendLine(occ.IsResolved)
                        occ.Resolve(RefreshMode.KeepChanges)
                    Next
                Else
                    _logger.Error(ex.ToString)
                End If
                numAffected = 0
                Throw
            End Try


            ' Only a transaction started here is committed and cleared; with outerTrans the change
            ' stays uncommitted until the caller commits.
            If outerTrans Is Nothing Then
                _linq.Transaction.Commit()
                _linq.Transaction = Nothing
            End If
        Catch ex As Exception
            _logger.Error(ex.ToString)
            ' Rollback, and the Reset that drops the refused change, are limited to a
            ' transaction started here; an outer one is left to its caller.
            If outerTrans Is Nothing AndAlso _linq.Transaction IsNot Nothing Then
                _linq.Transaction.Rollback()
                _linq.Transaction = Nothing
                Reset()
            End If
        End Try
        ' Gives the pending insert or update count on success, and 0 when the database type is
        ' rejected or the submit fails.
        Return numAffected
    End Function

    Public Function Get_AppSetting(ByVal key As String, ByVal category As String) As AppSettings
        Dim resultSet As AppSettings = Nothing
        Dim currentCommand As DbCommand = Nothing
        Dim apS As AppSettings
        Try
            If _databaseType = NavigatorDataUtil.DatabaseType.Custom Then
                Reset()

                resultSet = (From apSet In _linq.AppSettings
                             Where apSet.Category = category And apSet.Key = key
                             Select apSet).FirstOrDefault()

                ' A missing row is logged at Info level and returns Nothing. A wrong database type
                ' or an exception also ends with Nothing, since resultSet keeps its initial value.
                If resultSet Is Nothing Then
                    _logger.Info("AppSettings: key/category '" + key + "/" + category + "' has not been set up.")
                    apS = Nothing
                    Return apS
                End If
            ElseIf _databaseType = NavigatorDataUtil.DatabaseType.Standard Then
                _logger.Error("NavigatorData.Get_AppSetting(): General purpose settings cannot be added to standard database.")
            Else
                _logger.Error("NavigatorData.Get_AppSetting(): The instance of DataManagment has invalid database type.")
            End If
        Catch ex As Exception
            _logger.Error(ex.ToString)
        End Try
        Return resultSet
    End Function

    ''' <summary>
    ''' Both methods above check this value, and only Custom permits reading or writing settings.
    ''' </summary>
    Public Property DatabaseType As Object
        Get
            Return _databaseType
        End Get
        Set(ByVal value As Object)
            _databaseType = value
        End Set
    End Property

    Friend Enum ErrorDialogMessageType As Integer
        None = 0
        Basic = 1
        IncludeHead = 2
        IncludeTail = 3
        Full = 4
    End Enum
End Class
