Public Class StartTests
    Inherits AucspyTest

    <Fact>
    Public Sub StoredRowsShowInTheGridAfterTheNag()
        Store(Teapot, Kettle)
        Dim rows As Integer, description As Object = Nothing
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
