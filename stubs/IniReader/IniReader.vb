' Stand-in for the third-party Org.Mentalis.Files.IniReader, which no registry serves: only the
' members the suite calls. ini-parser-netstandard parses the file; sections and keys are read
' case-insensitively.
Imports IniParser
Imports IniParser.Model

Namespace Org.Mentalis.Files
    Public Class IniReader
        Private _data As IniData

        Public Sub New(ByVal file As String)
            Dim parser As New FileIniDataParser()
            parser.Parser.Configuration.CaseInsensitive = True
            _data = If(IO.File.Exists(file), parser.ReadFile(file), New IniData())
        End Sub

        Public Function ReadString(ByVal section As String, ByVal key As String, ByVal defVal As String) As String
            Dim value As String = Nothing
            If _data.Sections.ContainsSection(section) Then value = _data(section)(key)
            If value Is Nothing Then Return defVal
            Return value
        End Function

        Public Function ReadInteger(ByVal section As String, ByVal key As String, ByVal defVal As Integer) As Integer
            Dim value As Integer
            If Integer.TryParse(ReadString(section, key, ""), value) Then Return value
            Return defVal
        End Function
    End Class
End Namespace
