' Builds a plain-text report comparing the lab pack, section, lab and file records reachable
' through two database connections. CompareData wraps each connection in a DataManagement
' instance, then walks the four tables in a fixed order. For each table it iterates the side with
' more rows (the first side when counts tie) and looks up each record's partner on the other side.
' Lab packs, sections and labs are matched by SKU through the LINQ tables, while files are matched
' by file name and hash through a SQL command on the other connection. Each field pair is written
' with its equality result, errors go into the report instead of being thrown, and both
' connections are closed before the report is returned.
Imports log4net


Partial Public Class DataManagement

    ''' <summary>
    ''' Returns the whole report as one string and does not throw for failures inside the Try,
    ''' because the Catch writes the exception text into the report. Both connections are closed on
    ''' exit, whatever state they were in when passed. Example: with 4 lab packs on each side, the
    ''' report lists each first-side SKU, the partner's values and True or False per field.
    ''' </summary>
    Public Shared Function CompareData(conn1 As Common.DbConnection, conn2 As Common.DbConnection, ByRef logger As ILog) As String
        Dim dm1 As DataManagement = Nothing
        Dim dm2 As DataManagement = Nothing

        Dim cmd As Common.DbCommand = Nothing

        Dim dt As DataTable = Nothing
        Dim dbTran As Common.DbTransaction = Nothing
        Dim reader As Common.DbDataReader = Nothing
        Dim sb As New System.Text.StringBuilder
        Dim sb2 As System.Text.StringBuilder = Nothing
        Try
            ' Both wrappers use the Custom database type around the caller's connections, and
            ' every LINQ query below goes through them.
            dm1 = New DataManagement(NavigatorDataUtil.DatabaseType.Custom, conn1, logger)
            dm2 = New DataManagement(NavigatorDataUtil.DatabaseType.Custom, conn2, logger)

            ' Unfiltered queries over all lab pack rows on each side; their counts decide which
            ' side drives the loop.
            Dim lq1 = (From lp In dm1.Linq.LabPacks
                       Select lp)

            Dim lq2 = (From lp In dm2.Linq.LabPacks
                       Select lp)

            ' A count mismatch is only noted here, and the field-by-field comparison still runs
            ' afterwards.
            If lq1.Count <> lq2.Count Then
                sb.AppendLine("  Record counts don't match: lp1.count: " & lq1.Count & " lp2.count: " & lq2.Count)

            End If

            Dim lp1 As LabPacks = Nothing
            Dim lp2 As LabPacks = Nothing

            ' The larger side drives the loop so that every record on it appears in the report.
            ' Example: 3 lab packs on side one and 5 on side two takes the ElseIf branch and
            ' iterates the 5, so the 2 SKUs absent from side one print against blank records.
            ' Records that exist only on the smaller side are not listed.
            If lq1.Count >= lq2.Count Then


                For Each lp1 In lq1
                    sb.AppendLine(" * * * LabPack SKU " & lp1.SKU & " * * * ")


                    ' Finds the partner by SKU. FirstOrDefault takes the first match if SKUs
                    ' repeat and yields Nothing when there is none.
                    lp2 = (From lpMatch In dm2.Linq.LabPacks
                           Where lpMatch.SKU = lp1.SKU
                           Select lpMatch).FirstOrDefault
                    ' A missing partner is replaced by an empty LabPacks so the lines below can
                    ' read its properties instead of failing on Nothing.
                    If lp2 Is Nothing Then lp2 = New LabPacks

                    sb.AppendLine("  SKU: " & lp1.SKU & " = " & lp2.SKU & " ? " & (lp1.SKU = lp2.SKU))
                    sb.AppendLine("  Name: " & lp1.Name & " = " & lp2.Name & " ? " & (lp1.Name = lp2.Name))
                    ' Ordinal and ModifiedUTC are compared through their ToString text rather than
                    ' directly.
                    sb.AppendLine("  Ordinal: " & lp1.Ordinal & " = " & lp2.Ordinal & " ? " & (lp1.Ordinal.ToString = lp2.Ordinal.ToString))
                    sb.AppendLine("  ModifiedUTC: " & lp1.ModifiedUTC & " = " & lp2.ModifiedUTC & " ? " & (lp1.ModifiedUTC.ToString = lp2.ModifiedUTC.ToString))

                Next
            ElseIf lq1.Count < lq2.Count Then
                ' Mirror of the branch above with the sides swapped: side two drives and side one
                ' supplies the partner. Side one's value is still printed first on each line, and
                ' this branch writes no header line before each record.
                For Each lp2 In lq2
                    lp1 = (From lpMatch In dm1.Linq.LabPacks
                           Where lpMatch.SKU = lp2.SKU
                           Select lpMatch).FirstOrDefault
                    If lp1 Is Nothing Then lp1 = New LabPacks

                    sb.AppendLine("  SKU: " & lp1.SKU & " = " & lp2.SKU & " ? " & (lp1.SKU = lp2.SKU))
                    sb.AppendLine("  Name: " & lp1.Name & " = " & lp2.Name & " ? " & (lp1.Name = lp2.Name))
                    sb.AppendLine("  Ordinal: " & lp1.Ordinal & " = " & lp2.Ordinal & " ? " & (lp1.Ordinal.ToString = lp2.Ordinal.ToString))
                    sb.AppendLine("  ModifiedUTC: " & lp1.ModifiedUTC & " = " & lp2.ModifiedUTC & " ? " & (lp1.ModifiedUTC.ToString = lp2.ModifiedUTC.ToString))

                Next

            End If


            ' Sections repeat the same count check, choice of driving side and SKU lookup as lab
            ' packs.
            Dim sq1 = (From s In dm1.Linq.Sections
                       Select s)

            Dim sq2 = (From s In dm2.Linq.Sections
                       Select s)

            If sq1.Count <> sq2.Count Then
                sb.AppendLine("  Record counts don't match: s1.count: " & sq1.Count & " s2.count: " & sq2.Count)

            End If


            Dim s1 As Sections = Nothing
            Dim s2 As Sections = Nothing


            If sq1.Count >= sq2.Count Then
                For Each s1 In sq1
                    sb.AppendLine(" * * * section SKU " & s1.SKU & " * * * ")
                    s2 = (From lpMatch In dm2.Linq.Sections
                          Where lpMatch.SKU = s1.SKU
                          Select lpMatch).FirstOrDefault
                    ' An empty Sections stands in for a missing partner so the property reads
                    ' below still work.
                    If s2 Is Nothing Then s2 = New Sections

                    sb.AppendLine("  SKU: " & s1.SKU & " = " & s2.SKU & " ? " & (s1.SKU = s2.SKU))
                    sb.AppendLine("  Name: " & s1.Name & " = " & s2.Name & " ? " & (s1.Name = s2.Name))
                    sb.AppendLine("  Ordinal: " & s1.Ordinal & " = " & s2.Ordinal & " ? " & (s1.Ordinal.ToString = s2.Ordinal.ToString))
                    sb.AppendLine("  ModifiedUTC: " & s1.ModifiedUTC & " = " & s2.ModifiedUTC & " ? " & (s1.ModifiedUTC.ToString = s2.ModifiedUTC.ToString))

                Next
            ElseIf sq1.Count < sq2.Count Then
                For Each s2 In sq2
                    s1 = (From lpMatch In dm1.Linq.Sections
                          Where lpMatch.SKU = s2.SKU
                          Select lpMatch).FirstOrDefault
                    If s1 Is Nothing Then s1 = New Sections

                    sb.AppendLine("  SKU: " & s1.SKU & " = " & s2.SKU & " ? " & (s1.SKU = s2.SKU))
                    sb.AppendLine("  Name: " & s1.Name & " = " & s2.Name & " ? " & (s1.Name = s2.Name))
                    sb.AppendLine("  Ordinal: " & s1.Ordinal & " = " & s2.Ordinal & " ? " & (s1.Ordinal.ToString = s2.Ordinal.ToString))
                    sb.AppendLine("  ModifiedUTC: " & s1.ModifiedUTC & " = " & s2.ModifiedUTC & " ? " & (s1.ModifiedUTC.ToString = s2.ModifiedUTC.ToString))

                Next

            End If


            ' Labs follow the same pattern and also compare Description, CompiledCurriculum,
            ' ExclusiveCurriculum, StartPage and ScrollOffset.
            Dim lq11 = (From l In dm1.Linq.Labs
                        Select l)

            Dim lq22 = (From l In dm2.Linq.Labs
                        Select l)

            If lq11.Count <> lq22.Count Then
                sb.AppendLine("  Record counts don't match: l1.count: " & lq11.Count & " l2.count: " & lq22.Count)

            End If


            Dim l1 As Labs = Nothing
            Dim l2 As Labs = Nothing


            If lq11.Count >= lq22.Count Then

                For Each l1 In lq11
                    sb.AppendLine(" * * * lab SKU " & l1.SKU & " * * * ")
                    l2 = (From lpMatch In dm2.Linq.Labs
                          Where lpMatch.SKU = l1.SKU
                          Select lpMatch).FirstOrDefault
                    If l2 Is Nothing Then l2 = New Labs

                    sb.AppendLine("  SKU: " & l1.SKU & " = " & l2.SKU & " ? " & (l1.SKU = l2.SKU))
                    sb.AppendLine("  Name: " & l1.Name & " = " & l2.Name & " ? " & (l1.Name = l2.Name))
                    sb.AppendLine("  Description: " & l1.Description & " = " & l2.Description & " ? " & (l1.Description = l2.Description))
                    ' These four lines print only side one's value, followed by the equality
                    ' result. CompiledCurriculum is compared through its text form.
                    sb.AppendLine("  CompiledCurriculum: " & l1.CompiledCurriculum & " ?: " & (l1.CompiledCurriculum.ToString = l2.CompiledCurriculum.ToString))
                    sb.AppendLine("  ExclusiveCurriculum: " & l1.ExclusiveCurriculum & " ?: " & (l1.ExclusiveCurriculum = l2.ExclusiveCurriculum))
                    sb.AppendLine("  StartPage: " & l1.StartPage & " ?: " & (l1.StartPage = l2.StartPage))
                    sb.AppendLine("  ScrollOffset: " & l1.ScrollOffset & " ?: " & (l1.ScrollOffset = l2.ScrollOffset))
                    sb.AppendLine("  Ordinal: " & l1.Ordinal & " = " & l2.Ordinal & " ? " & (l1.Ordinal.ToString = l2.Ordinal.ToString))
                    sb.AppendLine("  ModifiedUTC: " & l1.ModifiedUTC & " = " & l2.ModifiedUTC & " ? " & (l1.ModifiedUTC.ToString = l2.ModifiedUTC.ToString))

                Next
            ElseIf lq11.Count < lq22.Count Then


                ' Unlike the lab pack and section mirrors, this branch writes a header line for
                ' each lab.
                For Each l2 In lq22
                    sb.AppendLine(" * * * lab SKU " & l2.SKU & " * * * ")

                    l1 = (From lpMatch In dm1.Linq.Labs
                          Where lpMatch.SKU = l2.SKU
                          Select lpMatch).FirstOrDefault
                    If l1 Is Nothing Then l1 = New Labs

                    sb.AppendLine("  SKU: " & l1.SKU & " = " & l2.SKU & " ? " & (l1.SKU = l2.SKU))
                    sb.AppendLine("  Name: " & l1.Name & " = " & l2.Name & " ? " & (l1.Name = l2.Name))
                    sb.AppendLine("  Description: " & l1.Description & " = " & l2.Description & " ? " & (l1.Description = l2.Description))
                    sb.AppendLine("  CompiledCurriculum: " & l1.CompiledCurriculum & " ?: " & (l1.CompiledCurriculum.ToString = l2.CompiledCurriculum.ToString))
                    sb.AppendLine("  ExclusiveCurriculum: " & l1.ExclusiveCurriculum & " ?: " & (l1.ExclusiveCurriculum = l2.ExclusiveCurriculum))
                    sb.AppendLine("  StartPage: " & l1.StartPage & " ?: " & (l1.StartPage = l2.StartPage))
                    sb.AppendLine("  ScrollOffset: " & l1.ScrollOffset & " ?: " & (l1.ScrollOffset = l2.ScrollOffset))
                    sb.AppendLine("  Ordinal: " & l1.Ordinal & " = " & l2.Ordinal & " ? " & (l1.Ordinal.ToString = l2.Ordinal.ToString))
                    sb.AppendLine("  ModifiedUTC: " & l1.ModifiedUTC & " = " & l2.ModifiedUTC & " ? " & (l1.ModifiedUTC.ToString = l2.ModifiedUTC.ToString))

                Next

            End If

            ' Files are counted through LINQ, but partners are found with a SQL query on the other
            ' connection.
            Dim fq1 = (From f In dm1.Linq.Files
                       Select f)

            Dim fq2 = (From f In dm2.Linq.Files
                       Select f)

            If fq1.Count <> fq2.Count Then
                sb.AppendLine("  Record counts don't match: f1.count: " & fq1.Count & " f2.count: " & fq2.Count)

            End If

            Dim f1 = DirectCast(Nothing, Files)
            Dim f2 As Files = Nothing

            If fq1.Count >= fq2.Count Then

                For Each f1 In fq1
                    sb.AppendLine(" * * * FileName " & f1.FileName & " * * * ")
                    ' Reset for each file so that a row found for the previous file is not reused
                    ' when this query returns nothing.
                    f2 = Nothing
                    cmd = conn2.CreateCommand
                    ' A partner must match the file name through LIKE and match the hash bytes
                    ' exactly. A new command is created for each file, here on conn2.
                    cmd.CommandText = " SELECT * FROM Files f WHERE f.FileName LIKE @OtherFileName AND f.Hash = @OtherHash "
                    cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@OtherFileName", DbType.String, f1.FileName, ParameterDirection.Input))
                    cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@OtherHash", DbType.Binary, f1.Hash.ToArray, ParameterDirection.Input))
                    ' The connection is opened before executing, and the Finally block closes it.
                    DataOperations.OpenConnection(cmd.Connection)
                    reader = cmd.ExecuteReader
                    ' Each returned row overwrites f2, so if several rows match, the last one read
                    ' is used. Zero rows leave f2 as Nothing.
                    Do While reader.Read
                        f2 = New Files
                        With f2
                            .CreatedUTC = DataOperations.GetDbDateTime(reader, "CreatedUTC")
                            .File = DataOperations.GetDbBytes(reader, "File")
                            .FileName = DataOperations.GetDbString(reader, "FileName")
                            .FileTypeValue = DataOperations.GetDbInt(reader, "FileTypeValue")
                            .Hash = DataOperations.GetDbBytes(reader, "Hash")
                            .ModifiedUTC = DataOperations.GetDbDateTime(reader, "ModifiedUTC")
                            .ID = DataOperations.GetDbInt(reader, "Id")
                            .Size = DataOperations.GetDbDecimal(reader, "Size")

                        End With

                    Loop
                    '
                    DataOperations.CloseReader(reader)
                    ' A missing partner becomes an empty Files so the comparison lines can read
                    ' its properties.
                    If f2 Is Nothing Then f2 = New Files

                    sb.AppendLine("  FileName: " & f1.FileName & " = " & f2.FileName & " ? " & (f1.FileName = f2.FileName))
                    sb.AppendLine("  FileTypeValue: " & f1.FileTypeValue & " = " & f2.FileTypeValue & " ? " & (f1.FileTypeValue = f2.FileTypeValue))
                    sb.AppendLine("  Size: " & f1.Size & " = " & f2.Size & " ? " & (f1.Size = f2.Size))
                    ' CreatedUTC is compared directly, while ModifiedUTC on the next line is
                    ' compared through its text form.
                    sb.AppendLine("  CreatedUTC: " & f1.CreatedUTC & " = " & f2.CreatedUTC & " ? " & (f1.CreatedUTC = f2.CreatedUTC))
                    sb.AppendLine("  ModifiedUTC: " & f1.ModifiedUTC & " = " & f2.ModifiedUTC & " ? " & (f1.ModifiedUTC.ToString = f2.ModifiedUTC.ToString))
                    ' The IsNot Nothing check on the partner's array makes a blank partner report
                    ' False instead of reading from Nothing. Otherwise the byte arrays are
                    ' compared by CommonND.ArraysAreEqual.
                    sb.AppendLine("  File(data arrays are equal)?: " & (f2.File IsNot Nothing AndAlso CommonND.ArraysAreEqual(f1.File.ToArray, f2.File.ToArray, False)))
                    sb.AppendLine("  Hash(data arrays are equal)?: " & (f2.Hash IsNot Nothing AndAlso CommonND.ArraysAreEqual(f1.Hash.ToArray, f2.Hash.ToArray, False)))

                Next
            ElseIf fq1.Count < fq2.Count Then


                For Each f2 In fq2
                    sb.AppendLine(" * * * FileName " & f2.FileName & " * * * ")
                    f1 = Nothing
                    ' Same lookup in the other direction: side two's file is searched for on
                    ' conn1.
                    cmd = conn1.CreateCommand
                    cmd.CommandText = " SELECT * FROM Files f WHERE f.FileName LIKE @OtherFileName AND f.Hash = @OtherHash "
                    cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@OtherFileName", DbType.String, f2.FileName, ParameterDirection.Input))
                    cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@OtherHash", DbType.Binary, f2.Hash.ToArray, ParameterDirection.Input))
                    DataOperations.OpenConnection(cmd.Connection)
                    reader = cmd.ExecuteReader
                    Do While reader.Read
                        f1 = New Files
                        With f1
                            .CreatedUTC = DataOperations.GetDbDateTime(reader, "CreatedUTC")
                            .File = DataOperations.GetDbBytes(reader, "File")
                            .FileName = DataOperations.GetDbString(reader, "FileName")
                            .FileTypeValue = DataOperations.GetDbInt(reader, "FileTypeValue")
                            .Hash = DataOperations.GetDbBytes(reader, "Hash")
                            .ModifiedUTC = DataOperations.GetDbDateTime(reader, "ModifiedUTC")
                            .ID = DataOperations.GetDbInt(reader, "Id")
                            .Size = DataOperations.GetDbDecimal(reader, "Size")

                        End With

                    Loop
                    '
                    DataOperations.CloseReader(reader)
                    Dim bFixByteDifferencesForThisCase As Integer = 0


                    If f1 Is Nothing Then f1 = New Files

                    sb.AppendLine("  FileName: " & f1.FileName & " = " & f2.FileName & " ? " & (f1.FileName = f2.FileName))
                    sb.AppendLine("  FileTypeValue: " & f1.FileTypeValue & " = " & f2.FileTypeValue & " ? " & (f1.FileTypeValue = f2.FileTypeValue))
                    sb.AppendLine("  Size: " & f1.Size & " = " & f2.Size & " ? " & (f1.Size = f2.Size))
                    sb.AppendLine("  CreatedUTC: " & f1.CreatedUTC & " = " & f2.CreatedUTC & " ? " & (f1.CreatedUTC = f2.CreatedUTC))
                    sb.AppendLine("  ModifiedUTC: " & f1.ModifiedUTC & " = " & f2.ModifiedUTC & " ? " & (f1.ModifiedUTC.ToString = f2.ModifiedUTC.ToString))
                    ' Here the guard is on f1, the record that may be blank, because side two
                    ' drives this loop.
                    sb.AppendLine("  File(data arrays are equal)?: " & (f1.File IsNot Nothing AndAlso CommonND.ArraysAreEqual(f1.File.ToArray, f2.File.ToArray, False)))
                    sb.AppendLine("  Hash(data arrays are equal)?: " & (f1.Hash IsNot Nothing AndAlso CommonND.ArraysAreEqual(f1.Hash.ToArray, f2.Hash.ToArray, False)))


                Next

            End If

        Catch ex As Exception
            ' The exception text is appended after everything already written, so the report shows
            ' how far the comparison got before failing.
            sb.AppendLine(ex.ToString)

        Finally
            ' Runs on success and on failure alike, closing both of the caller's connections.
            DataOperations.CloseConnection(conn1)
            DataOperations.CloseConnection(conn2)
        End Try
        Return sb.ToString

    End Function

End Class
