Option Strict On
Option Explicit On

''' <summary>
''' Screens fill the Public Task_Panel, which sits inside the raised light-and-dark border.
''' </summary>
Public Class UserControl_TabTable
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

End Class
