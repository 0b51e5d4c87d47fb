Option Explicit On 
Option Strict On

Imports System.Windows.Controls
Imports Selnero.NetworkDesigner.Miscellaneous

Partial Public Class nvButton
    Inherits Button

    ''' <summary>
    ''' Assigned only in the constructor, and a Nothing argument is kept as Nothing.
    ''' </summary>
    Private m_ParentTabitem As nvTabitem
    Public ReadOnly Property ParentTabitem As nvTabitem
        Get
            Return m_ParentTabitem
        End Get
    End Property

    ''' <summary>
    ''' With no parameterless constructor, each button must be given its tab at creation.
    ''' </summary>
    Public Sub New(ByVal _ParentTabitem As nvTabitem)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_ParentTabitem = _ParentTabitem

    End Sub

End Class
