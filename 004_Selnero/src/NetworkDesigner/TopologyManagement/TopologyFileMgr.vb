Imports Org.Mentalis.Files

Namespace NetworkDesigner.TopologyManagement

    ''' <summary>
    ''' Reads the values of a .top topology file, an INI file with a [General] section and one
    ''' section per device and connector.
    ''' </summary>
    Public Class TopologyFileMgr
        Private m_Reader As IniReader

        Public Sub OpenTopology(ByVal _FileName As String)
            m_Reader = New IniReader(_FileName)
        End Sub

        ''' <summary>
        ''' The value of the key in the section, or "-1" when either is absent.
        ''' </summary>
        Public Function GetAValueFromTheTopology(ByVal _Section As String, ByVal _Key As String) As String
            Return m_Reader.ReadString(_Section, _Key, "-1")
        End Function
    End Class

End Namespace
