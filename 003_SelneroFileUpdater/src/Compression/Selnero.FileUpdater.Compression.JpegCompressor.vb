Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Drawing
Namespace Compression
    Public Class JpegCompressor
        Implements Selnero.FileUpdater.Compression.FileCompressor

        ''' <summary>
        ''' Decodes any image format Bitmap can read and re-encodes it as JPEG into a new memory
        ''' stream. The stream is rewound to 0 so the caller can read it straight away.
        ''' </summary>
        Public Function compress(ByVal streamToCompress As System.IO.Stream) As System.IO.Stream Implements Selnero.FileUpdater.Compression.FileCompressor.compress
            Dim bmp As New Bitmap(streamToCompress)
            Dim memStream As New MemoryStream
            bmp.Save(memStream, System.Drawing.Imaging.ImageFormat.Jpeg)
            bmp.Dispose()
            memStream.Position = 0

            Return memStream
        End Function

        ''' <summary>
        ''' Follows the same steps as compress but saves as BMP, so the result is the decoded pixels
        ''' as a bitmap, not the bytes that were compressed.
        ''' </summary>
        Public Function decompress(ByVal streamToDecompress As System.IO.Stream) As System.IO.Stream Implements Selnero.FileUpdater.Compression.FileCompressor.decompress
            Dim bmp As New Bitmap(streamToDecompress)
            Dim memStream As New MemoryStream
            bmp.Save(memStream, System.Drawing.Imaging.ImageFormat.Bmp)
            bmp.Dispose()
            memStream.Position = 0

            Return memStream
        End Function
    End Class
End Namespace
