Imports log4net

Public Class nsDBClientSync
    Private _ClientConnectionString As String
    Private _TableNames() As String
    Public Event ClientSyncError(ByVal pMessage As String)
    Private Shared ReadOnly log As ILog = LogManager.GetLogger(GetType(nsDBClientSync))
    Private _RecordsToDelete As New List(Of List(Of String))
    ' A DBNull in a record travels as the runtime's UnitySerializationHolder.
    Private Shared ReadOnly SyncBinder As New Selnero.FileUpdater.AllowedTypesBinder(GetType(List(Of )), GetType(nsDBDescriptor), GetType(Object), GetType(String), GetType(DBNull).Assembly.GetType("System.UnitySerializationHolder"))
    'Given the server's last change dates, returns whether or not there have been changes

    Public Function IsUpdates(ByVal pLastServerChange As DateTime()) As Boolean
        Dim cn As New SqlServerCe.SqlCeConnection
        Dim cmd As New SqlServerCe.SqlCeCommand
        Try
            cn.ConnectionString = _ClientConnectionString
            cn.Open()
            cmd.Connection = cn
            cmd.CommandType = CommandType.Text

            Dim lcount As Integer
            Dim lClientLastChange As DateTime

            'Just take the max of modified/changed
            For lcount = 0 To _TableNames.Count - 1
                cmd.CommandText = "select max(ModifiedUTC) from " & _TableNames(lcount)
                Date.TryParse(cmd.ExecuteScalar.ToString(), lClientLastChange)
                If lClientLastChange < pLastServerChange(lcount) Then
                    Return True
                End If
            Next

        Catch e As Exception
            RaiseEvent ClientSyncError(e.ToString)
        Finally
            cn.Close()
        End Try

    End Function

    'Processes db descriptors for client and determines which records need to be updated
    'only save ones that are different
    'Takes a list (for each table) of lists of descriptors, and returns a list (for each table) of lists of record ids
    Public Function ProcessDBDescription(ByVal pDBDescription As List(Of List(Of nsDBDescriptor))) As List(Of List(Of String))
        Dim lReturn As New List(Of List(Of String))
        Dim lClientCount As Integer

        Dim lTableCount As Integer
        Dim lServerCount As Integer
        Dim lClientDescriptorList As List(Of nsDBDescriptor)

        For lTableCount = 0 To _TableNames.Count - 1
            lReturn.Add(New List(Of String))
            _RecordsToDelete.Add(New List(Of String))

            lClientCount = 0
            lServerCount = 0
            lClientDescriptorList = GetDBDescription(_TableNames(lTableCount))
            While lClientCount < lClientDescriptorList.Count Or lServerCount < pDBDescription(lTableCount).Count
                If lClientCount = lClientDescriptorList.Count And lServerCount < pDBDescription(lTableCount).Count Then
                    lReturn(lTableCount).Add(pDBDescription(lTableCount)(lServerCount).ID.ToString)
                    lServerCount += 1
                ElseIf lServerCount = pDBDescription(lTableCount).Count And lClientCount < lClientDescriptorList.Count Then
                    'Server doesn't have record. Delete client record.
                    _RecordsToDelete(lTableCount).Add(lClientDescriptorList(lClientCount).ID.ToString)
                    lClientCount += 1
                ElseIf lClientDescriptorList(lClientCount).ID = pDBDescription(lTableCount)(lServerCount).ID Then
                    Dim lClientDate As Date = lClientDescriptorList(lClientCount).LastChanged
                    Dim lServerDate As Date = pDBDescription(lTableCount)(lServerCount).LastChanged
                    'Need to set milliseconds to zero (sql versions vary on whether they store milliseconds)
                    Try
                        lClientDate = lClientDate.AddMilliseconds(0 - lClientDate.Millisecond)
                        lServerDate = lServerDate.AddMilliseconds(0 - lServerDate.Millisecond)
                    Catch ex As Exception

                    End Try
                    If lClientDate.ToString <> lServerDate.ToString Then
                        'Information has changed. Delete the client record and Add the ID to the List to update.
                        _RecordsToDelete(lTableCount).Add(lClientDescriptorList(lClientCount).ID.ToString)
                        lReturn(lTableCount).Add(lClientDescriptorList(lClientCount).ID.ToString)
                    End If
                    lClientCount += 1
                    lServerCount += 1
                ElseIf lClientDescriptorList(lClientCount).ID < pDBDescription(lTableCount)(lServerCount).ID Then
                    'Server doesn't have record. Delete client record.
                    _RecordsToDelete(lTableCount).Add(lClientDescriptorList(lClientCount).ID.ToString)
                    lClientCount += 1
                Else
                    lReturn(lTableCount).Add(pDBDescription(lTableCount)(lServerCount).ID.ToString)
                    lServerCount += 1
                End If
            End While

        Next

        log.Debug(lReturn.Count)

        Return lReturn
    End Function

    'Return the ids and the dates changed for a given Table
    Private Function GetDBDescription(ByVal pTableName As String) As List(Of nsDBDescriptor)
        Dim cn As New SqlServerCe.SqlCeConnection
        Dim cmd As New SqlServerCe.SqlCeCommand
        Dim dr As SqlServerCe.SqlCeDataReader
        Dim lList As New List(Of nsDBDescriptor)
        Try
            cn.ConnectionString = _ClientConnectionString
            cn.Open()
            cmd.Connection = cn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = "select ID, ModifiedUTC from " & pTableName & " order by id"
            dr = cmd.ExecuteReader
            While dr.Read
                lList.Add(New nsDBDescriptor(dr.GetInt32(0), dr.GetDateTime(1)))
            End While
            dr.Close()
        Catch e As Exception
            RaiseEvent ClientSyncError(e.ToString)
        Finally
            cn.Close()
        End Try
        Return lList
    End Function


    ''' <summary>
    ''' Constructor, given connection string and a string array of table names, initialize class member variables.
    ''' </summary>
    ''' <param name="pConnectionString"></param>
    ''' <param name="pTableNames"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pConnectionString As String, ByVal pTableNames As String())
        _ClientConnectionString = pConnectionString
        _TableNames = pTableNames
    End Sub

    ''' <summary>
    ''' Constructor, given connection string, initialize class member variables with tablenames.
    ''' </summary>
    ''' <param name="pConnectionString"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pConnectionString As String)
        _ClientConnectionString = pConnectionString
        _TableNames = GetTableNames()
    End Sub

    ''' <summary>
    ''' Given a List of Lists of records, update the database by deleting all the records and reinserting the records.
    ''' </summary>
    ''' <param name="pRecords">List of Lists of records</param>
    ''' <remarks></remarks>
    Public Sub UpdateDatabase(ByVal pRecords As List(Of List(Of Object)))

        Dim cnClient As New SqlServerCe.SqlCeConnection
        Dim ta As SqlServerCe.SqlCeTransaction
        Dim cmd As SqlServerCe.SqlCeCommand
        Dim dr As SqlServerCe.SqlCeDataReader
        Dim lTableCount As Integer
        Dim lCount As Integer

        Try
            cnClient.ConnectionString = _ClientConnectionString
            cnClient.Open()

            Dim lDeleteIDStrings() As String
            ta = cnClient.BeginTransaction
            Try
                cmd = New SqlServerCe.SqlCeCommand
                cmd.Connection = cnClient
                cmd.CommandType = CommandType.Text
                cmd.CommandText = "select * from information_schema.table_constraints where constraint_type = 'FOREIGN KEY'"
                dr = cmd.ExecuteReader
                While dr.Read
                    Dim lConstraint As String = dr("CONSTRAINT_NAME")
                    Dim lTableName As String = dr("TABLE_NAME")
                    Try
                        Using lDropCmd As New SqlServerCe.SqlCeCommand("ALTER TABLE " & lTableName _
                         & " DROP CONSTRAINT " & lConstraint, cnClient)
                            lDropCmd.ExecuteNonQuery()
                        End Using
                    Catch ex As Exception
                        log.Debug("Could not drop constraint " & lConstraint & " from table " & lTableName & " :: " & ex.Message)
                    End Try
                End While
            Catch ex As Exception
                log.Info("Error trying to drop foreign key constraints: " & ex.Message)
            Finally
                If dr IsNot Nothing Then dr.Close()
                If cmd IsNot Nothing Then cmd.Dispose()
            End Try

            For lCount = 0 To _TableNames.Count - 1
                Try
                    cmd = New SqlServerCe.SqlCeCommand
                    cmd.Connection = cnClient
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = "SET IDENTITY_INSERT " & _TableNames(lCount) & " OFF"
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    log.Info("Error initializing IDENTITY_INSERT to OFF : " & ex.ToString)
                Finally
                    If cmd IsNot Nothing Then cmd.Dispose()
                End Try
            Next

            If cmd IsNot Nothing Then cmd.Dispose()

            For lTableCount = 0 To _TableNames.Count - 1

                'First do deletes.
                lDeleteIDStrings = _RecordsToDelete(lTableCount).ToArray()
                If lDeleteIDStrings.Count > 0 Then
                    cmd = New SqlServerCe.SqlCeCommand
                    cmd.Connection = cnClient
                    cmd.CommandType = CommandType.Text
                    cmd.Transaction = ta
                    cmd.CommandText = "delete from " & _TableNames(lTableCount) & " where id in (" & Join(lDeleteIDStrings, ", ") & ")"
                    Select Case cmd.ExecuteNonQuery
                        Case lDeleteIDStrings.Count
                            'OK
                        Case Else
                            RaiseEvent ClientSyncError("Error deleting old records.")
                    End Select
                    cmd.Dispose()
                End If

                If (pRecords.Count > 0) Then
                    cmd = New SqlServerCe.SqlCeCommand
                    cmd.Connection = cnClient
                    cmd.Transaction = ta
                    cmd.CommandType = CommandType.Text
                    Try
                        cmd.CommandText = "SET IDENTITY_INSERT " & _TableNames(lTableCount) & " ON"
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        log.Info("Error setting IDENTITY_INSERT to ON : " & ex.ToString)
                    End Try
                    cmd.CommandType = CommandType.TableDirect
                    cmd.CommandText = _TableNames(lTableCount)
                    Dim ls As SqlServerCe.SqlCeResultSet
                    Dim lr As SqlServerCe.SqlCeUpdatableRecord
                    ls = cmd.ExecuteResultSet(SqlServerCe.ResultSetOptions.Updatable Or SqlServerCe.ResultSetOptions.Scrollable)
                    lr = ls.CreateRecord()
                    Dim lro(ls.FieldCount - 1) As Object

                    If pRecords(lTableCount).Count > 0 Then
                        For Each pRecord As Object() In pRecords(lTableCount)
                            lro = pRecord
                            Dim lci As Integer
                            For lci = 0 To lro.Count - 1
                                Dim lType As Type = lro(lci).GetType()
                                'Workaround for SQLCE not allowing inserts of 0 length binary objects:
                                If lType Is GetType(Byte()) Then
                                    Dim lValue As Byte() = TryCast(lro(lci), Byte())
                                    If lValue IsNot Nothing Then
                                        If lValue.Length < 1 Then lro(lci) = New Byte(0) {}
                                    End If
                                End If
                            Next
                            lr.SetValues(lro)
                            Try
                                ls.Insert(lr)
                            Catch ex As Exception
                                log.Info("Error inserting record. " & ex.ToString)
                                Throw
                            End Try
                        Next

                        ls.Close()
                    End If

                    '(In certain table layouts), need to unset IDENTITY_INSERT before doing the next delete.
                    Try
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = "SET IDENTITY_INSERT " & _TableNames(lTableCount) & " OFF"
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        log.Info("Error setting IDENTITY_INSERT to OFF : " & ex.ToString)
                    End Try

                    cmd.Dispose()
                    ls.Dispose()

                End If

            Next

            ta.Commit()

        Catch ex As Exception
            RaiseEvent ClientSyncError(ex.ToString)
        Finally
            cnClient.Close()
        End Try


    End Sub

    ''' <summary>
    ''' De-serializes (a base64 string on an object) to an object
    ''' </summary>
    ''' <param name="serializedObject">base64 apattern of an object serialized</param>
    ''' <returns>Object pattern of serializedObject</returns>
    ''' <remarks></remarks>
    Public Function DeserializeObject(ByVal serializedObject As String) As Object
        Dim ms As IO.MemoryStream = Nothing
        Try
            ms = New IO.MemoryStream(Convert.FromBase64String(serializedObject))
            Dim bf As New Runtime.Serialization.Formatters.Binary.BinaryFormatter With {.Binder = SyncBinder}
            Dim obj As Object
            obj = bf.Deserialize(ms)
            Return obj
        Catch ex As Exception
            RaiseEvent ClientSyncError(ex.ToString)
            Return Nothing
        Finally
            If ms IsNot Nothing Then
                ms.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' De-serializes (a series of base64 strings on objects) to an array of type object
    ''' </summary>
    ''' <param name="serializedObject">array of strings each a base64 pattern of an object serialized</param>
    ''' <returns>Object Array</returns>
    ''' <remarks></remarks>
    Private Function DeserializeObjectArray(ByVal serializedObject As String) As Object()
        Dim ms As IO.MemoryStream = Nothing
        Try
            ms = New IO.MemoryStream(Convert.FromBase64String(serializedObject))
            Dim bf As New Runtime.Serialization.Formatters.Binary.BinaryFormatter With {.Binder = SyncBinder}
            Dim obj As Object()
            obj = CType(bf.Deserialize(ms), Object())
            Return obj
        Catch ex As Exception
            RaiseEvent ClientSyncError(ex.ToString)
            Return Nothing
        Finally
            If ms IsNot Nothing Then
                ms.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Serializes one object to a base64 string
    ''' </summary>
    ''' <param name="obj">object to be serialized</param>
    ''' <returns>base64 string of object</returns>
    ''' <remarks></remarks>
    Public Function SerializeObject(ByVal obj As Object) As String
        Dim ser As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim ms As New IO.MemoryStream
        Try
            ser.Serialize(ms, obj)
            Return Convert.ToBase64String(ms.ToArray)
        Catch ex As Exception
            Return String.Empty
        Finally
            ms.Close()
        End Try
    End Function
    ''' <summary>
    ''' Serializes series of objects to a base64 string
    ''' </summary>
    ''' <param name="obj">object to be serialized</param>
    ''' <returns>array of base64 string of object</returns>
    ''' <remarks></remarks>
    Public Function SerializeObjectArray(ByVal obj As Object()) As String
        Dim ser As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim ms As New IO.MemoryStream
        Try
            ser.Serialize(ms, obj)
            Return Convert.ToBase64String(ms.ToArray)
        Catch ex As Exception
            Return String.Empty
        Finally
            ms.Close()
        End Try

    End Function

    ''' <summary>
    ''' Given a base64 string containing a serialized version of db descriptors, deserializes then into a List of Lists of Descriptors.
    ''' </summary>
    ''' <param name="serializedDescriptors">base64 string of descriptors</param>
    ''' <returns>List of Lists of nsDBDescriptors</returns>
    ''' <remarks></remarks>
    Public Function DeserializeDbDescriptors(ByVal serializedDescriptors As String) As List(Of List(Of nsDBDescriptor))
        Dim retval As New List(Of List(Of nsDBDescriptor))
        retval = TryCast(DeserializeObject(serializedDescriptors), List(Of List(Of nsDBDescriptor)))
        Return retval
    End Function

    Private Function GetTableNames() As String()
        Dim lTableNames As New List(Of String)
        lTableNames.Add("LabFiles")
        lTableNames.Add("LabSections")
        lTableNames.Add("EcomLabPacks")
        lTableNames.Add("Files")
        lTableNames.Add("Labs")
        lTableNames.Add("Sections")
        lTableNames.Add("LabPacks")
        lTableNames.Add("EcommerceSKUs")
        lTableNames.Add("AppSettings")
        lTableNames.Add("RecentItems")
        lTableNames.Add("FilesTemp")
        Return lTableNames.ToArray
    End Function


End Class
