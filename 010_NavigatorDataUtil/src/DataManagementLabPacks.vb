' Checks that a lab package described by an INI file is fully present in the database. The INI is
' parsed first, then the package is looked up by its SKU, then each section and lab listed in the
' INI is checked for a section–lab link and for every file the lab entry names. The first mismatch
' throws, which ends all checking, and every failure is caught and only logged, so callers learn
' the outcome from the log rather than from an exception.
Option Strict On
Option Explicit On

Imports log4net
Imports System.Data.Linq.SqlClient
Imports NavigatorModels

Partial Public Class DataManagement

    ''' <summary>
    ''' The checks run in INI order and stop at the first missing item, so one run reports at most
    ''' one problem.
    ''' </summary>
    Public Function CompareDbLabPackToINI(ByVal iniPath As String) As Object
        Try
            ' A missing INI throws here, but the exception lands in the Catch below and is only
            ' logged like every other failure.
            If Not IO.File.Exists(iniPath) Then
                Throw New IO.FileNotFoundException(iniPath)
            End If

            ' Read the ini
            Dim GradingIni As New LabPackConversion.INILabPackage(iniPath)
            ' ReadLabsFromIniFile must run before SKU or sections are read, since the query below
            ' uses GradingIni.SKU.
            GradingIni.ReadLabsFromIniFile()

            ' Find the package
            Dim labPack As LabPacks = (From labPack2 In _linq.LabPacks Where labPack2.SKU = GradingIni.SKU Select labPack2).FirstOrDefault
            ' A package whose name is empty or only whitespace counts as not found, the same as
            ' having no matching SKU.
            If labPack Is Nothing OrElse labPack.Name.Trim = String.Empty Then
                Throw New NavigatorDataException("Unable to find a labpack matching SKU '" & GradingIni.SKU & "' in database.", Nothing)
            End If

            ' Check each section and lab
            If GradingIni.sections IsNot Nothing Then
                ' When sections or a section's labs are Nothing, that level is skipped, so an INI
                ' with no sections passes once the package SKU is found.
                For Each iniSection As LabPackConversion.INISection In GradingIni.sections
                    If iniSection.labs IsNot Nothing Then
                        For Each iniLab As LabPackConversion.INILabEntry In iniSection.labs
                            ' The row is found only when the section SKU, the lab SKU and a
                            ' LabSections row joining them all exist, so the thrown message cannot
                            ' say which of the three is missing.
                            Dim c = (From section In _linq.Sections
                                     Join labSection In _linq.LabSections On section.ID Equals labSection.SectionID
                                     Join lab In _linq.Labs On labSection.LabID Equals lab.ID
                                     Where section.SKU = iniSection.SKU And lab.SKU = iniLab.SKU.value
                                     Select section, lab).FirstOrDefault

                            If c Is Nothing Then
                                Throw New NavigatorDataException("Database does not contain one or all of... a section with SKU '" & iniSection.SKU & "', a lab with SKU '" & iniLab.SKU.value & "' and/or the relationship between the section and lab.", Nothing)
                            End If

                            ' Get the text file
                            If Not iniLab.labFile Is Nothing Then
                                ' File names are compared after ToUpper and Trim on both sides, so
                                ' an INI entry " lab1.txt" matches a stored "LAB1.TXT". The file
                                ' must also be linked to this lab through LabFiles.
                                Dim labText = (From lab In _linq.Labs
                                               Join labFile In _linq.LabFiles On lab.ID Equals labFile.LabID
                                               Join f In _linq.Files On labFile.FileID Equals f.ID
                                               Where lab.SKU = iniLab.SKU.value And f.FileName.ToUpper.Trim = iniLab.labFile.entryName.ToUpper.Trim
                                               Select lab, f).FirstOrDefault

                                If labText Is Nothing Then
                                    Throw New NavigatorDataException("Database does not contain one or all of... a lab with SKU '" & iniLab.SKU.value & "', a lab text file with name '" & iniLab.labFile.entryName & "' and/or the relationship between the lab and file.", Nothing)
                                End If
                            End If

                            ' Get the top file
                            If Not iniLab.topFile Is Nothing Then
                                ' This uses the same lab, LabFiles and Files join and the same
                                ' name matching as the text file check, applied to the topology
                                ' file entry.
                                Dim labTop = (From lab In _linq.Labs
                                              Join labFile In _linq.LabFiles On lab.ID Equals labFile.LabID
                                              Join f In _linq.Files On labFile.FileID Equals f.ID
                                              Where lab.SKU = iniLab.SKU.value And f.FileName.ToUpper.Trim = iniLab.topFile.entryName.ToUpper.Trim
                                              Select lab, f).FirstOrDefault

                                If labTop Is Nothing Then
                                    Throw New NavigatorDataException("Database does not contain one or all of... a lab with SKU '" & iniLab.SKU.value & "', a topology file with name '" & iniLab.topFile.entryName & "' and/or the relationship between the lab and file.", Nothing)
                                End If
                            End If

                            ' Get the grading file
                            If Not iniLab.gradingNwcFile Is Nothing Then
                                ' This is the same join and name matching, applied to the grading
                                ' NWC entry. It is checked only when the INI lab names one.
                                Dim labGrading = (From lab In _linq.Labs
                                                  Join labFile In _linq.LabFiles On lab.ID Equals labFile.LabID
                                                  Join f In _linq.Files On labFile.FileID Equals f.ID
                                                  Where lab.SKU = iniLab.SKU.value And f.FileName.ToUpper.Trim = iniLab.gradingNwcFile.entryName.ToUpper.Trim
                                                  Select lab, f).FirstOrDefault

                                If labGrading Is Nothing Then
                                    Throw New NavigatorDataException("Database does not contain one or all of... a lab with SKU '" & iniLab.SKU.value & "', a grading NWC file with name '" & iniLab.gradingNwcFile.entryName & "' and/or the relationship between the lab and file.", Nothing)
                                End If
                            End If

                            ' Get the loading file
                            If Not iniLab.loadingNwcFile Is Nothing Then
                                ' This is the same join and name matching, applied to the loading
                                ' NWC entry. It is the last check for each lab before the next one
                                ' starts.
                                Dim labLoading = (From lab In _linq.Labs
                                                  Join labFile In _linq.LabFiles On lab.ID Equals labFile.LabID
                                                  Join f In _linq.Files On labFile.FileID Equals f.ID
                                                  Where lab.SKU = iniLab.SKU.value And f.FileName.ToUpper.Trim = iniLab.loadingNwcFile.entryName.ToUpper.Trim
                                                  Select lab, f).FirstOrDefault

                                If labLoading Is Nothing Then
                                    Throw New NavigatorDataException("Database does not contain one or all of... a lab with SKU '" & iniLab.SKU.value & "', a loading NWC file with name '" & iniLab.loadingNwcFile.entryName & "' and/or the relationship between the lab and file.", Nothing)
                                End If
                            End If
                        Next
                    End If
                Next
            End If
        Catch ex As Exception
            ' Every failure ends here, including missing files, unmatched SKUs and parse errors.
            ' ex.ToString writes the message and stack trace to the log, and nothing is rethrown.
            _logger.Error(ex.ToString)
        End Try
    End Function


End Class
