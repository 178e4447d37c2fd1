Namespace Infrastructure.Control

    ''' <summary>The panels' grid.</summary>
    Public Class WICDataGridView
        Inherits DataGridView

        Public Property AddRowButton As Button
        Public Property RemoveRowButton As Button
        Public Property RowEditing As Integer
        Public Property RowValid As Boolean

        ''' <summary>
        ''' Gives the bound grid the panels' look: the rows stay in the order of the records, and the
        ''' columns are bound again to the properties of the records now behind the data source
        ''' (Mono binds the columns only when the data source is set).
        ''' </summary>
        Public Sub SetGridStyle()
            Dim source As Object = DataSource
            DataSource = Nothing
            DataSource = source
            For Each column As DataGridViewColumn In Columns
                column.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End Sub

    End Class

End Namespace
