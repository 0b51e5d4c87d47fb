' Collects shared static helpers used across the NavigatorData code. They look up the version of a
' loaded assembly and compare byte arrays, with an option to treat trailing zero bytes as
' insignificant. They also build a UTC timestamp string and wrap a regex match. SerialTimestamp
' depends on PadToLength to give each date part a fixed width, so its output is a plain run of
' digits whose length depends only on how many fields are requested.
Imports System.Reflection
Imports System.Text
Imports System.Text.RegularExpressions

Public Class CommonND

    Public Shared ReadOnly Property CurrentVersion() As Version
        Get
            ' Takes the first loaded assembly whose full name contains "NavigatorData" and reports
            ' that assembly's version number.
            Dim asm As Assembly = (From assem As Assembly In My.Application.Info.LoadedAssemblies
                                   Where assem.FullName.Contains("NavigatorData")
                                   Select assem).FirstOrDefault
            Return asm.GetName.Version
        End Get
    End Property

    ''' <summary>
    ''' Two Nothing arrays count as equal, and one Nothing against one array does not. Otherwise the
    ''' shared prefix must match. With ignoreExtraEmptyIndexes, {1,2} equals {1,2,0,0} but not
    ''' {1,2,0,5}. Without it, any length difference means unequal.
    ''' </summary>
    Public Shared Function ArraysAreEqual(ByVal arr1() As Byte, ByVal arr2() As Byte, Optional ByVal ignoreExtraEmptyIndexes As Boolean = False) As Boolean
        Dim result As Boolean
        Dim index As Integer
        Dim equal As Boolean = True
        index = 0

        If arr1 Is Nothing AndAlso arr2 Is Nothing Then
            equal = True
        ElseIf (arr1 Is Nothing AndAlso arr2 IsNot Nothing) OrElse (arr1 IsNot Nothing AndAlso arr2 Is Nothing) Then
            equal = False
        Else
            ' Only the shorter length is walked, so indexing never runs past either array. When
            ' the loop ends, VB leaves index at that shorter length (0 if it is empty), which is
            ' where the trailing-byte check below starts.
            If arr1.Length < arr2.Length Then
                For index = 0 To arr1.Length - 1
                    If arr1(index) <> arr2(index) Then
                        equal = False
                    End If
                Next
            Else
                For index = 0 To arr2.Length - 1
                    If arr1(index) <> arr2(index) Then
                        equal = False
                    End If
                Next
            End If

            If ignoreExtraEmptyIndexes Then
                If equal AndAlso arr1.Length <> arr2.Length Then
                    If arr1.Length > arr2.Length Then
                        ' Every byte past the shared prefix in the longer array must be zero for
                        ' the arrays to stay equal.
                        For extra1 As Integer = index To arr1.Length - 1
                            If arr1(extra1) <> 0 Then
                                equal = False
                            End If
                        Next
                    Else
                        For extra2 As Integer = index To arr2.Length - 1
                            If arr2(extra2) <> 0 Then
                                equal = False
                            End If
                        Next
                    End If
                End If
            ElseIf arr1.Length <> arr2.Length Then
                equal = False
            End If
        End If

        result = equal
        Return result
    End Function

    ''' <summary>
    ''' Always starts with the year, then adds month, day, hour, minute, second and millisecond up
    ''' to the requested count. For example, 3 gives yyyyMMddHH and 6 gives yyyyMMddHHmmssfff.
    ''' Values outside 1 to 6 raise a general Exception.
    ''' </summary>
    Public Shared Function SerialTimestamp(Optional ByVal fieldsToUse As Integer = 6) As String
        Dim sb As StringBuilder
        Dim stamp As DateTime = DateTime.UtcNow
        sb = New StringBuilder

        If fieldsToUse < 1 OrElse fieldsToUse > 6 Then
            Throw New Exception("Parameter " & fieldsToUse & " was out of range.")
        End If

        sb.Append(stamp.Year)
        If fieldsToUse >= 1 Then
            sb.Append(PadToLength(stamp.Month, 2))
        End If
        If fieldsToUse >= 2 Then
            sb.Append(PadToLength(stamp.Day, 2))
        End If
        If fieldsToUse >= 3 Then
            sb.Append(PadToLength(stamp.Hour, 2))
        End If
        If fieldsToUse >= 4 Then
            sb.Append(PadToLength(stamp.Minute, 2))
        End If
        If fieldsToUse >= 5 Then
            sb.Append(PadToLength(stamp.Second, 2))
        End If
        If fieldsToUse >= 6 Then
            sb.Append(PadToLength(stamp.Millisecond, 3))
        End If

        Return sb.ToString
    End Function

    ''' <summary>
    ''' Left-pads with zeros: 7 with width 2 gives "07", and 12 with width 3 gives "012". If the
    ''' number's text is already longer than the width (123 with width 2), it throws instead of
    ''' truncating.
    ''' </summary>
    Public Shared Function PadToLength(ByVal number As Integer, ByVal staticStringLengthMax As Integer) As String
        Dim sb As New StringBuilder

        If staticStringLengthMax < number.ToString.Length Then
            Throw New NavigatorDataException("Max string length must be equal or greater than input string.", Nothing)
        End If

        For i As Integer = number.ToString.Length To staticStringLengthMax - 1
            sb.Append("0")
        Next

        sb.Append(number.ToString)
        Return sb.ToString
    End Function

    ''' <summary>
    ''' The pattern comes first and the text second, the reverse of Regex.Matches, and no regex
    ''' options are applied.
    ''' </summary>
    Public Shared Function Extract(ByVal pattern As String, ByVal target As String) As MatchCollection
        Dim matches As MatchCollection = Regex.Matches(target, pattern, RegexOptions.None)
        Return matches
    End Function

End Class
