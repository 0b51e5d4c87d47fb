''' <summary>
''' An IPS signature. The signature editor reads the public properties of the concrete class by
''' reflection, so each class declares only the properties that the program sets or reads.
''' </summary>
<System.Serializable()> _
Public Class ISignatureEngine

    Public Enum EventActionType
        alarm
        Deny
        DenyPacketInline
        ProduceAlert
        ApplyTCPTimeStampModuleAction
        REMOVE_THIS_PACKET
    End Enum

    Public Enum AlarmSeverityType
        High
        Informational
        Low
    End Enum

    Public Property UniqueID() As Integer
    Public Property SigID() As Integer
    Public Property SubSig() As Integer
    Public Property SigName() As String = ""
    Public Property Enabled() As Boolean
    Public Property Changed() As Boolean
    Public Property AlarmSeverity() As AlarmSeverityType
    Public Property EventAction() As New List(Of EventActionType) From {EventActionType.alarm}

    ''' <summary>The name of the IPS engine that runs the signature.</summary>
    Public Overridable ReadOnly Property Engine() As String
        Get
            Return ""
        End Get
    End Property

End Class

''' <summary>
''' A signature of an engine with protocol, summary key and storage key choices. The atomic
''' signatures build on it.
''' </summary>
<System.Serializable()> _
Public Class OtherSignature
    Inherits ISignatureEngine

    Public Enum WantFragType
        NotSelected
        Selected
        IgnoreFragSignatures
    End Enum

    Public Enum FlipAddrType
        Never
    End Enum

    Public Enum AlarmThrottleType
        DoNotThrottleFireOnEveryEventCount
    End Enum

    Public Property Protocol() As String = ""
    Public Property ProtocolChoices() As New List(Of String)
    Public Property SummaryKey() As String = ""
    Public Property SummaryKeyChoices() As New List(Of String)
    Public Property StorageKey() As String = ""
    Public Property StorageKeyChoices() As New List(Of String)

    Public Overrides ReadOnly Property Engine() As String
        Get
            Return "OTHER"
        End Get
    End Property

End Class

''' <summary>A signature of the ATOMIC.TCP engine: single TCP packets by flags and ports.</summary>
<System.Serializable()> _
Public Class AtomicTCPSignature
    Inherits OtherSignature

    Public Property SigVersion() As String = ""
    Public Property AlarmThrottle() As AlarmThrottleType
    Public Property ThrottleInterval() As String = ""
    Public Property ChokeThreshold() As String = ""
    Public Property FlipAddr() As FlipAddrType
    Public Property WantFrag() As WantFragType
    Public Property Mask() As String = ""
    Public Property TcpFlags() As String = ""
    Public Property PortRange() As String = ""

    Public Overrides ReadOnly Property Engine() As String
        Get
            Return "ATOMIC.TCP"
        End Get
    End Property

End Class

''' <summary>A signature of the ATOMIC.L3.IP engine: single IP packets by header values.</summary>
<System.Serializable()> _
Public Class AtomicL3IPSignature
    Inherits OtherSignature

    Public Property SigVersion() As String = ""
    Public Property SigComment() As String = ""
    Public Property SigStringInfo() As String = ""
    Public Property AlarmTraits() As String = ""
    Public Property AlarmInterval() As String = ""
    Public Property AlarmThrottle() As AlarmThrottleType
    Public Property ThrottleInterval() As String = ""
    Public Property ChokeThreshold() As String = ""
    Public Property MinHits() As String = ""
    Public Property FlipAddr() As FlipAddrType
    Public Property WantFrag() As WantFragType
    Public Property ProtoNum() As String = ""
    Public Property MinProto() As String = ""
    Public Property MaxProto() As String = ""
    Public Property MinDataLen() As String = ""
    Public Property MaxDataLen() As String = ""
    Public Property isIcmp() As WantFragType
    Public Property isImpossiblePacket() As WantFragType
    Public Property isLocalhost() As WantFragType
    Public Property isOverrun() As WantFragType
    Public Property isRFC1918() As WantFragType

    Public Overrides ReadOnly Property Engine() As String
        Get
            Return "ATOMIC.L3.IP"
        End Get
    End Property

End Class

''' <summary>A signature of the ATOMIC.IP.OPTIONS engine: IP packets by their options.</summary>
<System.Serializable()> _
Public Class AtomicIPOPTIONSSignature
    Inherits OtherSignature

    Public Property SigVersion() As String = ""
    Public Property SigComment() As String = ""
    Public Property SigStringInfo() As String = ""
    Public Property AlarmTraits() As String = ""
    Public Property AlarmInterval() As String = ""
    Public Property AlarmThrottle() As AlarmThrottleType
    Public Property ThrottleInterval() As String = ""
    Public Property ChokeThreshold() As String = ""
    Public Property MinHits() As String = ""
    Public Property FlipAddr() As FlipAddrType
    Public Property WantFrag() As WantFragType
    Public Property IPOption() As String = ""
    Public Property HasBadOption() As WantFragType

    Public Overrides ReadOnly Property Engine() As String
        Get
            Return "ATOMIC.IP.OPTIONS"
        End Get
    End Property

End Class

''' <summary>A signature of the STRING.TCP engine: a text pattern in a TCP stream.</summary>
<System.Serializable()> _
Public Class StringTCPSignature
    Inherits ISignatureEngine

    Public Overrides ReadOnly Property Engine() As String
        Get
            Return "STRING.TCP"
        End Get
    End Property

End Class
