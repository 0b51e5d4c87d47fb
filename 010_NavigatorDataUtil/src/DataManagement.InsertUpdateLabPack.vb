' The code reports on a lab pack INI file at the console and writes lab pack and section rows to
' the database. DisplayINILabPack loads an INILabPackage and walks its sections and labs. It
' prints each referenced file with its size, finds related RTR files by file-name pattern, then
' prints totals. Insert_LabPack, Update_Section and Update_LabPack share one flow: open the shared
' _linq connection, join the caller's transaction or start their own, validate the SKU, write,
' then commit or roll back. They commit, roll back and Reset only when they started the
' transaction, and they log errors through _logger before rethrowing.
#Region "Imports statements"

Imports System.Data.Common
Imports System.Data.Linq
Imports System.Text
Imports System.Text.RegularExpressions

#End Region

Partial Public Class DataManagement

#Region "Utility"

	''' <summary>
	''' Display LabPack
	''' </summary>
	Public Shared Sub DisplayINILabPack(ByVal iniPath As String, Optional ByRef logger As log4net.ILog = Nothing)

		' Counters for the summary printed at the end. labPackCount can reach at most one, because
		' only one INI file is read.
		Dim labPackCount As Integer = 0
		Dim sectionCount As Integer = 0
		Dim labCount As Integer = 0
		Dim labTextCount As Integer = 0
		Dim topoCount As Integer = 0
		Dim gNWCCount As Integer = 0
		Dim gRTRCount As Integer = 0
		Dim lNWCCount As Integer = 0
		Dim lRTRCount As Integer = 0

		Dim consoleTextWriter As IO.TextWriter = Console.Out


		' Any exception, such as a missing INI file, an unreadable referenced file or a lab
		' without topology, ends the walk at that point. It is logged only when a logger is passed
		' and is not rethrown, so the totals are not printed.
		Try
			If Not IO.File.Exists(iniPath) Then
				Throw New IO.FileNotFoundException("Could not locate '" & iniPath & "'")
			Else
				' The package is filled by ReadLabsFromIniFile before its SKU, title and sections
				' are read below.
				Dim aLabPack As New LabPackConversion.INILabPackage(iniPath)
				aLabPack.ReadLabsFromIniFile()

				' A blank or whitespace-only SKU leaves the lab pack uncounted, but its sections
				' and labs are still listed and counted.
				If aLabPack.SKU.Trim() <> String.Empty Then labPackCount += 1

				consoleTextWriter.WriteLine("LabPack: " & aLabPack.labPackTitle & " [" & aLabPack.SKU & "]")

				For Each aSection As LabPackConversion.INISection In aLabPack.sections
					sectionCount += 1
					consoleTextWriter.WriteLine("    Section: " & aSection.name & " [" & aSection.SKU & "]")
					For Each aLab As LabPackConversion.INILabEntry In aSection.labs
						labCount += 1
						consoleTextWriter.WriteLine("        Lab: " & aLab.title.value & " [" & aLab.SKU.value & "]  Curriculums: [" & aLab.curriculumTags.value & "]")

						Dim nwcFileList() As String = Nothing

						'LabText file
						If aLab.labFile.value.Trim() <> String.Empty Then
							labTextCount += 1
							' The whole file is read only to report its length. A missing path
							' throws and ends the report through the outer Catch.
							Dim contents As Byte() = System.IO.File.ReadAllBytes(aLab.labFile.value)
							consoleTextWriter.WriteLine("            -" & IO.Path.GetFileName(aLab.labFile.value) & " [" & contents.Length & " bytes]  - Lab Documentation")
						End If

						'Topo file
						If aLab.topFile.value = String.Empty Then
							Throw New Exception("Topology File missing for lab '" & aLab.title.value & "' ")
						Else
							topoCount += 1
							Dim contents As Byte() = System.IO.File.ReadAllBytes(aLab.topFile.value)
							consoleTextWriter.WriteLine("            -" & IO.Path.GetFileName(aLab.topFile.value) & "  [" & contents.Length & "bytes]  - Topology")
						End If

						If aLab.loadingNwcFile.value.Trim() <> String.Empty Then

							' The folder listing comes from the loading NWC's directory when one
							' is set, otherwise from the grading NWC's directory. The loading RTR
							' search scans this listing; the grading RTR search scans the grading
							' NWC's own directory.
							nwcFileList = System.IO.Directory.GetFiles(System.IO.Path.GetDirectoryName(aLab.loadingNwcFile.value))
						Else
							If aLab.gradingNwcFile.value.Trim() <> String.Empty Then
								nwcFileList = System.IO.Directory.GetFiles(System.IO.Path.GetDirectoryName(aLab.gradingNwcFile.value))
							End If
						End If

						' nwcFileList stays Nothing only when both the loading and grading NWC
						' paths are blank.
						If nwcFileList IsNot Nothing Then
							Dim gNWCPrefix As String = ""
							Dim gNWCRegex As Regex = Nothing
							Dim lNWCPrefix As String = ""
							Dim lNWCRegex As Regex = Nothing

							''gradingNWC file
							If aLab.gradingNwcFile.value.Trim() <> String.Empty Then
								Dim contents As Byte() = System.IO.File.ReadAllBytes(aLab.gradingNwcFile.value)
								consoleTextWriter.WriteLine("            -" & IO.Path.GetFileName(aLab.gradingNwcFile.value) & " [" & contents.Length & " bytes]  - GradingNWC")
								gNWCCount += 1
								gNWCPrefix = System.IO.Path.GetFileNameWithoutExtension(aLab.gradingNwcFile.value)
								' Regex.Escape makes the prefix match literally, and one or more
								' digits must follow it directly. For example, "lab1.nwc" gives
								' the prefix "lab1", which matches "lab12.rtr" and "lab100.rtr"
								' but not "lab1.rtr" or "lab1-a-1.rtr". Matching is case
								' sensitive, so "LAB12.RTR" is not counted.
								gNWCRegex = New Regex("^" & Regex.Escape(gNWCPrefix) & "[\d]+\.rtr$")

								'find all of the gradingRTR files associated with this lab
								For Each fullFileName As String In System.IO.Directory.GetFiles(System.IO.Path.GetDirectoryName(aLab.gradingNwcFile.value))
									Dim aFileName As String = IO.Path.GetFileName(fullFileName)
									If gNWCRegex.Match(aFileName).Success Then
										Dim contentsRTR As Byte() = System.IO.File.ReadAllBytes(fullFileName)
										gRTRCount += 1
										consoleTextWriter.WriteLine("              *" & aFileName & " [" & contentsRTR.Length & " bytes] - GradingRTR")
									End If
								Next
							End If

							''loadingNWC file
							If aLab.loadingNwcFile.value.Trim() <> String.Empty Then
								Dim contents As Byte() = System.IO.File.ReadAllBytes(aLab.loadingNwcFile.value)
								consoleTextWriter.WriteLine("            -" & IO.Path.GetFileName(aLab.loadingNwcFile.value) & " [" & contents.Length & " bytes]  - LoadingNWC")
								lNWCCount += 1
								lNWCPrefix = System.IO.Path.GetFileNameWithoutExtension(aLab.loadingNwcFile.value)
								' Loading RTR names need a dash, one letter, a dash and digits
								' after the prefix. With the prefix "lab1", the pattern matches
								' "lab1-a-1.rtr" and "lab1-B-12.rtr" but not "lab1-ab-1.rtr" or
								' "lab12.rtr". This keeps loading RTR files apart from grading
								' ones that share the prefix.
								lNWCRegex = New Regex("^" & Regex.Escape(lNWCPrefix) & "-[a-zA-Z]-[\d]+\.rtr$")

								'find all of the loadingRTR files associated with this lab
								For Each fullFileName As String In nwcFileList
									Dim aFileName As String = IO.Path.GetFileName(fullFileName)
									If lNWCRegex.Match(aFileName).Success Then
										Dim contentsRTR As Byte() = System.IO.File.ReadAllBytes(fullFileName)
										lRTRCount += 1
										consoleTextWriter.WriteLine("              *" & aFileName & " [" & contentsRTR.Length & " bytes]  - LoadingRTR")
									End If
								Next
							End If
						Else
							consoleTextWriter.WriteLine("            No configuration files found.")
						End If

					Next
				Next

			End If

			consoleTextWriter.WriteLine("LabPacks: " & labPackCount)
			consoleTextWriter.WriteLine("Sections: " & sectionCount)
			consoleTextWriter.WriteLine("Labs: " & labCount)
			consoleTextWriter.WriteLine("LabText files: " & labTextCount)
			consoleTextWriter.WriteLine("Topology files: " & topoCount)
			consoleTextWriter.WriteLine("gradingNWC files: " & gNWCCount)
			consoleTextWriter.WriteLine("gradingRTR files: " & gRTRCount)
			consoleTextWriter.WriteLine("loadingNWC files: " & lNWCCount)
			consoleTextWriter.WriteLine("loadingRTR files: " & lRTRCount)
			' The total adds only the file counts; lab packs, sections and labs are not files and
			' are left out.
			consoleTextWriter.WriteLine("Total files (or file refs) : " & (labTextCount + topoCount + gNWCCount + gRTRCount + lNWCCount + lRTRCount))
		Catch ex As Exception
			If logger IsNot Nothing Then
				logger.Error(ex.ToString())
			End If
		End Try

	End Sub


#End Region

	''' <summary>
	''' Adds one LabPacks row through the LINQ to SQL DataContext and returns its new ID in the
	''' result. The SKU is validated as passed but stored trimmed and upper-cased. The method treats
	''' the insert as successful only when GetNewIdentity afterwards returns 1 or more.
	''' </summary>
	Public Function Insert_LabPack(ByVal labPackSKU As String, ByVal name As String, ByVal description As String, ByVal ordinal As Integer, ByRef outerTrans As DbTransaction) As LabPackOperationResult
		Dim newLabPack As Global.NavigatorDataUtil.LabPacks = Nothing
		Dim reader As DbDataReader = Nothing
		Dim result As LabPackOperationResult = Nothing

		Try
			DataOperations.OpenConnection(_linq.Connection)

			' When outerTrans is given, the caller owns commit, rollback and Reset, and the
			' DataContext only enlists in that transaction.
			If outerTrans IsNot Nothing Then
				_linq.Transaction = outerTrans
			Else
				_linq.Transaction = _linq.Connection.BeginTransaction()
			End If

			' Validation happens after the transaction starts, so a bad SKU reaches the outer
			' Catch, which rolls back a transaction this method owns. A Nothing SKU gives a
			' message with empty quotes.
			If labPackSKU Is Nothing OrElse Not RegexLabPackSKU.Match(labPackSKU).Success Then
				Throw New FormatException("'" & labPackSKU & "' is not a valid SKU for a lab pack.", Nothing)
			End If

			If labPackSKU Is Nothing OrElse Not RegexLabPackSKU.Match(labPackSKU).Success Then
				Throw New FormatException("'" & labPackSKU & "' is not a valid SKU for a lab pack.", Nothing)
			End If

			result = New LabPackOperationResult()

			newLabPack = New Global.NavigatorDataUtil.LabPacks()
			newLabPack.SKU = labPackSKU.ToUpper().Trim()
			newLabPack.Name = name
			newLabPack.Description = description
			newLabPack.Ordinal = ordinal
			newLabPack.ModifiedUTC = DateTime.UtcNow

			_linq.LabPacks.InsertOnSubmit(newLabPack)
			' Counts this lab pack's insert only.
			result.RowsAffected_LabPack += 1

			DataOperations.CloseReader(reader)

			' A SubmitChanges failure is not rethrown here. Change conflicts are resolved with
			' KeepChanges and other errors are logged. The identity check below then decides
			' whether the insert counts as failed.
			Try
				_linq.SubmitChanges()
			Catch ex As Exception
				Dim sb As New StringBuilder()
				If _linq.ChangeConflicts.Count > 0 Then
					For Each conflict As ObjectChangeConflict In _linq.ChangeConflicts
						sb.AppendLine(CStr(conflict.IsDeleted))
						sb.AppendLine(CStr(conflict.IsResolved))
						conflict.Resolve(RefreshMode.KeepChanges)
					Next
				Else
					_logger.Error(ex.ToString())
				End If
			End Try

			' The identity is read on the same connection and transaction so that it reflects this
			' insert. A value below 1 is taken to mean no row was added.
			Dim newIdentity As Integer = DataOperations.GetNewIdentity(_linq.Connection, _linq.Transaction)
			If newIdentity < 1 Then
				Throw New NavigatorDataException(" Unable to add lab pack '" & name & "' to the database.  It may already exist.", Nothing)
			End If

			result.LabPackId = newLabPack.ID

			' Clearing Transaction after commit keeps the shared _linq from carrying a finished
			' transaction into the next call.
			If outerTrans Is Nothing Then
				_linq.Transaction.Commit()
				_linq.Transaction = Nothing
			End If
		Catch ex As Exception
			_logger.Error(ex.ToString())
			DataOperations.CloseReader(reader)
			' Only a transaction this method began is rolled back; a caller's transaction is left
			' for the caller to handle.
			If outerTrans Is Nothing AndAlso _linq.Transaction IsNot Nothing Then
				_linq.Transaction.Rollback()
				_linq.Transaction = Nothing
			End If
			Throw ex
		Finally
			' Reset runs after both success and failure, but only when this method owns the
			' transaction.
			If outerTrans Is Nothing Then
				Reset()
			End If
		End Try

		Return result
	End Function

	''' <summary>
	''' Updates Name, Ordinal and ModifiedUTC of the Sections rows whose SKU equals
	''' target_SectionSKU, using parameterized SQL on the DataContext's connection instead of entity
	''' tracking. RowsAffected_Section gets the ExecuteNonQuery count. That count is zero, with no
	''' error, when no row has the SKU.
	''' </summary>
	Public Function Update_Section(ByVal target_SectionSKU As String, ByVal name As String, ByVal ordinal As Integer, ByRef outerTrans As DbTransaction) As SectionOperationResult
		Dim cmd As DbCommand = Nothing
		Dim reader As DbDataReader = Nothing
		Dim result As SectionOperationResult = Nothing

		Try
			DataOperations.OpenConnection(_linq.Connection)

			If outerTrans IsNot Nothing Then
				_linq.Transaction = outerTrans
			Else
				_linq.Transaction = _linq.Connection.BeginTransaction()
			End If

			If target_SectionSKU Is Nothing OrElse Not RegexSectionSKU.Match(target_SectionSKU).Success Then
				Throw New FormatException("'" & target_SectionSKU & "' is not a valid SKU for a section.")
			End If

			result = New SectionOperationResult()

			cmd = _linq.Connection.CreateCommand()
			' The command must be given _linq.Transaction explicitly. Providers such as SqlClient
			' refuse to run a command on a connection with a pending transaction when the
			' command's Transaction is unset.
			cmd.Transaction = _linq.Transaction
			cmd.CommandText = "UPDATE Sections SET Name=@Name, Ordinal=@Ordinal, ModifiedUTC=@ModifiedUTC WHERE SKU = @SKU"
			cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@Name", DbType.String, name, ParameterDirection.Input))
			cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@Ordinal", DbType.Int32, ordinal, ParameterDirection.Input))
			cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@ModifiedUTC", DbType.DateTime, DateTime.UtcNow, ParameterDirection.Input))
			cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@SKU", DbType.String, target_SectionSKU, ParameterDirection.Input))

			Try
				' The rethrow goes to the outer Catch, which logs the error and rolls back an
				' owned transaction.
				result.RowsAffected_Section += cmd.ExecuteNonQuery()
			Catch ex As Exception
				Dim sb As New StringBuilder()
				For Each conflict As ObjectChangeConflict In _linq.ChangeConflicts
					sb.AppendLine(CStr(conflict.IsDeleted))
					sb.AppendLine(CStr(conflict.IsResolved))
					conflict.Resolve(RefreshMode.KeepChanges)
				Next
				Throw
			End Try

			DataOperations.CloseReader(reader)

			' As in Insert_LabPack, the method commits only a transaction it started and then
			' clears it from _linq.
			If outerTrans Is Nothing Then
				_linq.Transaction.Commit()
				_linq.Transaction = Nothing
			End If
		Catch ex As Exception
			_logger.Error(ex.ToString())
			DataOperations.CloseReader(reader)
			If outerTrans Is Nothing Then
				If _linq.Transaction IsNot Nothing Then _linq.Transaction.Rollback()
				_linq.Transaction = Nothing
			End If
			Throw ex
		Finally
			If outerTrans Is Nothing Then
				Reset()
			End If
		End Try

		Return result
	End Function

	''' <summary>
	''' Works like Update_Section on the LabPacks table, also setting Description.
	''' RowsAffected_LabPack is zero when no lab pack has the SKU, and the caller must check for
	''' this because no exception is raised.
	''' </summary>
	Public Function Update_LabPack(ByVal target_LabPackSKU As String, ByVal name As String, ByVal description As String, ByVal ordinal As Integer, ByRef outerTrans As DbTransaction) As LabPackOperationResult
		Dim result As LabPackOperationResult = Nothing
		Dim cmd As DbCommand = Nothing
		Dim reader As DbDataReader = Nothing

		Try
			DataOperations.OpenConnection(_linq.Connection)

			If outerTrans IsNot Nothing Then
				_linq.Transaction = outerTrans
			Else
				_linq.Transaction = _linq.Connection.BeginTransaction()
			End If

			If target_LabPackSKU Is Nothing OrElse Not RegexLabPackSKU.Match(target_LabPackSKU).Success Then
				Throw New FormatException("'" & target_LabPackSKU & "' is not a valid SKU for a lab pack.", Nothing)
			End If

			result = New LabPackOperationResult()

			cmd = _linq.Connection.CreateCommand()
			cmd.Transaction = _linq.Transaction
			' Insert_LabPack stores SKUs trimmed and upper-cased, but this filter uses
			' target_LabPackSKU as passed. A value with different case finds a row only when the
			' database comparison ignores case.
			cmd.CommandText = "UPDATE LabPacks SET Name=@Name, Description=@Description, Ordinal=@Ordinal, ModifiedUTC=@ModifiedUTC WHERE SKU = @SKU"
			cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@Name", DbType.String, name, ParameterDirection.Input))
			cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@Description", DbType.String, description, ParameterDirection.Input))
			cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@Ordinal", DbType.Int32, ordinal, ParameterDirection.Input))
			cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@ModifiedUTC", DbType.DateTime, DateTime.UtcNow, ParameterDirection.Input))
			cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@SKU", DbType.String, target_LabPackSKU, ParameterDirection.Input))

			Try
				result.RowsAffected_LabPack += cmd.ExecuteNonQuery()
			Catch ex As Exception
				Dim sb As New StringBuilder()
				For Each conflict As ObjectChangeConflict In _linq.ChangeConflicts
					sb.AppendLine(CStr(conflict.IsDeleted))
					sb.AppendLine(CStr(conflict.IsResolved))
					conflict.Resolve(RefreshMode.KeepChanges)
				Next
				Throw
			End Try

			DataOperations.CloseReader(reader)

			' The method commits only a transaction it opened; with outerTrans the update stays
			' pending until the caller commits.
			If outerTrans Is Nothing Then
				_linq.Transaction.Commit()
				_linq.Transaction = Nothing
			End If
		Catch ex As Exception
			_logger.Error(ex.ToString())
			DataOperations.CloseReader(reader)
			If outerTrans Is Nothing Then
				If _linq.Transaction IsNot Nothing Then _linq.Transaction.Rollback()
				_linq.Transaction = Nothing
			End If
			Throw ex
		Finally
			If outerTrans Is Nothing Then
				Reset()
			End If
		End Try

		Return result
	End Function

End Class
