' Converts between comma-separated curriculum names and a Flags enum whose members are distinct
' powers of two, so any set of curricula fits in one integer. ParseInternal maps a single name.
' TryParse and Parse split a list on commas and OR the single values together. The instance method
' ToList splits a combined value back into members, using the two lookup tables filled by the
' constructor. ToString and GenerateCurriculums are both built on ToList, so a new enum member
' needs entries in the enum, ParseInternal and both tables.
Imports System.Text.RegularExpressions

Public Class CurriculumUtil

#Region " Types "

<Flags()> _
Public Enum Curriculums
    None = 0
    ICND1 = 1
    ICND2 = 2
    BSCI = 4
    BCMSN = 8
    ISCW = 16
    ONT = 32
    Supplemental = 64
    TShoot = 128
    Route = 256
    [Switch] = 512
End Enum

#End Region

#Region " Fields "
    ''' <summary>
    ''' Inclusive upper bound of the integers that GenerateCurriculums enumerates.
    ''' </summary>
    Public Const MAX_COMPILED_VALUE As Integer = 1000
    Public Const MAX_ENUMARR_LEN As Integer = 15

    Private Shared ReadOnly CURRICULUM_LIST_PATTERN As String = "^(,|\s)*(icnd1|icnd2|iscw|bcmsn|bsci|supplemental|ont|route|switch|tshoot|none){1,1}(,\s*icnd1|,\s*icnd2|,\s*iscw|,\s*bcmsn|,\s*bsci|,\s*supplemental|,\s*ont|,\s*route|,\s*switch|,\s*tshoot|,\s*none)*(,|\s)*$"

    ''' <summary>
    ''' Maps each flag's integer value back to its enum member, with 0 mapped to None.
    ''' </summary>
    Public ReadOnly _curriculumLookup As Dictionary(Of Integer, Curriculums) = New Dictionary(Of Integer, Curriculums)

    ''' <summary>
    ''' Position i holds 2 to the power i, turning a bit index from ToList into a flag value. Only
    ''' bit positions 0 to 9 have entries.
    ''' </summary>
    Public ReadOnly _hexMap As List(Of Integer) = New List(Of Integer)

    Private _highDenomFound As Boolean = False

#End Region

#Region " Constructors "
    Public Sub New()
        Me._curriculumLookup.Add(0, Curriculums.None)
        Me._curriculumLookup.Add(1, Curriculums.ICND1)
        Me._curriculumLookup.Add(2, Curriculums.ICND2)
        Me._curriculumLookup.Add(4, Curriculums.BSCI)
        Me._curriculumLookup.Add(8, Curriculums.BCMSN)
        Me._curriculumLookup.Add(16, Curriculums.ISCW)
        Me._curriculumLookup.Add(32, Curriculums.ONT)
        Me._curriculumLookup.Add(64, Curriculums.Supplemental)
        Me._curriculumLookup.Add(128, Curriculums.TShoot)
        Me._curriculumLookup.Add(256, Curriculums.Route)
        Me._curriculumLookup.Add(512, Curriculums.Switch)

        Me._hexMap.Add(1)
        Me._hexMap.Add(2)
        Me._hexMap.Add(4)
        Me._hexMap.Add(8)
        Me._hexMap.Add(16)
        Me._hexMap.Add(32)
        Me._hexMap.Add(64)
        Me._hexMap.Add(128)
        Me._hexMap.Add(256)
        Me._hexMap.Add(512)
    End Sub
#End Region

