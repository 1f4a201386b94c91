''' <summary>
''' Edits the settings held in AuctionScraper's shared members. Loading copies them into the
''' controls, and OK copies the controls back and then calls SaveSettings. The refresh interval goes
''' through two matching tables, ShowInterval and StoreInterval, which must stay in step with each
''' other and with the combobox item order.
''' </summary>
Public Class frmoptions

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmoptions_Load( _
                            ByVal sender As System.Object, _
                            ByVal e As System.EventArgs _
                            ) Handles MyBase.Load

        Const enable As Boolean = True      'enable the combobox

        ' The combobox is only switched on here; when IsEnabled is False it keeps its designer
        ' state.
        If AuctionScraper.IsEnabled = enable Then Me.IntervalComboBox.Enabled = True

        ' Only these two URLs select a radio button; any other value leaves the radio buttons as
        ' designed.
        If AuctionScraper.SiteUrl = "http://cgi.ebay.com" Then
            Me.ComRadio.Checked = True
        ElseIf AuctionScraper.SiteUrl = "http://cgi.ebay.com.au" Then
            Me.AuRadio.Checked = True
        End If

        ' This only unchecks the box; a True value leaves the box in its designer state.
        If AuctionScraper.ShowUpdate = False Then
            Me.ShowUpdateCheckBox.Checked = False
        End If


        ShowInterval()

    End Sub

    Private Sub OkButton_Click( _
                            ByVal sender As System.Object, _
                            ByVal e As System.EventArgs _
                            ) Handles OkButton.Click
        Me.Hide()

        StoreInterval()


        If Me.UkRadio.Checked Then
            AuctionScraper.SiteUrl = "http://cgi.ebay.co.uk"

        ElseIf Me.ComRadio.Checked Then
            AuctionScraper.SiteUrl = "http://cgi.ebay.com"

        Else
            ' Any state where neither the UK nor the COM radio is checked falls through to the .au
            ' URL.
            AuctionScraper.SiteUrl = "http://cgi.ebay.com.au"

        End If

        If Me.ShowUpdateCheckBox.Checked Then
            AuctionScraper.ShowUpdate = True
        Else
            AuctionScraper.ShowUpdate = False
        End If


        ' Called last, after the interval, URL and ShowUpdate are all assigned, so the saved
        ' settings include them.
        AuctionScraper.SaveSettings()

    End Sub

    Private Sub IntervalComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IntervalComboBox.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Maps the stored value to an item index, with larger values at smaller indexes: 300000 gives
    ''' index 5 and 3600000 gives 0; a value not in the table leaves the selection unchanged.
    ''' </summary>
    Private Sub ShowInterval()
        If AuctionScraper.RefreshInterval = 30000 Then Me.IntervalComboBox.SelectedIndex = 7
        If AuctionScraper.RefreshInterval = 60000 Then Me.IntervalComboBox.SelectedIndex = 6
        If AuctionScraper.RefreshInterval = 300000 Then Me.IntervalComboBox.SelectedIndex = 5
        If AuctionScraper.RefreshInterval = 600000 Then Me.IntervalComboBox.SelectedIndex = 4
        If AuctionScraper.RefreshInterval = 1200000 Then Me.IntervalComboBox.SelectedIndex = 3
        If AuctionScraper.RefreshInterval = 1800000 Then Me.IntervalComboBox.SelectedIndex = 2
        If AuctionScraper.RefreshInterval = 2700000 Then Me.IntervalComboBox.SelectedIndex = 1
        If AuctionScraper.RefreshInterval = 3600000 Then Me.IntervalComboBox.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Inverse of ShowInterval: index 7 stores 30000 and index 0 stores 3600000; with no item
    ''' selected (index -1), RefreshInterval keeps its old value.
    ''' </summary>
    Private Sub StoreInterval()
        If Me.IntervalComboBox.SelectedIndex = 7 Then AuctionScraper.RefreshInterval = 30000
        If Me.IntervalComboBox.SelectedIndex = 6 Then AuctionScraper.RefreshInterval = 60000
        If Me.IntervalComboBox.SelectedIndex = 5 Then AuctionScraper.RefreshInterval = 300000
        If Me.IntervalComboBox.SelectedIndex = 4 Then AuctionScraper.RefreshInterval = 600000
        If Me.IntervalComboBox.SelectedIndex = 3 Then AuctionScraper.RefreshInterval = 1200000
        If Me.IntervalComboBox.SelectedIndex = 2 Then AuctionScraper.RefreshInterval = 1800000
        If Me.IntervalComboBox.SelectedIndex = 1 Then AuctionScraper.RefreshInterval = 2700000
        If Me.IntervalComboBox.SelectedIndex = 0 Then AuctionScraper.RefreshInterval = 3600000
    End Sub

End Class
