' Shows XPS documents in a DocumentViewer subclass, loaded from a file path or a byte array,
' prints chosen page ranges and attaches WPF annotations such as highlights and text or ink sticky
' notes, stored in an XML file. The byte path wraps the data in a MemoryStream and opens a
' Package. It registers that Package in PackageStore under a time-stamped memorystream URI and
' builds an XpsDocument from it; UnloadDocument later closes and unregisters both. Every
' annotation handler acts through _annotationService, so CreateAnnotationService must run before
' they are used, and ShutdownAnnotationService releases its file.
Imports System.Collections.Generic
Imports System.IO
Imports System.IO.Packaging
Imports System.Windows
Imports System.Windows.Annotations.Storage
Imports System.Windows.Controls
Imports System.Windows.Documents
Imports System.Windows.Media
Imports System.Windows.Xps.Packaging
Imports LabTextViewer.IandO
Imports System.Windows.Annotations

Namespace Controls
Partial Public Class LabTextViewer
    Inherits DocumentViewer

    Private Const LOAD_TIMEOUT As Integer = 30000

    ''' <summary>
    ''' Set by the public LoadDocument(String) even when loading fails, and read back by the
    ''' parameterless LoadDocument.
    ''' </summary>
    Private _filePath As String = ""

    ''' <summary>
    ''' CreateAnnotationService points this and _annotService at the same instance; only this one is
    ''' checked by ShutdownAnnotationService and passed to the annotation handlers.
    ''' </summary>
    Dim _annotationService As AnnotationService = Nothing
    Dim _annotService As AnnotationService = Nothing
    ''' <summary>
    ''' The annotation store file and its XmlStreamStore; both are released together in
    ''' ShutdownAnnotationService.
    ''' </summary>
    Dim _fsAnnot As FileStream = Nothing
    Dim _xmlStore As XmlStreamStore = Nothing
    Dim _msFile As MemoryStream = Nothing
    Dim _fsXPS As FileStream = Nothing
    Dim _package As Package = Nothing
    Dim _xpsDoc As XpsDocument = Nothing
    Dim _fixedDocSeq As FixedDocumentSequence = Nothing
    ''' <summary>
    ''' Key under which the current in-memory package is registered in PackageStore; UnloadDocument
    ''' removes it and clears this field.
    ''' </summary>
    Dim _packageUri As Uri = Nothing

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub OnDecreaseZoomCommand()
        MyBase.OnDecreaseZoomCommand()
    End Sub
    Protected Overrides Sub OnIncreaseZoomCommand()
        MyBase.OnIncreaseZoomCommand()
    End Sub
    ''' <summary>
    ''' Annotations are disabled before the document is replaced; CreateAnnotationService must be
    ''' called again to re-enable them.
    ''' </summary>
    Public Sub LoadDocument(ByVal data As Byte())
        ShutdownAnnotationService()
        Document = GetDocumentSequence(data)
    End Sub
    ''' <summary>
    ''' Returns True only when the extension, upper-cased and trimmed, is ".XPS" and loading raised
    ''' nothing, so "report.Xps" is accepted. Other extensions show a message and return False, and
    ''' exceptions go to Application.HandleException and also return False.
    ''' </summary>
    Public Function LoadDocument(ByVal filePath As String) As Boolean

        Me._filePath = filePath
        Dim Success As Boolean = False

        Try
            Dim ext As String = Path.GetExtension(filePath)

            If Path.GetExtension(filePath).ToUpper.Trim.Equals(".XPS") Then
                ' ReadAllBytes reads the whole file into memory, so the viewer keeps no handle on
                ' the file, unlike LoadXPS.
                LoadDocument(File.ReadAllBytes(filePath))
                Success = True
            Else
                MessageBox.Show("Invalid lab text document '" + filePath + "'")
            End If
        Catch ex As Exception
            Application.HandleException(ex)
        End Try

        Return Success
    End Function


    Private Function GetDocumentSequence(ByVal data As Byte()) As FixedDocumentSequence

        Dim FDocSeq As FixedDocumentSequence = Nothing
        Dim str As String

        Dim msFile As New MemoryStream(data)

        Me._package = Package.Open(msFile)
        ' Builds a URI from the current time down to the millisecond, with PadZero making
        ' single-digit parts two digits (month 3 becomes "03"), so each load in a different
        ' millisecond gets its own PackageStore key.
        str = "memorystream://" & DateTime.Now.Year & PadZero(DateTime.Now.Month) & PadZero(DateTime.Now.Day) & PadZero(DateTime.Now.Hour) & PadZero(DateTime.Now.Minute) & PadZero(DateTime.Now.Second) & PadZero(DateTime.Now.Millisecond) & ".xps"
        Me._packageUri = New Uri(str)

        ' Registration lets the XpsDocument resolve its parts through this URI; UnloadDocument
        ' undoes it.
        PackageStore.AddPackage(Me._packageUri, Me._package)
        Me._xpsDoc = New XpsDocument(Me._package, Packaging.CompressionOption.SuperFast, str)

        FDocSeq = _xpsDoc.GetFixedDocumentSequence()
        Return FDocSeq
    End Function

    ''' <summary>
    ''' Reloads from _filePath through LoadXPS and sets Document only when a sequence came back.
    ''' </summary>
    Private Sub LoadDocument()

        Dim FDocSeq As FixedDocumentSequence = LoadXPS(_filePath)

        If FDocSeq IsNot Nothing Then
            Document = LoadXPS(_filePath)
        End If
    End Sub
    ''' <summary>
    ''' Keeps the file stream open in _fsXPS with FileShare.Read, so the file stays locked against
    ''' writers until TryUnlock. If the file does not exist it returns the previous _fixedDocSeq,
    ''' which may be Nothing.
    ''' </summary>
    Private Function LoadXPS(ByVal filePath As String) As FixedDocumentSequence

        If File.Exists(filePath) Then

            Me._fsXPS = File.Open(filePath, FileMode.Open, FileAccess.Read, FileShare.Read)
            Me._package = Package.Open(Me._fsXPS, FileMode.Open, FileAccess.Read)
            Me._xpsDoc = New XpsDocument(Me._package, Packaging.CompressionOption.SuperFast, filePath)
            Me._fixedDocSeq = _xpsDoc.GetFixedDocumentSequence()
        End If

        Return _fixedDocSeq
    End Function
    ''' <summary>
    ''' Returns False if closing the document or package throws, but the Finally block still closes
    ''' the file stream opened by LoadXPS.
    ''' </summary>
    Public Function TryUnlock() As Boolean

        Try
            If _xpsDoc IsNot Nothing Then
                _xpsDoc.Close()
            End If

            If _package IsNot Nothing Then
                _package.Close()
            End If

            Return True
        Catch
            Return False

        Finally

            If _fsXPS IsNot Nothing Then
                _fsXPS.Close()
            End If

        End Try
    End Function
    ''' <summary>
    ''' Does nothing beyond stopping annotations unless an XpsDocument is loaded.
    ''' </summary>
    Public Sub UnloadDocument()
        ShutdownAnnotationService()
        If (_xpsDoc IsNot Nothing) Then
            _xpsDoc.Close()
            _package.Close()
            If _packageUri IsNot Nothing Then
                PackageStore.RemovePackage(_packageUri)
            End If
            _packageUri = Nothing
            Document = Nothing
        End If
    End Sub
    ''' <summary>
    ''' TryParse leaves pageNum at 0 for non-numeric text, so "abc" falls through to
    ''' IndexOutOfRangeException. With a PageCount of 5, "3" goes to page 3 and "6" throws.
    ''' </summary>
    Public Sub GoToSelectedPage(ByVal pageNumber As String)

        Dim pageNum As Int32 = -1

        If (Document Is Nothing) Then
            MessageBox.Show(" No document found to load in Lab Viewer. ")
        Else
            Int32.TryParse(pageNumber, pageNum)

            If pageNum > 0 AndAlso pageNum <= PageCount Then
                If CanGoToPage(pageNum) Then
                    GoToPage(pageNum)
                Else
                    Throw New Exception(" Could not go to page " & pageNum & ". ")
                End If
            Else
                Throw New IndexOutOfRangeException(pageNumber & " is not within range of page numbers for this document. ")
            End If
        End If
    End Sub

    Public Sub ScrollTo(ByVal offset As Double)
        ' Zoom is reset to 100 before the offset is applied, so the offset is always measured at
        ' the same scale.
        Me.Zoom = 100
        Me.VerticalOffset = offset
    End Sub

    ''' <summary>
    ''' The service is built for the viewer that is passed in, not necessarily Me. The store file is
    ''' opened with OpenOrCreate and shared read/write, and AutoFlush writes each annotation change
    ''' to it at once.
    ''' </summary>
    Public Function CreateAnnotationService(ByRef viewer As LabTextViewer, ByVal storePath As String) As AnnotationService

        _annotService = New AnnotationService(viewer)
        _fsAnnot = New System.IO.FileStream(storePath, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.ReadWrite, FileShare.ReadWrite)
        _xmlStore = New XmlStreamStore(_fsAnnot)
        _xmlStore.AutoFlush = True

        _annotService.Enable(_xmlStore)
        _annotationService = _annotService
        Return _annotService
    End Function

    ''' <summary>
    ''' Disables the service before its stream is closed. The fields are not cleared, so a second
    ''' call sees IsEnabled False and does nothing.
    ''' </summary>
    Public Sub ShutdownAnnotationService()

        If _annotationService IsNot Nothing Then
            If _annotationService.IsEnabled Then
                _annotationService.Disable()
                StreamOperations.CloseStream(_fsAnnot)
                _xmlStore.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only disables the current service; re-enabling needs CreateAnnotationService.
    ''' </summary>
    Public Sub ReloadAnnotations()
        ShutdownAnnotationService()
    End Sub
    Public Sub HighlightText(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs)

        ' Fully opaque highlight brush (alpha 255, RGB 255/153/0); the author is taken from
        ' My.Settings.customerName.
        Dim c As New SolidColorBrush(Color.FromArgb(255, 255, 153, 0))
        AnnotationHelper.CreateHighlightForSelection(_annotationService, My.Settings.customerName, c)
    End Sub

    Public Sub AddInkNote(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs)
        AnnotationHelper.CreateInkStickyNoteForSelection(_annotationService, My.Settings.customerName)
    End Sub

    Public Sub AddTextNote(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs)
        AnnotationHelper.CreateTextStickyNoteForSelection(_annotationService, My.Settings.customerName)
    End Sub

    Public Sub DeleteHighlights(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs)
        AnnotationHelper.ClearHighlightsForSelection(_annotationService)
    End Sub

    Public Sub DeleteSelectedTextNotes(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs)
        AnnotationHelper.DeleteTextStickyNotesForSelection(_annotationService)
    End Sub

    Public Sub DeleteSelectedInkNotes(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs)
        AnnotationHelper.DeleteInkStickyNotesForSelection(_annotationService)
    End Sub

    ''' <summary>
    ''' Removes ink notes, then text notes, then highlights within the current selection.
    ''' </summary>
    Public Sub DeleteSelectedNotesAndHighlights(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs)

        AnnotationHelper.DeleteInkStickyNotesForSelection(_annotationService)
        AnnotationHelper.DeleteTextStickyNotesForSelection(_annotationService)
        AnnotationHelper.ClearHighlightsForSelection(_annotationService)
    End Sub

    ''' <summary>
    ''' Pads only 0 through 9 to two digits: 5 gives "05", while 123 and -4 come back unchanged.
    ''' </summary>
    Private Function PadZero(ByVal i As Integer) As String

        If (i < 10 And i >= 0) Then
            Return "0" & i
        Else
            Return i.ToString()
        End If
    End Function

    ''' <summary>
    ''' Prints the whole displayed Document by default. When the user picks pages, it wraps only the
    ''' first FixedDocument of _xpsDoc in a PageRangeDocumentPaginator. Cancelling the dialog
    ''' returns without printing, and any error is shown in a message box.
    ''' </summary>
    Protected Overrides Sub OnPrintCommand()
        Dim paginator As DocumentPaginator = Nothing
        Dim doc As FixedDocument = Nothing
        Dim FDocSeq As FixedDocumentSequence = Nothing

        Dim pDialog As New PrintDialog

        Try

            paginator = Document.DocumentPaginator
            FDocSeq = Me._xpsDoc.GetFixedDocumentSequence()

            doc = FDocSeq.References(0).GetDocument(False)
            pDialog.UserPageRangeEnabled = True
            If Not pDialog.ShowDialog().GetValueOrDefault() Then
                Return
            End If

            If pDialog.PageRangeSelection = System.Windows.Controls.PageRangeSelection.UserPages Then
                paginator = New PageRangeDocumentPaginator(doc.DocumentPaginator, pDialog.PageRange)
            End If

            ' The current UTC time is passed as the print job description.
            pDialog.PrintDocument(paginator, DateTime.UtcNow)
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

#Region "Inner Classes"

    ''' <summary>
    ''' Presents a window of an inner paginator as pages 0 to PageCount-1, shifting each request by
    ''' the range's start.
    ''' </summary>
    Private Class PageRangeDocumentPaginator
        Inherits DocumentPaginator

        Private _startIndex As Integer
        Private _endIndex As Integer
        Private _paginator As DocumentPaginator

        Public Sub New(ByVal paginator As DocumentPaginator, _
                       ByVal pageRange As PageRange)
            ' Converts the dialog's 1-based inclusive range to 0-based indexes: pages 2 to 4
            ' become 1 to 3.
            Me._startIndex = pageRange.PageFrom - 1
            Me._endIndex = pageRange.PageTo - 1
            Me._paginator = paginator

            ' Clamps the end to the last real page: a range of 2 to 10 on a 5-page document gives
            ' an end index of 4.
            Me._endIndex = Math.Min(Me._endIndex, _
                                    Me._paginator.PageCount - 1)
        End Sub

        ''' <summary>
        ''' Page 0 here is inner page _startIndex; with a start of 1, page 2 maps to inner page 3.
        ''' </summary>
        Public Overrides Function GetPage(ByVal pageNumber As Integer) As DocumentPage
            Return Me._paginator.GetPage(pageNumber + Me._startIndex)
        End Function

        Public Overrides ReadOnly Property IsPageCountValid() As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overrides ReadOnly Property PageCount() As Integer
            Get
                ' A start past the last inner page yields no pages.
                If Me._startIndex > Me._paginator.PageCount - 1 Then
                    Return 0
                End If

                If Me._startIndex > Me._endIndex Then
                    Return 0
                Else
                    ' Inclusive count: indexes 1 through 3 give 3 pages.
                    Return (Me._endIndex - Me._startIndex) + 1
                End If
            End Get
        End Property

        ''' <summary>
        ''' Size is read from and written to the inner paginator, so both always agree.
        ''' </summary>
        Public Overrides Property PageSize() As System.Windows.Size
            Get
                Return Me._paginator.PageSize
            End Get

            Set(ByVal value As System.Windows.Size)
                Me._paginator.PageSize = value
            End Set
        End Property

        Public Overrides ReadOnly Property Source() As System.Windows.Documents.IDocumentPaginatorSource
            Get
                Return Me._paginator.Source
            End Get
        End Property
    End Class

#End Region

End Class
End Namespace
