''' <summary>
''' An IKE (ISAKMP) policy, identified by its priority. Values are kept as the grids show them:
''' Encryption "3DES", Hash "SHA_1", Authentication "PRE_SHARE" or "RSA_SIG", DHGroup "group2",
''' Lifetime in seconds.
''' </summary>
<ComClass(), System.Serializable()> _
Public Class IKEPolicy
    Implements ICopy(Of IKEPolicy), ICommandBuilder(Of IKEPolicy)

    Public Property Priority() As Integer
    Public Property Encryption() As String = ""
    Public Property Hash() As String = ""
    Public Property Authentication() As String = ""
    Public Property DHGroup() As String = ""
    Public Property Lifetime() As Integer = 86400
    Public Property PolicyType() As String = ""

    Public Sub Copy(ByVal sourceObject As IKEPolicy) Implements ICopy(Of IKEPolicy).Copy
        With sourceObject
            Priority = .Priority
            Encryption = .Encryption
            Hash = .Hash
            Authentication = .Authentication
            DHGroup = .DHGroup
            Lifetime = .Lifetime
            PolicyType = .PolicyType
        End With
    End Sub

    Public Shared Sub CopyList(ByVal destination As List(Of IKEPolicy), ByVal source As List(Of IKEPolicy))
        ListUtil.CopyList(destination, source)
    End Sub

    ''' <summary>True when a policy of thisList authenticates with RSA signatures.</summary>
    Public Shared Function DoesRsaSigExist(ByVal thisList As List(Of IKEPolicy)) As Boolean
        Return thisList.Exists(Function(p) p.Authentication = "RSA_SIG")
    End Function

    ''' <summary>
    ''' False when a pre-shared key policy has a higher priority (a lower number) than every
    ''' RSA signature policy, so that IKE would try it first.
    ''' </summary>
    Public Shared Function CheckRsaSigPriority(ByVal thisList As List(Of IKEPolicy)) As Boolean
        Dim bestRsa As Integer = Integer.MaxValue, bestPreShare As Integer = Integer.MaxValue
        For Each p As IKEPolicy In thisList
            If p.Authentication = "RSA_SIG" Then bestRsa = Math.Min(bestRsa, p.Priority)
            If p.Authentication = "PRE_SHARE" Then bestPreShare = Math.Min(bestPreShare, p.Priority)
        Next
        Return bestRsa < bestPreShare
    End Function

    Public Function Exists(ByVal thisList As List(Of IKEPolicy)) As Integer Implements ICommandBuilder(Of IKEPolicy).Exists
        Return thisList.FindIndex(Function(p) p.Priority = Priority)
    End Function

    Public Function GetCommands(ByVal newList As List(Of IKEPolicy), ByVal oldList As List(Of IKEPolicy)) As ArrayList Implements ICommandBuilder(Of IKEPolicy).GetCommands
        Return CommandDiff.GetCommands(newList, oldList, Function(p) "no crypto isakmp policy " & p.Priority)
    End Function

    Public Function GetCommands(ByVal thisItem As IKEPolicy) As ArrayList Implements ICommandBuilder(Of IKEPolicy).GetCommands
        Return GetCommands(thisItem, New List(Of IKEPolicy))
    End Function

    ''' <summary>
    ''' The "crypto isakmp policy N" block when the priority is new or its settings changed, e.g.
    ''' " encr 3des", " hash sha", " authentication pre-share", " group 2", " lifetime 86400".
    ''' </summary>
    Public Function GetCommands(ByVal thisItem As IKEPolicy, ByVal thisList As List(Of IKEPolicy)) As ArrayList Implements ICommandBuilder(Of IKEPolicy).GetCommands
        Dim ar As New ArrayList
        Dim idx As Integer = thisItem.Exists(thisList)
        With thisItem
            If idx >= 0 Then
                Dim old As IKEPolicy = thisList(idx)
                If old.Encryption = .Encryption AndAlso old.Hash = .Hash AndAlso old.Authentication = .Authentication _
                    AndAlso old.DHGroup = .DHGroup AndAlso old.Lifetime = .Lifetime Then Return ar
            End If
            ar.Add("crypto isakmp policy " & .Priority)
            ' "AES_256" gives "aes 256", "3DES" gives "3des".
            ar.Add(" encr " & .Encryption.ToLower.Replace("_", " "))
            ar.Add(" hash " & If(.Hash.ToUpper = "SHA_1", "sha", .Hash.ToLower))
            ar.Add(" authentication " & .Authentication.ToLower.Replace("_", "-"))
            ar.Add(" group " & .DHGroup.ToLower.Replace("group", ""))
            ar.Add(" lifetime " & .Lifetime)
            ar.Add("exit")
        End With
        Return ar
    End Function

End Class
