'typed dataset behind the grid: one table "auction" of the watched items
Public Class AuctionDataSet
    Inherits DataSet

    Private tableauction As auctionDataTable

    Public Sub New()
        MyBase.New()
        tableauction = New auctionDataTable()
        Me.Tables.Add(tableauction)
        'rows come only from the item pages: the read-only grid has no add row. Set once the table
        'is in the set, since adding it makes a new default view under Mono
        tableauction.DefaultView.AllowNew = False
    End Sub

    Public ReadOnly Property auction() As auctionDataTable
        Get
            Return tableauction
        End Get
    End Property

    Public Class auctionDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("auction")
            Dim column As String
            For Each column In New String() {"Item", "Description", "Price", "Bidder", "Ends"}
                Me.Columns.Add(column, GetType(String))
            Next
        End Sub

        Public Sub AddauctionRow(ByVal Item As String, ByVal Description As String, ByVal Price As String, ByVal Bidder As String, ByVal Ends As String)
            Me.Rows.Add(New Object() {Item, Description, Price, Bidder, Ends})
        End Sub
    End Class
End Class
