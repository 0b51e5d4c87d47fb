Option Explicit On
Option Strict On

Public Class Grader  'Instance of grader
    Const IsCaseSensitive As Boolean = False    'Should case be checked in grading
    Const vbEOT As Char = ChrW(4)    'End-of-transmission character that separates the files

    ''' <summary>
    ''' Both inputs are ASCII text with files separated by vbEOT. The result lists "Device n", each
    ''' missing line with vbCrLf, then vbEOT; it is empty when nothing is missing.
    ''' </summary>
    Public Function GradeLab(ByVal pFilesToGrade() As Byte, ByVal pCorrectFiles() As Byte) As Byte()
        'Receives master LAB file (IGrader) with all CONFIG FILES
        'Pass each file to GradeFile to compare
        'Pass back compiled error report

        Dim lFileArrToGrade() As String = Split(ByteArrayToStr(pFilesToGrade), vbEOT)   'Split the arrays of files to compare into an array of files
        Dim lCorrectFileArr() As String = Split(ByteArrayToStr(pCorrectFiles), vbEOT)

        Dim lStringArrayToGradeSingle() As String   'Exists as a container for the output of the grading of a single file
        Dim lFileErrorReport As String = ""         'Contains error descriptions
        Dim lCtr As Integer                         'Loop var

        If lFileArrToGrade.Length <> lCorrectFileArr.Length Then    'File mismatch if both directories don't have the same number of files in them
            Throw New ArgumentException("The number of files to grade is not equal to the number of files to grade against.")
        End If

        ' The first and last EOT segments are never graded. With 4 segments, only 1 and 2 are
        ' graded and reported as Device 1 and Device 2.
        For lCtr = 1 To lFileArrToGrade.Length - 2    'For each file in the array
            lStringArrayToGradeSingle = GradeFile(Split(lFileArrToGrade(lCtr), vbCrLf), Split(lCorrectFileArr(lCtr), vbCrLf)) 'Grade each individual file
            ' A file with no misses returns an empty array; element 0 is
            ' checked as well as the count.
            If lStringArrayToGradeSingle.Count <> 0 AndAlso lStringArrayToGradeSingle(0) IsNot Nothing Then
                lFileErrorReport &= "Device " & lCtr & vbCrLf & StringArrayToString(lStringArrayToGradeSingle) & vbEOT  'Add the formatted result to the file
            End If
        Next

        Return StrToByteArray(lFileErrorReport)  'Return the file report. (Splitting is not necessary, as the triggercomm sub strips the EOTs.)
    End Function

    Private Function StringArrayToLower(ByVal pArray() As String) As String()
        Dim lReturnArr(pArray.Length - 1) As String
        Dim lCtr As Integer
        For lCtr = 0 To pArray.Length - 1
            lReturnArr(lCtr) = LCase(pArray(lCtr))
        Next
        Return lReturnArr
    End Function

    Private Function StringArrayToString(ByVal pStringArray() As String, Optional ByVal pSeparator As String = vbCrLf) As String
        Dim lOutString As String = ""
        For Each lString As String In pStringArray
            lOutString &= lString & vbCrLf
        Next
        Return lOutString
    End Function

    Private Function StripNulls(ByVal pStringToCheck As String) As String
        Return pStringToCheck.Replace(vbNullChar, "")
    End Function

    Private Function GradeFile(ByVal pFileToGrade() As String, ByVal pCorrectFile() As String) As String()
        'Grading function. Checks for a single correct config line per file. If the line is not found it is considered a grading error
        'and is return in a string array.
        'This function ignores blank lines in the correct file.
        Dim lFoundAt As Integer                         'Character location of a correct configuration line within the file to grade
        ' Each answer line adds at most one error, so this size is an upper bound.
        Dim lErrorArr(pCorrectFile.Count - 1) As String 'String aray to split incorrect file entries to
        Dim lCurrentLine As String                      'Holds the current line of code during enumeration
        Dim lFileToStr As String                        'Full file as a string
        Dim lCurrentStep As Integer = 1                 'Ensures checking stays on track
        Dim lErrorArrctr As Integer                     'Error string array control var

        lFoundAt = 1
        lErrorArrctr = 0

        pFileToGrade = StringArrayToLower(pFileToGrade)             'To ignore capital letters during grading, we convert
        pCorrectFile = StringArrayToLower(pCorrectFile)             'Both files to all lower letters.
        ' InStr matches substrings, so an answer line also counts as found inside a longer
        ' submitted line or across a line break.
        lFileToStr = StringArrayToString(pFileToGrade)

        For Each lCurrentLine In pCorrectFile                                                   'Check each line in the correct file
            lCurrentLine = StripNulls(lCurrentLine)                                             'Remove illegal characters from lines
            If Trim(lCurrentLine) <> "!" And _
                Trim(lCurrentLine.ToLower) <> "version 12.1" And Trim(lCurrentLine.ToLower) <> "version 12.3" Then  'Ignore any blank lines in the correct file
                ' Lines after a header are all searched from where the line before the header was
                ' found, so their order within a block does not matter. If that line was found at
                ' 120, the block is searched from 120. After a miss it restarts at 1.
                If InStr(lCurrentLine, "interface") <> 0 Or InStr(lCurrentLine, "router") <> 0 Then
                    lCurrentStep = lFoundAt
                End If

                lFoundAt = InStr(lCurrentStep, lFileToStr, Trim(lCurrentLine))                  'Look for the config line in the file to be graded. This line is searched for at or after the last config line was found.

                If lFoundAt = 0 Then    'Error condition. Not found
                    lErrorArr(lErrorArrctr) = lCurrentLine                                      'Copy that config line which was not found into the error array
                    lErrorArrctr += 1                                                           'Increment error array
                    lFoundAt = 1                                                                'reset lfoundAt var
                End If
            End If
        Next

        If lErrorArrctr <> pCorrectFile.Count Then
            ' With no errors this becomes an empty array.
            ReDim Preserve lErrorArr(lErrorArrctr - 1)
        End If

        Return lErrorArr
    End Function

    Private Function StrToByteArray(ByVal str As String) As Byte()
        ' Characters outside ASCII are encoded as "?".
        Dim encoding As New System.Text.ASCIIEncoding()
        Return encoding.GetBytes(str)
    End Function

    Private Function ByteArrayToStr(ByVal pArray() As Byte) As String
        Dim enc As New System.Text.ASCIIEncoding
        Return enc.GetString(pArray)
    End Function
End Class
