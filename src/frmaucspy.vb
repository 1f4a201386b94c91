Public Class frmaucspy
    Dim download As New Utilities()

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub formload(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TipHelper.SetToolTip(AddButton, "Add Auction")
        TipHelper.SetToolTip(UpdateButton, "Update Auction")
        TipHelper.SetToolTip(RemoveButton, "Remove Auction")
        TipHelper.SetToolTip(OptionsButton, "Program Options")
        configgrid()
        AuctionScraper.LoadSettings()
        'check if the program was registered before
        If AuctionScraper.ExpectedRegCode <> "" Then
            'check data against assumed right data
            If AuctionScraper.ExpectedRegCode = AuctionScraper.RegCode Then
                AuctionScraper.IsEnabled = True
                registeredversion()
            Else
                'if not then its unregistered
                AuctionScraper.IsEnabled = False
                unregisteredversion()
            End If
        End If
        If AuctionScraper.IsEnabled = False Then
            nagmsg()
        End If
        ' Fill adds to the rows already in the dataset, so it is cleared first to avoid
        ' duplicates.
        AuctionData.Clear()
        DataAdapter.Fill(AuctionData)
        TrayIcon.ContextMenu = TrayContextMenu
        TrayIcon.Visible = True
        ' A stored interval of 0 keeps the designer default of 600000 ms, which is 10 minutes.
        If AuctionScraper.RefreshInterval <> 0 Then
            RefreshTimer.Interval = AuctionScraper.RefreshInterval
        End If
        RefreshTimer.Start()
    End Sub
    Private Sub configgrid()
        Dim count As Integer
        Dim gridtable As New DataGridTableStyle
        'defining various appearance parameters such as colors
        gridtable.AlternatingBackColor = System.Drawing.Color.LemonChiffon
        gridtable.ReadOnly = True
        gridtable.RowHeadersVisible = False
        ' Must match the dataset table name, or the grid ignores this style and the widths below.
        gridtable.MappingName = "auction"
        Dim columnnum As Integer
        columnnum = AuctionData.Tables("auction").Columns.Count
        Dim col As aucspy.DataGridBrowser.DataGridNoActiveCellColumn
        AuctionScraper.DeriveDesKey(CType(AuctionGrid.Tag, String))
        count = 0
        While count < columnnum
            col = New aucspy.DataGridBrowser.DataGridNoActiveCellColumn
            col.HeaderText = AuctionData.Tables("auction").Columns(count).ColumnName
            col.MappingName = AuctionData.Tables("auction").Columns(count).ColumnName
            ' Widths are set by column position (1 Description, 3 Bidder, 4 Ends). Other columns
            ' keep the default width.
            If count = 1 Then
                col.Width = 300
            ElseIf count = 3 Then
                col.Width = 115
            ElseIf count = 4 Then
                col.Width = 150
            End If
            'now add this column style to the table style
            gridtable.GridColumnStyles.Add(col)
            'increment counter and loop around
            count = count + 1
        End While
        'clear all table styles already in the collection
        AuctionGrid.TableStyles.Clear()
        'add new table style
        AuctionGrid.TableStyles.Add(gridtable)
        'Refresh the grid to reflect the changes
        gridtable.DataGrid.Refresh()
        'Change data source back to the table we created
        AuctionGrid.DataSource = AuctionData.Tables("auction")
    End Sub
    Private Sub hidetotray()
        Visible = False
    End Sub
    Private Sub showfromtray()
        Visible = True
        Activate()
    End Sub
    'code for tray icon animation
    Public Sub animico()
        ' Static state survives between calls. -1 means the icons have not been built yet.
        Static iconindex As Integer = -1
        ' Holds exactly two icons, so the image list must not contain more than two images.
        Static icons(1) As System.Drawing.Icon
        Dim bmp As Image
        If iconindex = -1 Then
            For Each bmp In IconImages.Images
                iconindex = iconindex + 1
                'little quirkiness to allow us to animate in the tray. grabbing icon from imagelist doesnt seem to work unless you do it this way.
                'decided this may as well be a static variable too, since the only thinga re currently using are two icons
                icons(iconindex) = System.Drawing.Icon.FromHandle(CType(IconImages.Images.Item(iconindex), System.Drawing.Bitmap).GetHicon)
            Next
            iconindex = -1
        End If
        ' Calls alternate 0, 1, 0, and so on. updateaucspy calls this once before and once after
        ' the refresh, so the first call shows "Updating" and the second restores "Aucspy".
        iconindex = iconindex + 1
        'iconindex will always be either 0 or 1 in here
        If iconindex > 1 Then
            iconindex = 0
        End If
        'flicker the tray icon
        If iconindex = 1 Then
            TrayIcon.Text = "Aucspy"
        Else
            TrayIcon.Text = "Updating"
        End If
        TrayIcon.Icon = icons(iconindex)
    End Sub
    Private Sub RefreshTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles RefreshTimer.Elapsed
        ' SynchronizingObject is the form, so this runs on the UI thread and may touch the grid
        ' and dialogs directly.
        updateaucspy()
    End Sub
    Public Function getwebdata(ByVal item As String)
        Dim description As String, bid As String, bidder As String, status As String
        Try
            'download the auction page and strip the markup
            AuctionScraper.FetchPage()
            AuctionScraper.PageHtml = AuctionScraper.StripTags(AuctionScraper.PageHtml)
            'initialize strings for description, bid, bidder, status components
            description = AuctionScraper.ParseAuctionDetail()
            bid = AuctionScraper.ParseCurrentBid()
            bidder = AuctionScraper.ParseBidder()
            status = AuctionScraper.ParseEndStatus()
            'add new row to data set
            AuctionData.auction.AddauctionRow(item, description, bid, bidder, status)
        Catch ex As Exception
            MessageBox.Show("Sorry there was a problem with item " & item, "Ooops", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    Private Sub grid_dblclick(ByVal sender As Object, ByVal e As System.EventArgs) Handles AuctionGrid.DoubleClick
        Dim item As String, auctionstring As String
        Dim currentrow As Integer
        currentrow = AuctionGrid.CurrentRowIndex
        ' CurrentRowIndex is -1 when the grid has no current row; Mono's grid keeps 0 on an empty list.
        If currentrow < 0 Or currentrow >= AuctionData.auction.Rows.Count Then
            Exit Sub
        End If
        ' Column 0 holds the item number.
        item = CType(AuctionGrid.Item(currentrow, 0), String)
        ' With the box ticked, the page opens at the #ShippingPayment anchor.
        If BidCheckBox.Checked Then
            auctionstring = AuctionScraper.SiteUrl & "/ws/eBayISAPI.dll?ViewItem&item=" & item & "#ShippingPayment"
        Else
            auctionstring = AuctionScraper.SiteUrl & "/ws/eBayISAPI.dll?ViewItem&item=" & item
        End If
        Process.Start(auctionstring)
    End Sub
    Private Sub getoptions()
        If AuctionScraper.ExpectedRegCode <> "" Then
            If AuctionScraper.ExpectedRegCode = AuctionScraper.RegCode Then
                AuctionScraper.IsEnabled = True
            Else
                AuctionScraper.IsEnabled = False
            End If
        End If
        Dim frm As New frmoptions()
        'hand the current refresh interval to the options form
        AuctionScraper.RefreshInterval = CInt(RefreshTimer.Interval)
        frm.Owner = Me
        frm.ShowDialog()
        'restart the timer if the interval was changed
        If AuctionScraper.RefreshInterval <> RefreshTimer.Interval Then
            ' Stopping and starting again also restarts the countdown from the new interval.
            RefreshTimer.Stop()
            RefreshTimer.Interval = AuctionScraper.RefreshInterval
            RefreshTimer.Start()
        End If
        If Me.Visible Then
            Activate()
        End If
        frm.Dispose()
    End Sub
    'returns "False" when the item is already in the grid
    Private Function checkitem(ByVal item As String) As Object
        Dim count As Integer
        Dim rowcount As Integer = AuctionData.auction.Rows.Count
        For count = 0 To rowcount - 1
            If item = AuctionGrid.Item(count, 0) Then
                Return "False"
            End If
        Next
        Return "True"
    End Function
    Private Sub addnewitem()
        If AuctionScraper.IsEnabled = False Then
            nagmsg()
            ' Unregistered copies stop adding once the grid shows 2 or more rows. Below that, the
            ' nag is shown and the add goes ahead.
            If AuctionGrid.VisibleRowCount = 2 Or AuctionGrid.VisibleRowCount > 2 Then
                Exit Sub
            End If
        End If
        Dim frm As frmadditm
        Dim updfrm As New frmupdate()
        frm = New frmadditm()
        frm.Owner = Me
        frm.ShowDialog()
        frm.Refresh()
        ' An empty item number is treated as a cancelled dialog.
        If frm.ItemNumberBox.Text = "" Then
            frm.Dispose()
            Exit Sub
        End If
        Me.Refresh()
        ' checkitem returns the strings "True" or "False", which convert to Boolean for this
        ' comparison.
        If checkitem(frm.ItemNumberBox.Text) = False Then
            MessageBox.Show("Already watching this item", "Ooops!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            frm.Dispose()
            updfrm.Dispose()
            Exit Sub
        End If
        AuctionScraper.AuctionUrl = AuctionScraper.SiteUrl & "/ws/eBayISAPI.dll?ViewItem&item=" & frm.ItemNumberBox.Text
        updfrm.Owner = Me
        updfrm.Text = "Adding new item"
        updfrm.StatusLabel.Text = "Adding item " & frm.ItemNumberBox.Text
        updfrm.Visible = True
        updfrm.Refresh()
        getwebdata(frm.ItemNumberBox.Text)
        DataAdapter.Update(AuctionData)
        frm.Dispose()
        updfrm.Hide()
        updfrm.Dispose()
    End Sub
    Private Sub updateaucspy()
        Dim frm As New frmupdate()
        Dim count As Integer
        Dim items() As String, prices() As String
        Dim newbids As Boolean
        newbids = False
        animico()
        Dim rowcount As Integer
        rowcount = AuctionData.auction.Rows.Count
        ' ReDim gives rowcount + 1 slots, so items.Length is one more than the row count. With 3
        ' rows, Length is 4 and the loops below run 0 to 2, covering every row once.
        ReDim items(rowcount)
        ReDim prices(rowcount)
        'remember the items and their prices before updating
        For count = 0 To rowcount - 1
            items(count) = CType(AuctionGrid.Item(count, 0), String)
            prices(count) = CType(AuctionGrid.Item(count, 2), String)
        Next
        If AuctionScraper.ShowUpdate Then
            frm.Owner = Me
            frm.Visible = True
            frm.Refresh()
        End If
        If AuctionScraper.ExpectedRegCode <> "" Then
            If AuctionScraper.ExpectedRegCode = AuctionScraper.RegCode Then
                AuctionScraper.IsEnabled = True
            Else
                AuctionScraper.IsEnabled = False
                unregisteredversion()
            End If
        End If
        rowcount = items.Length
        Dim oldrows As DataTable = CType(CType(Me.BindingContext(AuctionData, "auction"), CurrencyManager).List, DataView).ToTable()
        'remove the old rows
        For count = 0 To rowcount - 2
            ' Each removal shifts the rest up, so index 0 always names the next old row.
            Me.BindingContext(AuctionData, "auction").RemoveAt(0)
        Next
        ' Deletes are written to the database before any row is fetched again, so the re-added
        ' rows go in as plain inserts. getwebdata adds a row only when the page is read without an
        ' exception, so an item that fails here goes back in as its old row.
        DataAdapter.Update(AuctionData.auction)
        'read every item again
        For count = 0 To rowcount - 2
            AuctionScraper.AuctionUrl = AuctionScraper.SiteUrl & "/ws/eBayISAPI.dll?ViewItem&item=" & items(count)
            getwebdata(items(count))
            If AuctionData.auction.Rows.Count = count Then AuctionData.auction.Rows.Add(oldrows.Rows(count).ItemArray)
        Next
        DataAdapter.Update(AuctionData.auction)
        ' Reloads from the database so the grid shows exactly what was stored.
        AuctionData.Clear()
        DataAdapter.Fill(AuctionData)
        If AuctionScraper.ShowUpdate Then
            frm.Hide()
            frm.Dispose()
        End If
        animico()
        'compare the new prices with the old ones
        For count = 0 To AuctionData.auction.Rows.Count - 1
            ' Each reloaded row is compared with the old price of its own item number.
            If AuctionGrid.Item(count, 2) <> prices(Array.IndexOf(items, AuctionGrid.Item(count, 0))) Then
                newbids = True
            End If
        Next
        If newbids Then
            MessageBox.Show("New bid(s) detected", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    Private Sub onclickadd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click
        addnewitem()
        'code for bringing it to front when triggered by from system tray
        If Me.Visible Then
            Activate()
        End If
    End Sub
    Private Sub onclickupdate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateButton.Click
        updateaucspy()
        ' code added to allow clicks from the system tray to bring the form to the front
        If Me.Visible Then
            Activate()
        End If
    End Sub
    Private Sub onclickremove(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveButton.Click
        Dim currentrow As Integer
        currentrow = AuctionGrid.CurrentRowIndex
        If currentrow < 0 Or currentrow >= AuctionData.auction.Rows.Count Then
            Exit Sub
        End If
        ' Removes the row through the binding context so the index matches the grid's current row.
        ' The following Update sends the delete, which matches on the row's original values.
        Me.BindingContext(AuctionData, "auction").RemoveAt(currentrow)
        DataAdapter.Update(AuctionData.auction)
    End Sub
    Private Sub onclickoptions(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsButton.Click
        getoptions()
        ' code added to allow clicks from the system tray to bring the form to the front
        If Me.Visible Then
            Activate()
        End If
    End Sub
    Private Sub formhide(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Closing only hides the form to the tray. The Exit menu item is the only way out of the
        ' program.
        e.Cancel = True
        hidetotray()
    End Sub
    Private Sub onclickupdatefromsystray(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdateMenuItem.Click
        updateaucspy()
        ' code added to allow clicks from the system tray to bring the form to the front
        If Me.Visible Then
            Activate()
        End If
    End Sub
    Private Sub onclickadditmsystray(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddMenuItem.Click
        addnewitem()
    End Sub
    Private Sub onclickexitmsystray(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitMenuItem.Click
        If AuctionScraper.IsEnabled = False Then
            nagmsg()
        End If
        TrayIcon.Visible = False
        ' Settings are saved before End, because End stops the program at once without further
        ' form events.
        AuctionScraper.SaveSettings()
        End
    End Sub
    Private Sub onclickshowmsystray(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrayIcon.DoubleClick
        showfromtray()
    End Sub
    Private Sub onclickoptionsmsystray(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionsMenuItem.Click
        getoptions()
    End Sub

    Private Sub OnClickCheckVersion(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckVersionMenuItem.Click
        Dim strCurrentVersion As String, strUpdateURL As String
        strCurrentVersion = Application.ProductVersion
        strUpdateURL = "http://www.updates.example/software/aucspyver.txt"
        Utilities.getupdate(strCurrentVersion, strUpdateURL)
    End Sub
    Private Sub onclickaboutfromsystray(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutBoxMenuItem.Click
        Dim frm As frmabout
        frm = New frmabout
        frm.Owner = Me
        frm.ShowDialog()
        frm.Dispose()
        If Me.Visible Then
            Activate()
        End If
    End Sub
    Private Sub onclickhelpfromsystray(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpMenuItem.Click
        Dim helpfile As String
        helpfile = Application.StartupPath + "\aucspy.chm"
        Process.Start(helpfile)
    End Sub
    Private Sub onclickregisterfromsystray(ByVal sender As Object, ByVal e As System.EventArgs) Handles RegisterMenuItem.Click
        Dim frm As frmreg
        frm = New frmreg()
        frm.Owner = Me
        frm.ShowDialog()
        'check if the value is now valid
        If AuctionScraper.ExpectedRegCode = frm.RegCodeBox.Text Then
            AuctionScraper.IsEnabled = True
            registeredversion()
        End If
        frm.Dispose()
        If Me.Visible Then
            Activate()
        End If
    End Sub
    Private Sub unregisteredversion()
        Me.Text = "Aucspy - Unregistered version"
        Me.RegisterMenuItem.Visible = True
        AuctionScraper.IsEnabled = False
        AuctionScraper.RegCode = ""
        AuctionScraper.UserName = ""
    End Sub
    Private Sub registeredversion()
        Me.Text = "Aucspy"
        Me.RegisterMenuItem.Visible = False
    End Sub
    Private Sub nagmsg()
        Dim frm As frmnag
        frm = New frmnag()
        frm.Owner = Me
        frm.ShowDialog()
        frm.Dispose()
    End Sub
End Class
