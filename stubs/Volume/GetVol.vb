' Stand-in for the Windows volume-serial reader Volume.GetVol (not available off Windows).
' It returns an 8-digit hex serial that stays the same on this machine: it is derived from
' /etc/machine-id (or the D-Bus machine id, else the machine name) and the drive letter.
Namespace Volume
    Public Class GetVol
        Public Function GetVolumeSerial(ByVal drive As String) As String
            Dim id As String = Environment.MachineName
            For Each p As String In New String() {"/etc/machine-id", "/var/lib/dbus/machine-id"}
                If IO.File.Exists(p) Then
                    id = IO.File.ReadAllText(p).Trim()
                    Exit For
                End If
            Next
            Dim hash() As Byte = Security.Cryptography.MD5.Create().ComputeHash(Text.Encoding.UTF8.GetBytes(id & "|" & drive.ToUpperInvariant()))
            Return BitConverter.ToUInt32(hash, 0).ToString("X8")
        End Function
    End Class
End Namespace
