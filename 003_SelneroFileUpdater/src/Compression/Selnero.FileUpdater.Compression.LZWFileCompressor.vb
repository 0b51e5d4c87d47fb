Imports System.IO
Imports Microsoft.VisualBasic

Namespace Compression
    ''' <summary>
    ''' LZW coder. The dictionary starts with every Char 0–65535 as codes 0–65535, and each emitted
    ''' prefix adds one code. Codes are built as text of '0'/'1' digits, most significant bit first,
    ''' padded to the current width, then packed eight digits to a byte. decompress rebuilds the
    ''' same dictionary in reverse and reads the bits back in the same order.
    ''' </summary>
    Public Class LZWFileCompressor
        Implements Selnero.FileUpdater.Compression.FileCompressor
        ''' <summary>
        ''' Sentinel returned by GetTableIndex when no table slot holds strings of the requested
        ''' length.
        ''' </summary>
        Const NOTFOUND As Integer = -1
        ''' <summary>
        ''' Masks for bit positions 0–7 of a byte, most significant first. decompress uses them to
        ''' unpack bytes in the same bit order the compressors write.
        ''' </summary>
        Private bitPositioner() As Byte = {128, 64, 32, 16, 8, 4, 2, 1}
        ''' <summary>
        ''' Reassigned at the start of compressOld (string to code) and of decompress (code to
        ''' string), so the two never share contents.
        ''' </summary>
        Private stringTableD As Hashtable
        ''' <summary>
        ''' Maps each stringTable slot in compress to the string length held by that slot's
        ''' Hashtable.
        ''' </summary>
        Private tblLengths(512) As Integer
        ''' <summary>
        ''' Highest slot in use. GetTableIndex scans only 0 to this value.
        ''' </summary>
        Private LastTableIndex As Integer
        ''' <summary>
        ''' Shared, so every constructor call or StartBitLength set changes the starting width for
        ''' all instances, including ones created earlier.
        ''' </summary>
        Private Shared _bitLength As Integer


        Public Sub New()
            'This constructor takes all defaults
            _bitLength = 1
        End Sub

        Public Shared Property StartBitLength() As Integer
            Get
                Return _bitLength
            End Get
            Set(ByVal Value As Integer)
                _bitLength = Value
            End Set
        End Property

        Public Sub New(ByVal bitLength As Integer)
            'Use this constructor to define the bit length used for compression
            _bitLength = bitLength
        End Sub


        ''' <summary>
        ''' Single-Hashtable version of compress. It logs timings to a file under the desktop's
        ''' testing folder and shows the compression time in a message box.
        ''' </summary>
        Public Function compressOld(ByVal streamToCompress As System.IO.Stream) As System.IO.Stream
            Dim StartTime As DateTime = Now

            Dim cBitLen As Integer = StartBitLength
            Dim numberOfBitsToWriteout As Integer
            Dim TextChar As Char
            Dim PrefixString As String

            stringTableD = New Hashtable
            Dim tempFile As New System.IO.StreamWriter(File.Create(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\testing\comp-debug" & Now.Ticks))


            'First, populate all possible single bytes
            For ix As Long = 0 To 65535
                numberOfBitsToWriteout = Convert.ToString(ix, 2).Length
                If numberOfBitsToWriteout > cBitLen Then
                    cBitLen += 1
                End If
                stringTableD.Add(Convert.ToChar(ix).ToString(), ix)
            Next
            Dim t As TimeSpan = Now.Subtract(StartTime)
            tempFile.WriteLine("Initializing stringTable took " & t.ToString())

            Dim compressedFile As New MemoryStream
            Dim compressedWriter As New BinaryWriter(compressedFile)

            streamToCompress.Seek(0, SeekOrigin.Begin)
            Dim fileReader As BinaryReader = New BinaryReader(streamToCompress, System.Text.Encoding.Default)

            Dim nextNum As Long = stringTableD.Count
            StartTime = Now()
            Dim stringToWrite As System.Text.StringBuilder = New System.Text.StringBuilder(50000)
            t = Now.Subtract(StartTime)
            tempFile.WriteLine("Creating stringToWrite StringBuilder with capacity of 50000 took " & t.ToString())

            ' The first char seeds the prefix. ReadChar throws EndOfStreamException on an empty
            ' stream.
            PrefixString = fileReader.ReadChar()
            StartTime = Now

            While streamToCompress.Position < streamToCompress.Length
                'read the next character from the file into TextChar
                TextChar = fileReader.ReadChar()

                'make a string with all characters input thus far
                If stringTableD.Contains(PrefixString & TextChar) Then
                    PrefixString &= TextChar
                Else
                    ' The prefix is always in the table, because it is either one char or a string
                    ' found in an earlier step. Its code is emitted, and prefix plus char becomes
                    ' the next code.
                    Dim valueOfPrefix As Long = Convert.ToInt64(stringTableD(PrefixString))
                    Dim valueOfPrefixString As String = (Convert.ToString(valueOfPrefix, 2))
                    Dim testLength As String = Convert.ToString(nextNum, 2)
                    ' The width grows once the next code to be assigned needs more binary digits
                    ' than cBitLen.
                    If testLength.Length > cBitLen Then cBitLen += 1
                    stringToWrite.Append(valueOfPrefixString.PadLeft(cBitLen, "0"))
                    stringTableD.Add(PrefixString & TextChar, nextNum)
                    nextNum += 1
                    PrefixString = TextChar
                End If
            End While
            ' Emits the code of the prefix still pending when input runs out.
            stringToWrite.Append(Convert.ToString(Convert.ToInt64(stringTableD(PrefixString)), 2).PadLeft(cBitLen, "0"))
            Dim st As TimeSpan = Now.Subtract(StartTime)
            MsgBox(st.ToString() & " to compress")
            ' Pads to whole bytes. The zero digits at the end carry no code.
            While (stringToWrite.Length Mod 8) > 0
                stringToWrite.Append("0")
            End While
            StartTime = Now
            Dim byteToWrite(stringToWrite.Length / 8 - 1) As Byte
            Dim bitPosition As Integer = 0
            For ix As Integer = 0 To byteToWrite.GetUpperBound(0)
                ' Each 8-digit slice is parsed in base 2 into one byte.
                byteToWrite(ix) = Convert.ToByte(stringToWrite.ToString.Substring(bitPosition, 8), 2)
                bitPosition += 8
            Next
            t = Now.Subtract(StartTime)
            tempFile.WriteLine("Creating byte array from string builder took " & t.ToString())

            StartTime = Now()
            compressedWriter.Write(byteToWrite)
            t = Now.Subtract(StartTime)
            tempFile.WriteLine("Writing compressed file to disk took " & t.ToString)
            tempFile.Close()
            ' Returns the MemoryStream left at the end of the written data, so callers must seek
            ' to 0 before reading.
            Return compressedWriter.BaseStream
        End Function

        ''' <summary>
        ''' Same LZW scheme as compressOld, but the dictionary is split into one Hashtable per
        ''' string length, so each lookup searches only strings of one length. Input is read in full
        ''' with code page 28591, which maps each byte to one char of the same value, so char and
        ''' byte counts match. Bit text is flushed into byteToWrite whenever its length is a
        ''' multiple of 64.
        ''' </summary>
        Public Function compress(ByVal streamToCompress As System.IO.Stream) As System.IO.Stream Implements Selnero.FileUpdater.Compression.FileCompressor.compress
            Dim StartTime As DateTime = Now
            'set up some variables for looping
            Dim cBitLen As Integer = StartBitLength
            Dim numBitsToWriteOut As Integer
            Dim [cChar] As Char
            Dim keyToAdd As String

            ' Initialize the string table:
            ' we need two variables to access tables - stringTable() and tblLengths() array.
            'stringTable is an array of tables, one for each string length
            Dim stringTable(0) As Hashtable

            Dim i As Long
            ' set up string keys from 0-65535
            stringTable(0) = New Hashtable
            'tblLengths holds the string length of each table
            'it is in the form of TABLE INDEX - string length
            ReDim tblLengths(0)
            ' Slot 0 holds all single-char strings.
            tblLengths(0) = 1
            LastTableIndex = 0

            ' For any start width up to 16, cBitLen ends at 16. Each i with more binary digits
            ' than cBitLen raises it by one (start 1: i=2 gives 2, i=4 gives 3, … i=32768 gives
            ' 16), and 65535 has 16 digits.
            For i = 0 To 65535
                keyToAdd = Convert.ToString(i, 2)
                If keyToAdd.Length > cBitLen Then
                    cBitLen += 1
                End If
                stringTable(0).Add(Convert.ToChar(i).ToString(), i)
            Next
            Dim t As TimeSpan = Now.Subtract(StartTime)

            Dim compressedFile As New MemoryStream
            Dim compressedWriter As New BinaryWriter(compressedFile)


            streamToCompress.Seek(0, SeekOrigin.Begin)
            Dim fileReader As BinaryReader = New BinaryReader(streamToCompress, System.Text.Encoding.GetEncoding(28591))


            Dim varString As New System.Text.StringBuilder(65535)
            ' The next free code is 65536, the first one past the single chars.
            Dim index As Long = stringTable(0).Count
            Dim stringToWrite As System.Text.StringBuilder = New System.Text.StringBuilder(65535)

            Dim fileChars(fileReader.BaseStream.Length) As Char
            fileChars = fileReader.ReadChars(fileReader.BaseStream.Length)
            ' Room for about 32 bits per input byte. At most one code is emitted per input char,
            ' so this is enough while cBitLen stays at or under 32. It is trimmed after encoding.
            Dim byteToWrite(fileReader.BaseStream.Length * 4) As Byte
            Dim findBytes As Boolean

            Dim localIndex As Integer
            ' An empty input gives an empty fileChars, so indexing element 0 throws
            ' IndexOutOfRangeException.
            varString.Append(fileChars(0))
            For ix As Integer = 1 To fileReader.BaseStream.Length - 1
                [cChar] = fileChars(ix)

                ' Only the table for strings one char longer than the current prefix can contain
                ' prefix plus cChar.
                localIndex = GetTableIndex(varString.Length + 1)
                If localIndex <> NOTFOUND Then
                    findBytes = stringTable(localIndex).Contains(varString.ToString() & [cChar])
                Else
                    findBytes = False
                End If

                'does the string contain what we read in plus the new letter?
                If Not findBytes Then
                    ' True only when index is a power of two, so the width is rechecked at 65536,
                    ' 131072 and so on. At 65536 (17 digits) cBitLen goes from 16 to 17 before the
                    ' first emission, matching decompress.
                    If (index And index - 1) = 0 Then
                        'increasing at powers of two
                        If Convert.ToString(index, 2).Length > cBitLen Then
                            cBitLen += 1
                        End If
                    End If

                    Dim valueOfPrefix As Long = CLng(stringTable(GetTableIndex(varString.Length))(varString.ToString))
                    Dim valueOfPrefixString As String = (Convert.ToString(valueOfPrefix, 2))
                    stringToWrite.Append(valueOfPrefixString.PadLeft(cBitLen, "0"))
                    ' Flushes only when the running digit count lands exactly on a multiple of 64.
                    ' With steady 17-bit codes that happens after every 64 codes (1088 digits).
                    If stringToWrite.Length Mod 64 = 0 Then
                        'time to write out some bytes to the compressed byte array
                        numBitsToWriteOut = WriteBytes(byteToWrite, stringToWrite.ToString, numBitsToWriteOut)
                        stringToWrite.Length = 0
                    End If

                    ' The first string of a new length gets a new table slot.
                    If localIndex = NOTFOUND Then
                        localIndex = GetNewIndex(stringTable, (varString.Length + 1))
                    End If
                    stringTable(localIndex).Add(varString.ToString + [cChar], index)
                    'insert new string into all applicable tables
                    index += 1
                    varString.Length = 0
                    varString.Append([cChar])
                Else
                    'the string was already in the table, append it and continue
                    varString.Append([cChar])
                End If
            Next

            ' Emits the code of the final pending prefix.
            Dim finalByte As Long = CLng(stringTable(GetTableIndex(varString.Length))(varString.ToString))
            stringToWrite.Append(Convert.ToString(Convert.ToInt64(finalByte), 2).PadLeft(cBitLen, "0"))
            While stringToWrite.Length Mod 8 <> 0
                stringToWrite.Append("0")
            End While
            numBitsToWriteOut = WriteBytes(byteToWrite, stringToWrite.ToString, numBitsToWriteOut)

            ' Keeps indexes 0 to numBitsToWriteOut, one more than the bytes written, so the output
            ' ends with an extra zero byte.
            ReDim Preserve byteToWrite(numBitsToWriteOut)
            StartTime = Now()
            compressedWriter.Write(byteToWrite)
            t = Now.Subtract(StartTime)

            byteToWrite = Nothing
            ' Returns the MemoryStream positioned at its end. Callers must seek to 0 before
            ' reading.
            Return compressedWriter.BaseStream
        End Function

        ''' <summary>
        ''' Parses each 8-digit slice of writeMe into consecutive bytes starting at bitPosition and
        ''' returns the index after the last byte written. Callers pass text whose length is a
        ''' multiple of 8.
        ''' </summary>
        Private Function WriteBytes(ByRef Bytes() As Byte, ByVal writeMe As String, ByVal bitPosition As Integer) As Long
            Dim j As Integer
            For i As Integer = bitPosition To writeMe.Length / 8 + bitPosition - 1
                Bytes(i) = Convert.ToByte(writeMe.Substring(j, 8), 2)
                j += 8
                bitPosition += 1
            Next
            Return bitPosition
        End Function

        ''' <summary>
        ''' Linear scan for the slot whose string length equals StringLen. Returns NOTFOUND if there
        ''' is none.
        ''' </summary>
        Private Function GetTableIndex(ByVal StringLen As Integer) As Integer
            Dim returnIndex As Integer = NOTFOUND
            For i As Integer = 0 To LastTableIndex
                If tblLengths(i) = StringLen Then
                    returnIndex = i
                    Exit For
                End If
            Next
            Return returnIndex
        End Function

        ''' <summary>
        ''' Claims the next slot for strings of length StrLen (a string converted with CInt). When
        ''' slots run out, both arrays grow; stringTable is sized from tblLengths' new bound, so it
        ''' always has at least as many slots. ByRef lets the caller's array see the resize.
        ''' </summary>
        Private Function GetNewIndex(ByRef stringTable() As Hashtable, ByVal StrLen As String) As Integer
            LastTableIndex += 1
            If LastTableIndex > tblLengths.GetUpperBound(0) Then
                ReDim Preserve tblLengths(tblLengths.GetUpperBound(0) + 64)
                ReDim Preserve stringTable(tblLengths.GetUpperBound(0) + 64)
            End If
            tblLengths(LastTableIndex) = CInt(StrLen)
            stringTable(LastTableIndex) = New Hashtable
            Return LastTableIndex
        End Function

        ''' <summary>
        ''' Unpacks every input byte into a BitArray, most significant bit first, then reads codes
        ''' of cBitLen bits. It writes each code's string as Latin-1 chars and adds previous string
        ''' plus first char of the current one as the next code. tempFile is StreamWriter.Null, so
        ''' its timing lines are discarded.
        ''' </summary>
        Public Function decompress(ByVal streamToDecompress As System.IO.Stream) As System.IO.Stream Implements Selnero.FileUpdater.Compression.FileCompressor.decompress
            Dim tempFile As System.IO.StreamWriter = System.IO.StreamWriter.Null

            Dim StartTime As DateTime = Now
            Dim cBitLen As Integer = StartBitLength
            Dim numBitsToWriteOut As Integer

            ' Initialize the string table:
            stringTableD = New Hashtable

            For ix As Long = 0 To 65535
                numBitsToWriteOut = Convert.ToString(ix, 2).Length
                If numBitsToWriteOut > cBitLen Then
                    cBitLen += 1
                End If
                stringTableD.Add(ix, Convert.ToChar(ix))
            Next
            Dim t As TimeSpan = Now.Subtract(StartTime)
            tempFile.WriteLine("Initializing stringTable took " & t.ToString())

            Dim decompressedFile As New MemoryStream
            Dim decompressedWriter As New BinaryWriter(decompressedFile, System.Text.Encoding.GetEncoding(28591))

            Dim binaryReader As New BinaryReader(streamToDecompress)

            Dim byteToExtract As Byte
            Dim arrayOfFileBytes() As Byte
            ReDim arrayOfFileBytes(binaryReader.BaseStream.Length - 1)

            binaryReader.Read(arrayOfFileBytes, 0, binaryReader.BaseStream.Length)
            ' Rewinds the input so the byte-by-byte loop below reads it again from the start. The
            ' stream must be seekable.
            binaryReader.BaseStream.Seek(0, SeekOrigin.Begin)
            Dim fileBitArray As BitArray = New BitArray(binaryReader.BaseStream.Length * 8)

            For ix As Integer = 0 To fileBitArray.Count() - 1 Step 8
                byteToExtract = binaryReader.ReadByte()
                For jx As Integer = 0 To 7
                    ' Mask AND byte is nonzero only when that bit is set, and the Int64 converts
                    ' to True for nonzero. For byte 160 the bits come out True, False, True, then
                    ' five False.
                    fileBitArray.Set(ix + jx, Convert.ToInt64(bitPositioner(jx Mod 8) And byteToExtract))
                Next
            Next
            t = Now.Subtract(StartTime)
            tempFile.WriteLine("Reading and formatting bytes from file into the binary array took " & t.ToString())

            Dim index As Long = stringTableD.Count
            Dim location As Integer = 0
            ' Index 65536 needs 17 digits, so the first code is read at 17 bits, the same width
            ' compress uses for its first emission.
            If (Convert.ToString(index, 2).Length > cBitLen) Then cBitLen += 1
            Dim code As Long = GetValueFromBitArray(fileBitArray, location, cBitLen)
            location = location + cBitLen
            decompressedWriter.Write(Convert.ToString(stringTableD(code)).ToCharArray())

            Dim oldchar As Char = Convert.ToChar(stringTableD(code))
            Dim str As String
            Dim codeToAdd As Long

            StartTime = Now
            Do
                codeToAdd = GetValueFromBitArray(fileBitArray, location, cBitLen)
                location += cBitLen
                ' A code not yet in the dictionary is the very one about to be added. Its string
                ' is the previous string plus that string's first char, which oldchar still holds.
                If Not stringTableD.ContainsKey(codeToAdd) Then
                    str = Convert.ToString(stringTableD(code))
                    str += oldchar
                Else
                    str = stringTableD(codeToAdd)
                End If

                decompressedWriter.Write(str.ToCharArray())
                oldchar = Convert.ToChar(str.Substring(0, 1))
                ' The new entry is the previous string plus the first char of the string just
                ' written, mirroring the entry compress added at this step.
                stringTableD.Add(index, stringTableD(code) & oldchar)
                index += 1

                ' Tests index + 1, so the width grows one code ahead. Once index reaches 131071,
                ' 131072 has 18 digits and the next code is read at 18 bits.
                If Convert.ToString(index + 1, 2).Length > cBitLen Then
                    cBitLen += 1
                End If
                code = codeToAdd
            Loop While location + cBitLen <= fileBitArray.Length
            t = Now.Subtract(StartTime)
            tempFile.WriteLine("Main decompression loop took " & t.ToString())

            tempFile.Close()

            ' Returns the MemoryStream positioned at its end. Callers must seek before reading.
            Return decompressedWriter.BaseStream
        End Function

        ''' <summary>
        ''' Builds the bits as '0'/'1' text, first bit most significant (Convert.ToInt64 of a
        ''' Boolean gives 1 or 0), then parses it in base 2. The value must fit in an Integer.
        ''' </summary>
        Private Function GetValueFromBitArray(ByRef fromBitArray As BitArray, ByVal StartingPosition As Integer, ByVal NumberOfBits As Integer) As Integer
            Dim tempString As String = ""
            For ix As Integer = 0 To NumberOfBits - 1
                tempString &= Convert.ToInt64(fromBitArray.Get(ix + StartingPosition))
            Next
            Return CInt(Convert.ToInt64(tempString, 2))
        End Function
    End Class
End Namespace
