' Holds SKU limits and patterns for the partial DataManagement class, and a constructor that
' requires a logger, stores the database type and wraps the given connection in a
' NavigatorData_custom context.
Imports System.Text.RegularExpressions

Partial Public Class DataManagement

    Public Const NON_SECTIONSKU_KEY As Integer = -99
    Public Const MAX_SKU_LENGTH As Integer = 7

    Private _configFileName As String = "NavigatorData.dll.config"
    Private _pwd As String = ""
    Private _databaseType As DatabaseType = NavigatorDataUtil.DatabaseType.None

    Public Shared ReadOnly RegexLabPackSKU As New Regex("^(?!00)[\d]{2,2}00000$")
    ''' <summary>
    ''' Matches seven digits whose first and second pairs are both nonzero and whose tail is 000,
    ''' e.g. 1234000; 1200000 fails because its second pair is 00.
    ''' </summary>
    Public Shared ReadOnly RegexSectionSKU As New Regex("^(?!00)[\d]{2,2}(?!00)[\d]{2,2}000$")
    Public Shared ReadOnly RegexLabSKU As New Regex("^(?!00)[\d]{2,2}(?!00)[\d]{2,2}(?!000)[\d]{3,3}$")

    Private Shared DataContext As NavigatorData_custom = Nothing

    Public Sub New(ByVal dbType As DatabaseType, ByRef conn As System.Data.Common.DbConnection, ByRef logger As log4net.ILog)
        If logger IsNot Nothing Then
            _logger = logger
            _logger.Info(" * * * NavigatorData Created (" & CommonND.CurrentVersion.ToString() & ") * * * ")
        Else
            ' Thrown before _databaseType and _linq are set, so no instance ever exists without a
            ' logger.
            Throw New NavigatorDataException("ILog must be initialized and configured for proper logging.", Nothing)
        End If
        _databaseType = dbType
        _linq = New NavigatorData_custom(conn)
    End Sub

End Class
