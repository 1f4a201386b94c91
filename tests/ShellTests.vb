' A double-click on a row and About > Help hand an address or a file to xdg-open. The tests put
' their own xdg-open first on PATH; it writes what it was given to a file.
Public Class ShellTests
    Inherits AucspyTest

    Private ReadOnly bin As String = Path.Combine(Path.GetTempPath(), "aucspy-tests")
    Private ReadOnly openedFile As String = Path.Combine(bin, "opened.txt")
    Private ReadOnly searchPath As String = Environment.GetEnvironmentVariable("PATH")

    Public Sub New()
        Directory.CreateDirectory(bin)
        File.Delete(openedFile)
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> " & openedFile & vbLf)
        Shell("chmod +x " & Path.Combine(bin, "xdg-open"), AppWinStyle.Hide, True)
        Environment.SetEnvironmentVariable("PATH", bin & ":" & searchPath)
    End Sub

    Protected Overrides Sub Finish()
        Environment.SetEnvironmentVariable("PATH", searchPath)
        Directory.Delete(bin, True)
    End Sub

    'what reached xdg-open, once it has had count calls
    Private Function HandedOn(ByVal count As Integer) As String()
        Dim waited As Integer
        Do Until (File.Exists(openedFile) AndAlso File.ReadAllLines(openedFile).Length >= count) OrElse waited > 100
            Threading.Thread.Sleep(100)
            waited += 1
        Loop
        Return File.ReadAllLines(openedFile)
    End Function

    <Fact>
    Public Sub DoubleClickOpensTheItemsPage()
        Store(Teapot, Kettle)
        Dim doubleClick As Reflection.MethodInfo = GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Run(Sub()
                Dim form As frmaucspy = Open()
                'a click on the second row makes it current
                form.AuctionGrid.CurrentRowIndex = 1
                doubleClick.Invoke(form.AuctionGrid, {EventArgs.Empty})
                HandedOn(1)
                'an update reloads the rows from the item pages (stubs/web); a click makes the second row current again
                form.UpdateButton.PerformClick()
                form.AuctionGrid.CurrentRowIndex = 1
                AuctionScraper.SiteUrl = "http://cgi.ebay.com"
                form.BidCheckBox.Checked = True
                doubleClick.Invoke(form.AuctionGrid, {EventArgs.Empty})
                Close(form)
            End Sub)
        Assert.Equal("http://cgi.ebay.co.uk/ws/eBayISAPI.dll?ViewItem&item=1002 http://cgi.ebay.com/ws/eBayISAPI.dll?ViewItem&item=1002#ShippingPayment", String.Join(" ", HandedOn(2)))
    End Sub

    <Fact>
    Public Sub HelpOpensTheHelpFile()
        Run(Sub()
                Dim form As frmaucspy = Open()
                form.HelpMenuItem.PerformClick()
                Close(form)
            End Sub)
        Assert.Equal({Application.StartupPath & "/aucspy.chm"}, HandedOn(1))
        Assert.Equal("ITSF", Text.Encoding.ASCII.GetString(File.ReadAllBytes(Path.Combine(Folder, "aucspy.chm")), 0, 4))
    End Sub
End Class
