Imports System.IO
Imports SDMClasses

''' <summary>
''' What the pages share: the router being edited, the refresh methods to call when new router
''' data arrives, the search tree of pages, and the helpers that place and show pages in a panel.
''' </summary>
Public Module GlobalFunctions

    Public SDMRouter As New Router

    Public Delegate Sub RefreshFuncType()
    ''' <summary>
    ''' Called from IPCGateway's receiving thread each time a router arrives.
    ''' </summary>
    Public RefreshFuncList As New List(Of RefreshFuncType)

    Public MySearchTree As New SearchTree

    ''' <summary>
    ''' This build ships without the wizards that are still under construction.
    ''' </summary>
    Public ReleaseBuild As Boolean = True

    ''' <summary>
    ''' Puts a page into a panel. x and y are where the panel stands in its page; the page fills
    ''' the panel, so they are not needed here.
    ''' </summary>
    Public Sub AddNewControl(ByVal theControl As UserControl, ByVal thePanel As Panel, ByVal x As Integer, ByVal y As Integer)
        theControl.Dock = DockStyle.Fill
        thePanel.Controls.Add(theControl)
    End Sub

    Public Sub AddNewControls(ByVal theControls As List(Of UserControl), ByVal thePanel As Panel, ByVal x As Integer, ByVal y As Integer)
        For Each theControl As UserControl In theControls
            AddNewControl(theControl, thePanel, x, y)
        Next
    End Sub

    ''' <summary>
    ''' Shows a page in front of the others in its panel.
    ''' </summary>
    Public Sub LoadControl(ByVal theControl As UserControl)
        theControl.Visible = True
        theControl.BringToFront()
    End Sub

    ''' <summary>
    ''' Shows a page and hides the other pages of the list.
    ''' </summary>
    Public Sub LoadControl(ByVal theControl As UserControl, ByVal theControls As IEnumerable)
        For Each other As Control In theControls
            other.Visible = other Is theControl
        Next
        LoadControl(theControl)
    End Sub

    Public Sub SDMHelp()
        Try
            Process.Start(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, My.Resources.HelpLink))
        Catch ex As Exception
            MessageBox.Show("Help could not be opened: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The folder where router files are saved.
    ''' </summary>
    Public Function GetFolderPath() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
    End Function

    Public Function ConvertArrayListToString(ByVal theList As IEnumerable) As String
        Dim text As New System.Text.StringBuilder
        For Each line As Object In theList
            text.AppendLine(CStr(line))
        Next
        Return text.ToString
    End Function

    ''' <summary>
    ''' ArrayList to a generic List(Of String).
    ''' </summary>
    Public Function aTog(ByVal theList As ArrayList) As List(Of String)
        Dim newList As New List(Of String)
        For Each line As Object In theList
            newList.Add(CStr(line))
        Next
        Return newList
    End Function

End Module
