Public Class intprev_edit_ips

    Private Sub intprev_edit_ips_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshSource()
    End Sub

    Private Sub RefreshSource()

        ' The grid builds its columns from the public properties of IPSPoliciesDGV, so each
        ' column's name matches a property name.
        DataGridView2.DataSource = CreateSource()

        ' This has to run after the DataSource is set, because the named columns do not exist
        ' before binding.
        RefreshColumnHeaders()

    End Sub

    ''' <summary>
    ''' Returns a new list each call, one row per interface of the router.
    ''' </summary>
    Private Function CreateSource() As List(Of IPSPoliciesDGV)

        Dim ipsSource As New List(Of IPSPoliciesDGV)
        ' With no interfaces the grid is bound to an empty list and shows no rows.
        For Each iface As SDMClasses.InterfaceZ In SDMRouter.Interfaces
            Dim row As New IPSPoliciesDGV
            row.InterfaceName = iface.Name
            row.IP = iface.IPAddress.IP
            ipsSource.Add(row)
        Next

        Return ipsSource

    End Function

    ''' <summary>
    ''' CreateSource fills only InterfaceName and IP, so the other four columns appear blank.
    ''' </summary>
    Public Class IPSPoliciesDGV

        Private _IFaceName As String
        Private _IP As String
        Private _Inbound As String
        Private _Outbound As String
        Private _VFRstatus As String
        Private _Description As String

        Public Property InterfaceName() As String
            Get
                Return _IFaceName
            End Get
            Set(ByVal value As String)
                _IFaceName = value
            End Set
        End Property

        Public Property IP() As String
            Get
                Return _IP
            End Get
            Set(ByVal value As String)
                _IP = value
            End Set
        End Property


        Public Property Inbound() As String
            Get
                Return _Inbound
            End Get
            Set(ByVal value As String)
                _Inbound = value
            End Set
        End Property

        Public Property Outbound() As String
            Get
                Return _Outbound
            End Get
            Set(ByVal value As String)
                _Outbound = value
            End Set
        End Property


        Public Property VFRstatus() As String
            Get
                Return _VFRstatus
            End Get
            Set(ByVal value As String)
                _VFRstatus = value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return _Description
            End Get
            Set(ByVal value As String)
                _Description = value
            End Set
        End Property

    End Class

    Private Sub RefreshColumnHeaders()

        ' If the "InterfaceName" lookup fails, the catch skips the "VFRstatus" rename too, and
        ' both columns keep their property names as headers.
        Try
            DataGridView2.Columns("InterfaceName").HeaderText = "Interface Name"
            DataGridView2.Columns("VFRstatus").HeaderText = "VFR status"

        Catch ex As Exception
            ' mhpws na exw vgalei kapoio header? :) 
        End Try

    End Sub


End Class
