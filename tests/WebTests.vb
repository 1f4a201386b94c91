' Add, update and check version through the stand-in for the eBay and update sites (stubs/web),
' and the reading of an item page that they rest on.
Public Class WebTests
    Inherits AucspyTest

    Public Sub New()
        ' Bidders carry a space, as in "jsmith (42)", unlike the stored rows in the asserts; 1002
        ' has no bidder and 1003 has ended.
        WriteItems("1001|Blue teapot|£12.50|jsmith (42)|14-Dec-26 20:00:00 GMT|no",
                   "1002|Red kettle|£3.00||15-Dec-26 20:00:00 GMT|no",
                   "1003|Brass lamp|£20.00|lamplighter (7)|01-Dec-26 18:00:00 GMT|yes")
    End Sub

    'answers each add dialog with the next of these numbers
    Private Function Typing(ByVal ParamArray numbers() As String) As Action(Of Form)
        ' Each add dialog takes the next number; a dialog beyond the list makes Dequeue throw,
        ' which Run reports as a failure.
        Dim queue As New Queue(Of String)(numbers)
        Return Sub(window As Form)
                   Dim dialog As frmadditm = DirectCast(window, frmadditm)
                   dialog.ItemNumberBox.Text = queue.Dequeue()
                   dialog.OkButton.PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub AddSavesTheItemFromItsPage()
        Store()
        Dim rows As New List(Of Integer)
        Dim shown As List(Of String) = Run(
            Sub()
                Dim form As frmaucspy = Open()
                form.AddButton.PerformClick()
                rows.Add(form.AuctionGrid.VisibleRowCount)
                form.AddMenuItem.PerformClick()
                rows.Add(form.AuctionGrid.VisibleRowCount)
                Close(form)
            End Sub, Typing("1001", "1002"))
        ' Each click on Add, from the button or the menu, shows the nag before the add dialog.
        Assert.Equal({"frmnag", "frmnag", "frmadditm", "frmnag", "frmadditm"}, shown)
        Assert.Equal({1, 2}, rows)
        ' Read from the pages, "jsmith (42)" is stored as "jsmith(42)" and 1002's empty bidder as
        ' "N/A", matching the harness's Teapot and Kettle.
        Assert.Equal({Teapot, Kettle}, Stored())
    End Sub

    <Fact>
    Public Sub AddRefusesAKnownUnknownOrEmptyNumber()
        Store(Teapot)
        Dim shown As List(Of String) = Run(
            Sub()
                Dim form As frmaucspy = Open()
                form.AddButton.PerformClick()
                form.AddButton.PerformClick()
                form.AddButton.PerformClick()
                Close(form)
            End Sub, Typing("1001", "9999", ""))
        Assert.Equal({"frmnag", "frmnag", "frmadditm", "Already watching this item", "frmnag", "frmadditm", "Sorry there was a problem with item 9999", "frmnag", "frmadditm"}, shown)
        Assert.Equal({Teapot}, Stored())
    End Sub

    <Fact>
    Public Sub UnregisteredAddStopsAtTwoRows()
        Store(Teapot, Kettle)
        Dim shown As List(Of String) = Run(
            Sub()
                Dim form As frmaucspy = Open()
                form.AddButton.PerformClick()
                Close(form)
            End Sub, Typing("1003"))
        ' With two rows stored, the add shows the nag and never the add dialog, so "1003" is never
        ' typed.
        Assert.Equal({"frmnag", "frmnag"}, shown)
        Assert.Equal(2, Stored().Count)
    End Sub

    <Fact>
    Public Sub AnEndedAuctionShowsEnded()
        Store()
        Run(Sub()
                Dim form As frmaucspy = Open()
                form.AddButton.PerformClick()
                Close(form)
            End Sub, Typing("1003"))
        ' Page 1003 is marked ended, and the stored row has "Ended" in place of its end time, as
        ' in the harness's Lamp.
        Assert.Equal({Lamp}, Stored())
    End Sub

    'a page may name its end only once, or show none of the price labels
    <Fact>
    Public Sub ParsingTakesAPageWithOneEndsAndNoPrice()
        AuctionScraper.PageHtml = "Blue teapot" & vbCrLf & "Ends: 14-Dec-26 20:00:00 GMT" & vbCrLf
        Assert.Equal("14-Dec-26 20:00:00 GMT", AuctionScraper.ParseEndStatus())
        Assert.Equal("N/A", AuctionScraper.ParseCurrentBid())
    End Sub

    <Fact>
    Public Sub UpdateTellsOfANewBid()
        Store(Teapot)
        Dim shown As List(Of String) = Run(
            Sub()
                Dim form As frmaucspy = Open()
                form.UpdateButton.PerformClick()
                ' The first update found the stored price and bidder and reported nothing; this
                ' page has a new price and bidder for the menu's update to report.
                WriteItems("1001|Blue teapot|£14.00|bidder2 (3)|14-Dec-26 20:00:00 GMT|no")
                form.UpdateMenuItem.PerformClick()
                WriteItems("1001|Blue teapot|£15.00|jsmith (42)|14-Dec-26 20:00:00 GMT|no")
                'the refresh timer, made to elapse once, soon
                form.RefreshTimer.AutoReset = False
                form.RefreshTimer.Interval = 100
                form.RefreshTimer.Start()
                Dim waited As Date = Now
                ' Item(0, 2) is the first row's Price; this pumps messages until the timer's
                ' update shows there, giving up after 30 seconds.
                Do Until CStr(form.AuctionGrid.Item(0, 2)) = "£15.00" OrElse (Now - waited).TotalSeconds > 30
                    Application.DoEvents()
                Loop
                Close(form)
            End Sub)
        Assert.Equal({"frmnag", "New bid(s) detected", "New bid(s) detected"}, shown)
        ' The timer's update was saved: price £15.00 and the bidder written without its space.
        Assert.Equal({"1001|Blue teapot|£15.00|jsmith(42)|14-Dec-26 20:00:00 GMT"}, Stored())
    End Sub

    <Fact>
    Public Sub UpdateKeepsAnItemItCannotRead()
        Store(Teapot, Kettle)
        WriteItems("1002|Red kettle|£3.00||15-Dec-26 20:00:00 GMT|no")
        Dim rows As Integer
        Dim shown As List(Of String) = Run(
            Sub()
                Dim form As frmaucspy = Open()
                form.UpdateButton.PerformClick()
                rows = form.AuctionGrid.VisibleRowCount
                Close(form)
            End Sub)
        Assert.Equal({"frmnag", "Sorry there was a problem with item 1001"}, shown)
        Assert.Equal(2, rows)
        ' The grid and the database both keep the unreadable item's row unchanged.
        Assert.Equal({Teapot, Kettle}, Stored())
    End Sub

    <Fact>
    Public Sub CheckVersionComparesWithTheRunningVersion()
        Dim version As String = Path.Combine(WebFolder, "aucspyver.txt")
        Dim shown As List(Of String) = Run(
            Sub()
                Dim form As frmaucspy = Open()
                File.WriteAllText(version, "99.0")
                form.CheckVersionMenuItem.PerformClick()
                File.WriteAllText(version, RunningVersion)
                form.CheckVersionMenuItem.PerformClick()
                Dim proxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
                ' WebClient goes through WebRequest.DefaultWebProxy, so a proxy at port 1 of the
                ' loopback makes the download fail and brings the error message.
                Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:1")
                form.CheckVersionMenuItem.PerformClick()
                Net.WebRequest.DefaultWebProxy = proxy
                Close(form)
            End Sub)
        Assert.Equal({"frmnag", "Version 99.0 of Aucspy is out", "This is the current version of Aucspy", "Sorry there was a problem checking for a new version"}, shown)
    End Sub
End Class
