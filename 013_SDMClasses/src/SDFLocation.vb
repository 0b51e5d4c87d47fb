''' <summary>
''' Describes where an SDF file is kept, either on flash by file name or at a remote location by
''' protocol and address, along with whether autosave is on. The SdfType setter narrows the value to
''' "onflash" or "url", and AllSettingsAsString relies on that value to choose which fields to show.
''' </summary>
<ComClass(SdfLocation.ClassId, SdfLocation.InterfaceId, SdfLocation.EventsId)> _
    <System.Serializable()> _
    Public Class SdfLocation
        Implements ICopy(Of SdfLocation)
        Public Const ClassId As String = "5489b4cf-eaa0-4ddd-9ff0-2e12e6b992f4"
        Public Const EventsId As String = "49002bec-5fc4-441b-9bba-8adb8d2fff7a"
        Public Const InterfaceId As String = "21cdf710-a96b-4211-ad80-dc3039dd922e"

        Private _FileName As String = ""
        Private _HttpAddress As String = ""
        Private _Protocol As String = ""
        Private _Autosave As Boolean
        ''' <summary>
        ''' Defaults to flash storage; the setter allows only "onflash" or "url".
        ''' </summary>
        Private _SdfType As String = "onflash"
        Public Property FileName() As String
            Get
                Return _FileName
            End Get
            Set(ByVal value As String)
                _FileName = value
            End Set
        End Property
        Public Property Protocol() As String
            Get
                Return _Protocol
            End Get
            Set(ByVal value As String)
                _Protocol = value
            End Set
        End Property
        Public Property HttpAddress() As String
            Get
                Return _HttpAddress
            End Get
            Set(ByVal value As String)
                _HttpAddress = value
            End Set
        End Property

        Public Property Autosave() As Boolean
            Get
                Return _Autosave
            End Get
            Set(ByVal value As Boolean)
                _Autosave = value
            End Set
        End Property

        Public Property SdfType() As String
            Get
                Return _SdfType
            End Get
            Set(ByVal value As String)
            ' Case is ignored for "onflash": "OnFlash" is stored as "onflash", while any other
            ' text, such as "tftp", becomes "url".
            If value.ToLower.Equals("onflash") Then
                _SdfType = value.ToLower
            Else
                _SdfType = "url"
            End If
        End Set
        End Property
        Public ReadOnly Property AllSettingsAsString() As String
            Get
                ' Returns file name with desired string parsing
                Dim buildString As String = ""
            If (SdfType.Equals("onflash")) Then
                buildString = "flash://" + FileName
            Else
                buildString = Protocol + "://" + HttpAddress
            End If
            If (Autosave) Then
                buildString += " (autosave)"
            End If
            Return buildString
            End Get
        End Property

        ''' <summary>
        ''' Copies all five fields, including the ones the current SdfType leaves unused; SdfType
        ''' passes through its setter again, which leaves an already narrowed value unchanged.
        ''' </summary>
        Public Sub Copy(ByVal sourceObject As SdfLocation) Implements ICopy(Of SdfLocation).Copy
            Me.FileName = sourceObject.FileName

            Me.Protocol = sourceObject.Protocol
            Me.HttpAddress = sourceObject.HttpAddress
            Me.Autosave = sourceObject.Autosave
            Me.SdfType = sourceObject.SdfType
        End Sub


    End Class
