Imports System.IO

Namespace Compression
    ''' <summary>
    ''' Each method reads the given stream and returns a separate result stream.
    ''' </summary>
    Public Interface FileCompressor
        Function compress(ByVal streamToCompress As Stream) As Stream
        Function decompress(ByVal streamToDecompress As Stream) As Stream
    End Interface

End Namespace
