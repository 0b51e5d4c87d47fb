' Builds a tree listing the pending updates, with one top node each for command sets, labs and
' application files, each showing a count, plus one child node per application file. populateList
' reads the three updaters, which must be set through the constructor or the properties first. It
' rebuilds the tree, then sets UpdatesAvailable and the header label. Each stage is wrapped in its
' own Try, and failures are logged at Info level through log4net so the remaining stages still
' run. UpdatesAvailable is only meaningful after populateList has run.
Imports log4net
Public Class ListUpdates

    ''' <summary>
    ''' One logger shared by all instances, named after this class.
    ''' </summary>
    Private Shared ReadOnly log As ILog = LogManager.GetLogger(GetType(ListUpdates))

    Private WithEvents _nsAppUpdater As NetsimUpdater.nsApplicationUpdater
    Private _nsLabUpdater As NetsimUpdater.nsLabUpdater
    Private _nsCommandUpdater As NetsimUpdater.nsCommandSetUpdater
    ''' <summary>
    ''' Set to True by populateList when any category has updates; populateList resets it to
    ''' False before rebuilding.
    ''' </summary>
    Private _updatesAvailable As Boolean = False

    ReadOnly Property UpdatesAvailable() As Boolean
        Get
            Return _updatesAvailable
        End Get
    End Property

    Public Property ApplicationUpdater As NetsimUpdater.nsApplicationUpdater
        Get
            Return _nsAppUpdater
        End Get
        Set(value As NetsimUpdater.nsApplicationUpdater)
            _nsAppUpdater = value
        End Set
    End Property

    Public Property LabUpdater As NetsimUpdater.nsLabUpdater
        Get
            Return _nsLabUpdater
        End Get
        Set(value As NetsimUpdater.nsLabUpdater)
            _nsLabUpdater = value
        End Set
    End Property


    Public Property CommandUpdater As NetsimUpdater.nsCommandSetUpdater
        Get
            Return _nsCommandUpdater
        End Get
        Set(value As NetsimUpdater.nsCommandSetUpdater)
            _nsCommandUpdater = value
        End Set
    End Property

    Sub New()
        InitializeComponent()
    End Sub

    Sub New(ByRef ApplicationUpdater As NetsimUpdater.nsApplicationUpdater, ByRef LabUpdater As NetsimUpdater.nsLabUpdater, ByRef CommandUpdater As NetsimUpdater.nsCommandSetUpdater)
        _nsAppUpdater = ApplicationUpdater
        _nsCommandUpdater = CommandUpdater
        _nsLabUpdater = LabUpdater
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Clears and rebuilds the tree on every call, so calling it again shows the updaters' current
    ''' state.
    ''' </summary>
    Sub populateList()
        Dim currentFilesList As List(Of NetsimUpdaterShared.nsFileInfo)
        Dim currentLabsList As List(Of List(Of String))
        Dim trvwCommandSets As TreeNode
        Dim trvwApplications As TreeNode
        Dim trvwLabs As TreeNode
        Dim nFilesNode As TreeNode
        Dim nLabSize As Long = 0

        ' Reset first so a True left from an earlier call does not carry over when nothing is
        ' pending now.
        _updatesAvailable = False

        ' retrieve the files to update from the exposed app updater
        currentFilesList = _nsAppUpdater.FilesToUpdate
        ' The lab list is a list of lists of strings, and its total entry count is used below.
        currentLabsList = _nsLabUpdater.UpdateList

        ' clear the view
        trvwListUpdates.Nodes.Clear()

        ' populate the tree view with the incoming data
        ' command sets
        Try
            If _nsCommandUpdater.NewCommandSetAvailable Then
                trvwCommandSets = New TreeNode("New Command Set Available")
                _updatesAvailable = True
            Else
                trvwCommandSets = New TreeNode("Command Set Updates (0)")
            End If
        Catch ex As Exception
            log.Info("Could not initialize command set tree node: " + ex.ToString)
        End Try

        Try
            ' A Nothing list and an empty list both give "(0)" and leave the flag unchanged.
            If Not currentFilesList Is Nothing AndAlso currentFilesList.Count > 0 Then
                trvwApplications = New TreeNode("Application Updates (" & currentFilesList.Count & ")")
                _updatesAvailable = True
            Else
                trvwApplications = New TreeNode("Application Updates (0)")
            End If
        Catch ex As Exception
            log.Info("Could not initialize Application Updates tree node: " + ex.ToString)
        End Try

        ' account for labs a little differently.. since updates are packaged in the labs with resources
        ' we need to get a count of the total resources in all the labs combined.
        Try
            ' The count is the total of strings across all inner lists, not the number of labs.
            ' For example, [[a,b],[c]] gives "Lab Updates (3)", and a non-empty outer list whose
            ' inner lists are all empty gives "(0)".
            If Not currentLabsList Is Nothing AndAlso currentLabsList.Count > 0 Then
                For Each item As List(Of String) In currentLabsList
                    nLabSize += item.Count
                Next
                If nLabSize > 0 Then
                    trvwLabs = New TreeNode("Lab Updates (" & nLabSize & ")")
                    _updatesAvailable = True
                Else
                    trvwLabs = New TreeNode("Lab Updates (0)")
                End If
            Else
                trvwLabs = New TreeNode("Lab Updates (0)")
            End If
        Catch ex As Exception
            log.Info("Could not initialize Lab Updates tree node: " + ex.ToString)
        End Try

        ' True if any of the three categories set the flag above.
        If _updatesAvailable Then
            lblUpdatesMessage.Text = "The following updates are available:"
        Else
            lblUpdatesMessage.Text = "There are no updates available at this time."
        End If

        ' Add the child nodes
        Try
            ' Add order fixes the indexes as command sets 0, labs 1, applications 2; the file loop
            ' below adds to the application node directly.
            trvwListUpdates.Nodes.Add(trvwCommandSets)
        Catch ex As Exception
            log.Info("Could not populate Command Set tree node: " + ex.ToString)
        End Try

        Try
            trvwListUpdates.Nodes.Add(trvwLabs)
        Catch ex As Exception
            log.Info("Could not populate Lab Updates tree node: " + ex.ToString)
        End Try

        Try
            ' The application node is added before its children, which are attached below through
            ' the same node reference, so they appear under it in the tree.
            trvwListUpdates.Nodes.Add(trvwApplications)
        Catch ex As Exception
            log.Info("Could not populate Application Updates tree node: " + ex.ToString)
        End Try

        ' ==================================
        ' SUB APPLICATIONS
        ' ==================================
        Try
            ' Nothing entries are skipped, and a failure on one item is logged while the loop
            ' continues. If the list itself is Nothing, For Each throws and the outer handler logs
            ' it, so no children are added.
            For Each item As NetsimUpdaterShared.nsFileInfo In currentFilesList
                If Not item Is Nothing Then
                    Try
                        ' For example, FileName "app.exe" with FileSize 250 gives "app.exe (250
                        ' KB)".
                        nFilesNode = New TreeNode(item.FileName & " (" & item.FileSize & " KB)")
                        trvwApplications.Nodes.Add(nFilesNode)
                    Catch ex As Exception
                        log.Info("Could not add file child node to tree. " + ex.ToString)
                    End Try

                End If
            Next
        Catch ex As Exception
            log.Info("Could not populate child nodes for application updates: " + ex.ToString)
        End Try
    End Sub


End Class
