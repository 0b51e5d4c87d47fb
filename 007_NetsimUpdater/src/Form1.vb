' Lets the user pick a SQL CE database file through a dialog and, when the update button is
' pressed, checks that path. It then builds an encrypted read-write connection string from the
' path and hands it to nsLabUpdater. The updater first builds a list of lab downloads and then
' downloads them.
Imports System.IO
Imports Updates.LocalData

Imports log4net


Public Class Form1
    Private Function getApplicationUpdateManifest() As Byte()
        Dim manifest As Byte() = Nothing
        Return manifest
    End Function

    Private Sub updateLabs()
        ' The path is trimmed, so a box holding only spaces counts as empty and stops here with a
        ' message; a file that does not exist also stops before any updater is made.
        Dim sqlCeDb As String = Me.txtSqlCeDB.Text.Trim()
        If String.IsNullOrEmpty(sqlCeDb) Then
            MessageBox.Show("No sql ce database was selected")
            Return

        ElseIf Not System.IO.File.Exists(sqlCeDb) Then
            MessageBox.Show(sqlCeDb + " does not exist.")
            Return

        End If

        Dim localDataPersistSettings As String = "persist security info=True;datasource=" + sqlCeDb + ";password=YOUR_DATABASE_PASSWORD;enlist=;encryption mode=platform default;encrypt database=True;max buffer size=640;max database size=4000;mode=read write;default lock timeout=30000;default lock escalation=100;flush interval=10;autoshrink threshold=60;temp file directory=;temp file max size=2000;locale identifier=;casesensitive=;"
        Dim labUpdater As New nsLabUpdater(localDataPersistSettings)

        ' CreateUpdateList must run before DownloadUpdates, because its nested string lists are
        ' what DownloadUpdates receives.
        Dim labDownloads As List(Of List(Of String)) = labUpdater.CreateUpdateList()
        labUpdater.DownloadUpdates(labDownloads)
    End Sub

    Private Sub btnOpenSqlCEDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenSqlCEDB.Click
        Dim fd As New OpenFileDialog()
        fd.Filter = "SQL CE Database (*.sdf)|*.sdf"
        If (fd.ShowDialog = Windows.Forms.DialogResult.OK) Then
            Me.txtSqlCeDB.Text = fd.FileName
        End If
    End Sub

    Private Sub btnUpdateLabs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateLabs.Click
        updateLabs()
    End Sub
End Class