#Region " Methods "
    ''' <summary>
    ''' Matching ignores case and surrounding whitespace. A blank or unknown name throws
    ''' FormatException. "None" yields 0, which adds nothing when ORed into a combined value.
    ''' </summary>
    Private Shared Function ParseInternal(ByVal curriculumName As String) As Curriculums
        Dim curriculum As Nullable(Of Curriculums) = Nothing


        Select Case curriculumName.ToUpperInvariant.Trim
            Case "ICND1" : curriculum = Curriculums.ICND1
            Case "ICND2" : curriculum = Curriculums.ICND2
            Case "BSCI" : curriculum = Curriculums.BSCI
            Case "BCMSN" : curriculum = Curriculums.BCMSN
            Case "ISCW" : curriculum = Curriculums.ISCW
            Case "ONT" : curriculum = Curriculums.ONT
            Case "SUPPLEMENTAL" : curriculum = Curriculums.Supplemental
            Case "TSHOOT" : curriculum = Curriculums.TShoot
            Case "ROUTE" : curriculum = Curriculums.Route
            Case "SWITCH" : curriculum = Curriculums.Switch
            Case "NONE" : curriculum = Curriculums.None
        End Select

        If curriculum Is Nothing Then
            Throw New FormatException("The string '" & curriculumName & "' was not recognized as a valid curriculum list.")
        End If

        Return CType(curriculum, Curriculums)
    End Function
    ''' <summary>
    ''' Never throws for bad input. Any unknown name makes ParseInternal throw, and the catch turns
    ''' that into False with None. "ICND1, route" gives 1 Or 256 = 257 and True. Whitespace-only
    ''' pieces are skipped and not counted.
    ''' </summary>
    Public Shared Function TryParse(ByVal curriculumList As String, ByRef result As Curriculums) As Boolean
        Dim success As Boolean = False
        Dim elements() As String = Nothing
        Dim itemCount As Integer = 0
        Dim dblCheck As Boolean = False
        Dim c As Curriculums = Curriculums.None

        Try
            elements = curriculumList.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)

            Dim c2 As Nullable(Of Curriculums) = Curriculums.None

            For Each element As String In elements
                If element.Trim <> String.Empty Then
                    c2 = c2 Or CurriculumUtil.ParseInternal(element)
                    itemCount += 1
                End If
            Next element

            result = CType(c2, Curriculums)

            If c2.HasValue AndAlso c2.HasValue Then

                ' An explicit "none" is a successful parse, while blank input or a list of only
                ' separators (", ,") fails even though its value is also None. A list like "none,
                ' none" reaches the final branch and succeeds with None.
                If curriculumList.Trim.ToLower = "none" Or curriculumList.Trim.ToLower = ",none" Or curriculumList.Trim.ToLower = "none," Then
                    result = Curriculums.None
                    success = True
                ElseIf curriculumList.Trim = String.Empty Then
                    result = Curriculums.None
                    success = False
                ElseIf itemCount = 0 Then
                    result = Curriculums.None
                    success = False
                Else
                    ' success

                    result = CType(c2, Curriculums)
                    success = True
                End If
            End If

        Catch ex As Exception
            result = Curriculums.None
            success = False
        Finally

        End Try
        Return success
    End Function
    ''' <summary>
    ''' Unlike TryParse, errors are thrown. Whitespace-only pieces are not dropped, so "icnd1,
    ''' ,bsci" passes " " to ParseInternal, which throws FormatException.
    ''' </summary>
    Public Shared Function Parse(ByVal curriculumList As String) As Curriculums
        Dim compiledCurriculum As Curriculums = Curriculums.None
        If curriculumList.Trim = String.Empty Then
            Throw New ArgumentNullException("curriculumList", "No argument specified or empty string.")
        End If
        ' The check passes if any word character, plus sign or comma appears anywhere, so it only
        ' rejects input such as "!!". Bad names are caught later by ParseInternal.
        Dim match As Match = Regex.Match(curriculumList, "[\w+,]+")

        If match.Success Then
            compiledCurriculum = Curriculums.None
            For Each element As String In curriculumList.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
                compiledCurriculum = compiledCurriculum Or CurriculumUtil.ParseInternal(element)
            Next element
        Else
            Throw New FormatException("'" & curriculumList & "' is not the correct format for a list of curriculum values.")
        End If
        Return compiledCurriculum
    End Function
    ''' <summary>
    ''' Names come out in ToList order, highest flag first, so 257 gives "Route,ICND1". A value of 0
    ''' yields an empty string, not "None".
    ''' </summary>
    Public Overloads Function ToString(ByVal compiledCurriculum As Curriculums) As String
        Dim list As List(Of Curriculums) = Me.ToList(compiledCurriculum)
        Dim sb As New System.Text.StringBuilder

        For Each item As Curriculums In list
            sb.Append(item.ToString.Trim)
            sb.Append(",")
        Next
        If sb.Length > 0 Then
            sb = sb.Remove(sb.ToString.Length - 1, 1)
        End If
        Return sb.ToString
    End Function
    Public Function ToList(ByVal compiledCurriculum As Curriculums) As List(Of Curriculums)
        Dim itemList As New List(Of Curriculums)
        ' Convert.ToString with base 2 writes the most significant bit first. Reversing the
        ' characters makes index i correspond to bit i, which is what _hexMap expects.
        Dim hexString As String = Convert.ToString(CInt(compiledCurriculum), 2)
        Dim chars(16) As Char
        chars = hexString.ToCharArray
        Array.Reverse(chars)
        Dim hex As Integer = -1
        Dim c As Curriculums = Curriculums.None

        ' Walking from the highest index down adds members in descending flag order. For 257,
        ' binary 100000001 has bits 8 and 0 set, giving Route then ICND1. A value of 1024 or more,
        ' or any negative value, has a bit beyond _hexMap and throws.
        For i As Integer = chars.Length - 1 To 0 Step -1
            If chars(i) = "1" Then
                hex = Me._hexMap(i)
                c = Me._curriculumLookup.Item(hex)
                itemList.Add(c)
            End If
        Next

        Return itemList
    End Function
    ''' <summary>
    ''' For each integer from 0 to MAX_COMPILED_VALUE, the value is split into flags and ORed back
    ''' together. The result has 1001 entries in which position i holds the value i, since every
    ''' value below 1024 uses only mapped bits.
    ''' </summary>
    Public Function GenerateCurriculums() As List(Of Curriculums)
        Dim compiled As New List(Of Curriculums)

        Dim list As List(Of Curriculums) = Nothing
        Dim result As Curriculums = Curriculums.None
        For i As Integer = 0 To MAX_COMPILED_VALUE Step 1
            list = Me.ToList(CType(i, Curriculums))
            result = Curriculums.None

            For Each c As Curriculums In list
                result = result Or c
            Next c

            compiled.Add(result)
        Next i

        Return compiled
    End Function

#End Region

End Class
