Public Class StartTests
    Inherits AucspyTest

    <Fact>
    Public Sub StoredRowsShowInTheGridAfterTheNag()
        Store({"1001", "Blue teapot", "£12.50", "jsmith(42)", "14-Dec-26 20:00:00 GMT"}, {"1002", "Red kettle", "£3.00", "N/A", "15-Dec-26 20:00:00 GMT"})
        Dim rows As Integer, description As Object
        Dim shown As List(Of String) = Run(
            Sub()
                Dim form As frmaucspy = Open()
                rows = form.AuctionGrid.VisibleRowCount
                description = form.AuctionGrid.Item(1, 1)
                Close(form)
            End Sub)
        Assert.Equal({"frmnag"}, shown)
        Assert.Equal(2, rows)
        Assert.Equal("Red kettle", description)
    End Sub
End Class
