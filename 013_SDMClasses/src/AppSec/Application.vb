Namespace AppSec

    ''' <summary>
    ''' One protocol or setting of an application security policy, as the grids show it.
    ''' </summary>
    <Serializable()> _
    Public Class Application

        Public Property IsChecked() As Boolean
        Public Property Name() As String = ""
        Public Property Alert() As String = ""
        Public Property Audit() As String = ""
        Public Property Timeout() As Integer
        Public Property Options() As String = ""
        Public Property Description() As String = ""
        Public Property Action() As String = ""

        ''' <summary>
        ''' Appends one unticked entry per name, with the defaults Email.Initialize uses.
        ''' </summary>
        Friend Shared Sub AddAll(ByVal list As List(Of Application), ByVal action As String, ByVal ParamArray names() As String)
            For Each appName As String In names
                Dim app As New Application
                With app
                    .Name = appName
                    .Alert = "default"
                    .Audit = "default"
                    .Action = action
                End With
                list.Add(app)
            Next
        End Sub

        ''' <summary>The ticked entries of list, in list order.</summary>
        Friend Shared Function Checked(ByVal list As List(Of Application)) As List(Of Application)
            Return list.FindAll(Function(app) app.IsChecked)
        End Function

    End Class

End Namespace
