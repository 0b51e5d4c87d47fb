Namespace applicationupdates

    ''' <summary>
    ''' Handler signatures for completion of the update-manifest and installer calls; each receives
    ''' the sender and that call's own completed-event args.
    ''' </summary>
    Public Delegate Sub GetUpdateManifestCompletedEventHandler(ByVal sender As Object, ByVal e As GetUpdateManifestCompletedEventArgs)
    Public Delegate Sub CreateUpdateManifestCompletedEventHandler(ByVal sender As Object, ByVal e As CreateUpdateManifestCompletedEventArgs)
    Public Delegate Sub RequireNewInstallerCompletedEventHandler(ByVal sender As Object, ByVal e As RequireNewInstallerCompletedEventArgs)

End Namespace
