Namespace DataGridBrowser

    'column style for the read-only grid: it never opens its edit box, so a click shows no active cell
    Public Class DataGridNoActiveCellColumn
        Inherits System.Windows.Forms.DataGridTextBoxColumn

        Protected Overloads Overrides Sub Edit(ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal bounds As System.Drawing.Rectangle, ByVal [readOnly] As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
        End Sub
    End Class

End Namespace
