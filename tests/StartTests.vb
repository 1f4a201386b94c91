''' <summary>
''' Checks that a row stored in the database appears in the grid once the main form opens and its
''' nag is answered.
''' </summary>
Public Class StartTests
    Inherits AucspyTest

    <Fact>
    Public Sub AStoredRowShowsInTheGridAfterTheNag()
        Store(Teapot)
        Dim rows As Integer, description As Object = Nothing
        Dim shown As List(Of String) = Run(
            Sub()
                Dim form As frmaucspy = Open()
                rows = form.AuctionGrid.VisibleRowCount
                ' Row 0, column 1, which is the Description column.
                description = form.AuctionGrid.Item(0, 1)
                Close(form)
            End Sub)
        Assert.Equal({"frmnag"}, shown)
        Assert.Equal(1, rows)
        Assert.Equal("Blue teapot", description)
    End Sub
End Class
