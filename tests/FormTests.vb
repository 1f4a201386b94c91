' The jobs that run through the first commit's forms with no stand-in beyond the database.
Public Class FormTests
    Inherits AucspyTest

    <Fact>
    Public Sub RemoveTakesTheClickedRowOutOfTheGridAndTheDatabase()
        ' A fourth row, so that four removals empty the grid and the fifth click, on the emptied
        ' grid, must remove nothing.
        Const Vase As String = "1004|Glass vase|£5.00|N/A|16-Dec-26 20:00:00 GMT"
        Store(Teapot, Kettle, Lamp, Vase)
        Dim shown As New List(Of Integer), left As New List(Of String())
        Run(Sub()
                Dim form As frmaucspy = Open()
                'a click on the grid gives it the focus and makes the row it falls on current; the
                'last falls on the emptied grid, on no row. A click on Remove takes the focus
                For Each click As Integer In {1, 2, 0, 0, 0}
                    form.AuctionGrid.Focus()
                    ' Set only while that row is showing, so on the emptied grid the click makes
                    ' no row current.
                    If click < form.AuctionGrid.VisibleRowCount Then form.AuctionGrid.CurrentRowIndex = click
                    form.RemoveButton.Focus()
                    form.RemoveButton.PerformClick()
                    shown.Add(form.AuctionGrid.VisibleRowCount)
                    ' Stored loads the database through a new form, so each entry is what a
                    ' restart would see, not the grid's own rows.
                    left.Add(Stored().ToArray())
                Next
                Close(form)
            End Sub)
        ' Row 1 of Teapot, Kettle, Lamp, Vase removes Kettle, row 2 of the three left removes
        ' Vase, the zeros remove Teapot and then Lamp, and the last removes nothing.
        Assert.Equal({3, 2, 1, 0, 0}, shown)
        Assert.Equal({New String() {Teapot, Lamp, Vase}, New String() {Teapot, Lamp}, New String() {Lamp}, New String() {}, New String() {}}, left)
    End Sub

    <Fact>
    Public Sub OptionsAreSavedAndReadBackOnTheNextStart()
        ' Starts True so that the Assert.False can pass only if the answer ran and read the
        ' interval list.
        Dim intervalEnabled As Boolean = True
        Dim shown As List(Of String) = Run(
            Sub()
                Dim form As frmaucspy = Open()
                form.OptionsButton.PerformClick()
                Close(form)
                ' The shared settings go back to the harness's values before the second start, so
                ' the asserts see only what that start reads back.
                AuctionScraper.SiteUrl = "http://cgi.ebay.co.uk"
                AuctionScraper.ShowUpdate = True
                Close(Open())
            End Sub,
            Sub(window As Form)
                Dim options As frmoptions = DirectCast(window, frmoptions)
                intervalEnabled = options.IntervalComboBox.Enabled
                options.AuRadio.Checked = True
                options.ShowUpdateCheckBox.Checked = False
                options.OkButton.PerformClick()
            End Sub)
        Assert.Equal({"frmnag", "frmoptions", "frmnag"}, shown)
        Assert.False(intervalEnabled)
        Assert.Equal("http://cgi.ebay.com.au", AuctionScraper.SiteUrl)
        Assert.False(AuctionScraper.ShowUpdate)
    End Sub

    <Fact>
    Public Sub AWrongRegistrationLeavesTheCopyUnregistered()
        ' One entry per click on Register: a name with a bad code, then an empty name; only the
        ' first brings the refusal message.
        Dim codes As New Queue(Of String())({New String() {"someone", "not-a-code"}, New String() {"", "not-a-code"}})
        Dim registerShown As Boolean
        Dim shown As List(Of String) = Run(
            Sub()
                Dim form As frmaucspy = Open()
                form.RegisterMenuItem.PerformClick()
                form.RegisterMenuItem.PerformClick()
                registerShown = form.RegisterMenuItem.Visible
                Close(form)
            End Sub,
            Sub(window As Form)
                Dim register As frmreg = DirectCast(window, frmreg)
                Dim entry() As String = codes.Dequeue()
                register.UserBox.Text = entry(0)
                register.RegCodeBox.Text = entry(1)
                register.OkButton.PerformClick()
            End Sub)
        Assert.Equal({"frmnag", "frmreg", "Not a valid registration", "frmreg"}, shown)
        Assert.True(registerShown)
        Assert.False(AuctionScraper.IsEnabled)
    End Sub

    <Fact>
    Public Sub TheNagsOkWaitsForItsTimer()
        Dim started As Date = Now
        Run(Sub() Close(Open()))
        ' Run presses the nag's OK only once it is enabled, so the time taken measures the nag's
        ' wait; the upper bound stays under Run's two-minute join.
        Assert.InRange((Now - started).TotalSeconds, 5.5, 30)
    End Sub

    <Fact>
    Public Sub ClosingHidesToTheTrayAndItsDoubleClickShowsTheWindow()
        Dim visible As New List(Of Boolean)
        Run(Sub()
                Dim form As frmaucspy = Open()
                form.Close()
                visible.Add(form.Visible)
                ' NotifyIcon's OnDoubleClick is not public, so it is called by reflection to raise
                ' DoubleClick as a real double-click on the tray icon would.
                GetType(NotifyIcon).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.TrayIcon, {EventArgs.Empty})
                visible.Add(form.Visible)
                Close(form)
            End Sub)
        Assert.Equal({False, True}, visible)
    End Sub

    <Fact>
    Public Sub AboutShowsTheRunningVersion()
        Dim version As String = Nothing
        Run(Sub()
                Dim form As frmaucspy = Open()
                form.AboutBoxMenuItem.PerformClick()
                Close(form)
            End Sub,
            Sub(window As Form)
                Dim about As frmabout = DirectCast(window, frmabout)
                version = about.VersionLabel.Text
                about.OkButton.PerformClick()
            End Sub)
        ' RunningVersion comes from aucspy.exe's file version info, so this checks the label
        ' against the built file.
        Assert.Equal("Version " & RunningVersion, version)
    End Sub
End Class
