' Shows every access list held by SDMRouter in the upper grid and, when a row is selected, that
' list's rule lines in the lower grid. RefreshSource rebuilds the upper grid's row objects on load
' and whenever the form is shown again, so changes made to the router's lists elsewhere appear on
' return. A selection maps the grid row index straight back to the same index in
' SDMRouter.AccessLists. That mapping holds only while the grid rows stay in the order
' CreateSource added them. The nested row classes serve as binding targets, and their public
' properties supply the grid columns.
Imports System.Windows.Forms
Imports SDMClasses
Public Class vpn_ipsecrules

#Region "Class Variables"
    'Object DataBinding
    ' Collection to hold the bound data.
    Dim ACLListDGV As List(Of IPSecRulesDGV)
#End Region

#Region "Class DataBinding Functions"
    Private Sub vpn_ipsecrules_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshSource()
    End Sub

    Private Sub vpn_ipsecrules_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' VisibleChanged fires on hiding as well as showing, so the check limits rebuilding to
        ' when the form appears.
        If Me.Visible Then RefreshSource()
    End Sub

    ''' <summary>
    ''' A new list is bound each time instead of the old one being edited, so the grid picks up
    ''' added or removed access lists. Header text is reapplied after every bind because the columns
    ''' come from the bound type's property names.
    ''' </summary>
    Private Sub RefreshSource()
        ' ACLListDGV is populated from the ACLList
        ACLListDGV = CreateSource()
        ' Bind the DataGridView to the list
        DataGridView_IPSec.DataSource = ACLListDGV
        FormatColumnHeaders()

    End Sub


    Private Function CreateSource() As List(Of IPSecRulesDGV)
        Dim result As New List(Of IPSecRulesDGV)
        Dim row As IPSecRulesDGV

        ' One row is added per access list, in enumeration order, which is what lets the selection
        ' handler use the row index as an index into SDMRouter.AccessLists.
        For Each entry As SDMClasses.AccessList In SDMRouter.AccessLists
            row = New IPSecRulesDGV
            row.Name = entry.Name
            row.UsedBy = entry.UsedBy
            row.Type = entry.ACLType
            result.Add(row)
        Next
        Return result

    End Function

    Private Sub FormatColumnHeaders()
        Try

            ' The columns are keyed by property name. Any error here, such as a missing column, is
            ' swallowed, and the grid keeps its default header text.
            DataGridView_IPSec.Columns("UsedBy").HeaderText = "Used by"
            DataGridView_IPSec.Columns("Name").HeaderText = "Name/Number"

        Catch ex As Exception
        End Try

    End Sub
#End Region

#Region "Routines to display Details"
    ''' <summary>
    ''' Called on each selection change, so the details grid always shows only the lines of the
    ''' currently selected list.
    ''' </summary>
    Private Sub RefreshDetailsSource(ByVal inList As List(Of AccessListLine))
        ' Bind the DataGridView to the list of rule lines
        DataGridView_IPSecRules.DataSource = CreateDetailsSource(inList)
        FormatDetailsColumnHeaders()

    End Sub


    Private Function CreateDetailsSource(ByVal inList As List(Of AccessListLine)) As List(Of IPSecRulesDetailsDGV)

        Dim result As New List(Of IPSecRulesDetailsDGV)
        Dim row As IPSecRulesDetailsDGV
        For Each line As AccessListLine In inList
            row = New IPSecRulesDetailsDGV
            row.Action = line.HandlePacket
            If line.SourceWildcard = "" Then
                row.Source = line.SourceIP
            Else
                row.Source = line.SourceIP & "/" & line.SourceWildcard
            End If
            If line.DestinationWildcard = "" Then
                row.Destination = line.DestinationIP
            Else
                row.Destination = line.DestinationIP & "/" & line.DestinationWildcard
            End If
            ' Every line gets the same fixed description. Log and Attributes are never assigned
            ' here, so those columns stay blank.
            row.Description = "IPSec Rule"
            row.Service = line.Protocol
            result.Add(row)
        Next
        Return result

    End Function

    Private Sub FormatDetailsColumnHeaders()
        Try

        Catch ex As Exception
        End Try

    End Sub
#End Region

#Region "Handlers for Events"
    Private Sub DataGridView_IPSec_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView_IPSec.SelectionChanged
        Try
            ' there will only be one selected row.
            Dim CurrentSelectedIndex As Integer = DataGridView_IPSec.CurrentRow.Index
            ' The bounds check covers a grid that no longer matches SDMRouter.AccessLists in
            ' length, for example when the router's lists changed since the last refresh.
            If CurrentSelectedIndex >= 0 And CurrentSelectedIndex < SDMRouter.AccessLists.Count Then
                RefreshDetailsSource(SDMRouter.AccessLists(CurrentSelectedIndex).ACLLines)
            End If

        Catch ex As Exception
        End Try

    End Sub
#End Region

#Region "IPSecRulesDGV Class definition"
    ' the object represents the properties of a row in the DataGridView
    ' DGV = DataGridView
    Public Class IPSecRulesDGV
        ''' <summary>
        ''' Fields start as empty strings, so a property CreateSource never sets, such as
        ''' Description, shows blank.
        ''' </summary>
        Private _NameOrNumber As String = ""
        Private _UsedBy As String = ""
        Private _Description As String = ""
        Private _Type As String = ""

        Public Sub New()

        End Sub

        Public Property Name() As String
            Get
                Return _NameOrNumber
            End Get
            Set(ByVal value As String)
                _NameOrNumber = value
            End Set
        End Property

        Public Property UsedBy() As String
            Get
                Return _UsedBy
            End Get
            Set(ByVal value As String)
                _UsedBy = value
            End Set
        End Property

        Public Property Type() As String
            Get
                Return _Type
            End Get
            Set(ByVal value As String)
                _Type = value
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
    ' the object represents the properties of a row in the DataGridView
    ' DGV = DataGridView
    Public Class IPSecRulesDetailsDGV
        ''' <summary>
        ''' These fields start as Nothing, unlike those of IPSecRulesDGV, so any property left unset
        ''' binds as a null cell.
        ''' </summary>
        Private _Action As String
        Private _Source As String
        Private _Destination As String
        Private _Service As String
        Private _Log As String
        Private _Attributes As String
        Private _Description As String


        Public Property Action() As String
            Get
                Return _Action
            End Get
            Set(ByVal value As String)
                _Action = value
            End Set
        End Property

        Public Property Source() As String
            Get
                Return _Source
            End Get
            Set(ByVal value As String)
                _Source = value
            End Set
        End Property

        Public Property Destination() As String
            Get
                Return _Destination
            End Get
            Set(ByVal value As String)
                _Destination = value
            End Set
        End Property

        Public Property Service() As String
            Get
                Return _Service
            End Get
            Set(ByVal value As String)
                _Service = value
            End Set
        End Property

        Public Property Log() As String
            Get
                Return _Log
            End Get
            Set(ByVal value As String)
                _Log = value
            End Set
        End Property

        Public Property Attributes() As String
            Get
                Return _Attributes
            End Get
            Set(ByVal value As String)
                _Attributes = value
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


#End Region

End Class
