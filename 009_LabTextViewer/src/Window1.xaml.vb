' Main window that opens an XPS document in the labViewer control, attaches annotations to it and
' routes menu commands to the viewer. A document is loaded either at startup from the DocumentPath
' setting or when the user confirms a file in the open dialog. On both paths the document is
' loaded before the annotation service is created, and annotations are stored in a file named
' after the document plus ".annotations.xml". Highlight, note, removal and print menu items pass
' their arguments straight to the viewer, and closing the window shuts the annotation service
' down.
Imports LabTextViewer.Controls

Public Class Window1
    Private _ofdLabDoc As System.Windows.Forms.OpenFileDialog = Nothing


    Public Sub New()
        InitializeComponent()

        Me._ofdLabDoc = New System.Windows.Forms.OpenFileDialog
        Me._ofdLabDoc.Filter = "XPS Document (*.xps)|*.xps"
        ' FileOk fires only after the user confirms a file, so loading happens here and the
        ' ShowDialog result is never checked.
        AddHandler Me._ofdLabDoc.FileOk, AddressOf Me.ofdLabDoc_FileOk

        Try
            ' A missing, empty or whitespace-only saved path skips startup loading.
            If My.Settings.DocumentPath IsNot Nothing AndAlso My.Settings.DocumentPath.Trim <> String.Empty Then
                Me.labViewer.LoadDocument(System.IO.File.ReadAllBytes(My.Settings.DocumentPath))
                Me.labViewer.CreateAnnotationService(Me.labViewer, My.Settings.DocumentPath & ".annotations.xml")
            End If
        Catch ex As Exception
            ' Any failure at startup, such as a saved file that no longer exists, is shown with
            ' its full exception text, and the window still opens.
            System.Windows.Forms.MessageBox.Show(ex.ToString)
        End Try
    End Sub

    Private Sub ofdLabDoc_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs)
        ' Load the document.
        Me.labViewer.LoadDocument(Me._ofdLabDoc.FileName)

        Me.labViewer.LoadDocument(System.IO.File.ReadAllBytes(Me._ofdLabDoc.FileName))
        ' Annotations are kept in a file beside the document.
        Me.labViewer.CreateAnnotationService(Me.labViewer, Me._ofdLabDoc.FileName & ".annotations.xml")
    End Sub


    Private Sub miFile_Open_Click(sender As Object, e As System.Windows.RoutedEventArgs)
        Me._ofdLabDoc.ShowDialog()
    End Sub

    Private Sub miViewer_AddHighlight_Click(sender As Object, e As System.Windows.RoutedEventArgs)
        Me.labViewer.HighlightText(sender, e)
    End Sub

    Private Sub miViewer_AddTextNote_Click(sender As Object, e As System.Windows.RoutedEventArgs)
        Me.labViewer.AddTextNote(sender, e)
    End Sub

    Private Sub miViewer_AddInkNote_Click(sender As Object, e As System.Windows.RoutedEventArgs)
        Me.labViewer.AddInkNote(sender, e)
    End Sub

    Private Sub miViewer_RemoveInkNote_Click(sender As Object, e As System.Windows.RoutedEventArgs)
        Me.labViewer.DeleteSelectedInkNotes(sender, e)
    End Sub

    Private Sub miViewer_RemoveTextNote_Click(sender As Object, e As System.Windows.RoutedEventArgs)
        Me.labViewer.DeleteSelectedTextNotes(sender, e)
    End Sub

    Private Sub miViewer_RemoveHighlight_Click(sender As Object, e As System.Windows.RoutedEventArgs)
        Me.labViewer.DeleteHighlights(sender, e)
    End Sub

    Private Sub miViewer_RemoveHighlightsAndNotes_Click(sender As Object, e As System.Windows.RoutedEventArgs)
        Me.labViewer.DeleteSelectedNotesAndHighlights(sender, e)
    End Sub

    Private Sub Window1_Closed(sender As Object, e As System.EventArgs) Handles Me.Closed
        ' Ends the annotation service that was created when a document was loaded.
        Me.labViewer.ShutdownAnnotationService()
    End Sub

    Private Sub miFile_Print_Click(sender As Object, e As System.Windows.RoutedEventArgs)
        Me.labViewer.Print()
    End Sub
End Class
