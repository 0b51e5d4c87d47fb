Imports LabPackConversion

''' <summary>
''' Holds the rows produced by one lab-package import. The lists start empty rather than Nothing.
''' LabPackResult stays Nothing until it is set.
''' </summary>
Public Class ImportLabPackResult
    ''' <summary>
    ''' Callers must check LabPackResult for Nothing before use, because nothing in this class
    ''' assigns it.
    ''' </summary>
    Private _labPack As LabPacks = Nothing
    ''' <summary>
    ''' Because each list is created with the object, callers can Add rows to SectionResult and the
    ''' other lists without creating them first.
    ''' </summary>
    Private _sections As New List(Of Sections)
    Private _labSections As New List(Of LabSections)
    Private _labs As New List(Of Labs)
    Private _labFiles As New List(Of LabFiles)
    Private _files As New List(Of Files)
    

    Public Property LabPackResult() As LabPacks
        Get
            Return _labPack
        End Get
        Set(ByVal value As LabPacks)
            _labPack = value
        End Set
    End Property
    ''' <summary>
    ''' The setter swaps the whole list. If it is given Nothing, SectionResult returns Nothing from
    ''' then on, and a list a caller took earlier no longer belongs to this result.
    ''' </summary>
    Public Property SectionResult() As List(Of Sections)
        Get
            Return _sections
        End Get
        Set(ByVal value As List(Of Sections))
            _sections = value
        End Set
    End Property
    Public Property LabSectionResult() As List(Of LabSections)
        Get
            Return _labSections
        End Get
        Set(ByVal value As List(Of LabSections))
            _labSections = value
        End Set
    End Property
    Public Property LabResult() As List(Of Labs)
        Get
            Return _labs
        End Get
        Set(ByVal value As List(Of Labs))
            _labs = value
        End Set
    End Property
    Public Property LabFileResult() As List(Of LabFiles)
        Get
            Return _labFiles
        End Get
        Set(ByVal value As List(Of LabFiles))
            _labFiles = value
        End Set
    End Property
    ''' <summary>
    ''' FileResult, like the other list properties, hands back the stored list itself, so changes
    ''' made through the returned reference show up in this result.
    ''' </summary>
    Public Property FileResult() As List(Of Files)
        Get
            Return _files
        End Get
        Set(ByVal value As List(Of Files))
            _files = value
        End Set
    End Property
End Class
