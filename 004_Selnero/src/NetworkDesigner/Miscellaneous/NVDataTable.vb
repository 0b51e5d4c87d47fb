Imports System.Data
Imports Selnero.NetworkDesignerDataDataSetTableAdapters

Namespace NetworkDesigner.Miscellaneous

    ''' <summary>
    ''' The device catalogue, read once from the database; enumerating it gives its NVDataRows.
    ''' </summary>
    Public Class NVDataTable
        Inherits NetworkDesignerDataDataSet.DeviceSpecificationsDataTable
        Implements IEnumerable(Of NVDataRow)

        ''' <summary>
        ''' Created and filled on the first GetInstance call; later calls return the same table
        ''' without reading the database again.
        ''' </summary>
        Private Shared m_Instance As NVDataTable

        Public Shared Function GetInstance() As NVDataTable
            If m_Instance Is Nothing Then
                m_Instance = New NVDataTable
                Dim Adapter As New DeviceSpecificationsTableAdapter
                ' Fill adds rows through NewRowFromBuilder, so every row in the table is an
                ' NVDataRow.
                Adapter.Fill(m_Instance)
            End If
            Return m_Instance
        End Function

        Public Function GetEnumerator() As IEnumerator(Of NVDataRow) Implements IEnumerable(Of NVDataRow).GetEnumerator
            ' The Cast succeeds only because NewRowFromBuilder builds each row as an NVDataRow.
            Return Rows.Cast(Of NVDataRow)().GetEnumerator()
        End Function

        ''' <summary>
        ''' Non-generic form, for callers that enumerate the table as a plain IEnumerable.
        ''' </summary>
        Private Function GetRows() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' Tells DataTable which row type to use when it builds arrays of its rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As Type
            Return GetType(NVDataRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New NVDataRow(builder)
        End Function
    End Class

    ''' <summary>
    ''' One device model of the catalogue.
    ''' </summary>
    Public Class NVDataRow
        Inherits DataRow

        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public ReadOnly Property DeviceType() As String
            Get
                ' CStr of a null cell throws, so DeviceType, Series and Model assume the column is
                ' filled. Model, the primary key, is never null.
                Return CStr(Me("DeviceType"))
            End Get
        End Property

        Public ReadOnly Property Series() As String
            Get
                Return CStr(Me("Series"))
            End Get
        End Property

        Public ReadOnly Property Model() As String
            Get
                Return CStr(Me("Model"))
            End Get
        End Property

        Public ReadOnly Property CiscoModel() As Boolean
            Get
                ' A null cell reads as False instead of throwing.
                Return Not IsNull("CiscoModel") AndAlso CBool(Me("CiscoModel"))
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Orders series numerically where both are numbers ("800" before "2600"), otherwise by text,
    ''' numbers first.
    ''' </summary>
    Public Class DeviceSeriesComparer
        Implements IComparer(Of String)

        Public Function Compare(ByVal x As String, ByVal y As String) As Integer Implements IComparer(Of String).Compare
            Dim xNumber, yNumber As Integer
            Dim xIsNumber As Boolean = Integer.TryParse(x, xNumber)
            Dim yIsNumber As Boolean = Integer.TryParse(y, yNumber)
            ' "800" against "2600" compares 800 with 2600 and sorts 800 first, where plain text
            ' order would put "2600" first.
            If xIsNumber AndAlso yIsNumber Then
                Return xNumber.CompareTo(yNumber)
            ElseIf xIsNumber <> yIsNumber Then
                ' In a mixed pair the number comes first, so "800" precedes "ASA".
                Return If(xIsNumber, -1, 1)
            End If
            ' When both are non-numeric (or Nothing, which TryParse rejects), case-insensitive
            ' ordinal text order applies, so "asa" equals "ASA".
            Return String.Compare(x, y, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

End Namespace
