Option Strict On
Option Explicit On

''' <summary>
''' Dark top-left and light bottom-right one-pixel edges make it look sunken.
''' </summary>
Public Class UserControl_SunkenTable
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

End Class
