Namespace DataGridBrowser

    'column style for the read-only grid: it never opens its edit box, so a click shows no active cell
    Public Class DataGridNoActiveCellColumn
        Inherits System.Windows.Forms.DataGridTextBoxColumn

        'the grid's rows, followed from the first time the grid aborts an edit in this column
        Private WithEvents rows As System.Windows.Forms.CurrencyManager
        Private Shared refreshing As Boolean

        Protected Overloads Overrides Sub Edit(ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal bounds As System.Drawing.Rectangle, ByVal [readOnly] As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
        End Sub

        'the grid aborts the edit before it moves its current cell. Mono's grid moves to a first row
        'that it has not laid out yet, and then keeps that row hidden and its current cell fixed
        Protected Overrides Sub Abort(ByVal rowNum As Integer)
            MyBase.Abort(rowNum)
            Dim grid As System.Windows.Forms.DataGrid = DataGridTableStyle.DataGrid
            rows = CType(grid.BindingContext(grid.DataSource, grid.DataMember), System.Windows.Forms.CurrencyManager)
            RefreshRows(grid.VisibleRowCount = 0)
        End Sub

        'the list has moved, before the grid hears of a removed row. When the current row was the
        'last and is removed, Mono's list tells the grid of no move, and its current row stays past
        'the end
        Private Sub FollowRows() Handles rows.CurrentChanged
            RefreshRows(DataGridTableStyle.DataGrid.CurrentRowIndex >= rows.Count)
        End Sub

        'a refresh of the grid's rows lays them out and moves the grid to the list's position
        Private Sub RefreshRows(ByVal needed As Boolean)
            If needed And rows.Count > 0 And Not refreshing Then
                refreshing = True
                Try
                    rows.Refresh()
                Finally
                    refreshing = False
                End Try
            End If
        End Sub
    End Class

End Namespace
