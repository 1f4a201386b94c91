<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Runs a test's steps as the program runs its own: on a UI thread of their own, with each modal
' window (the nag, a dialog, a message box) answered from a Windows Forms timer. The database,
' the registry settings and the stand-in's files are put back as the test found them.
' Under the test host, Application.StartupPath is the host's folder, so each main form is
' pointed at the aucspy.mdb beside aucspy.exe in the test's output.
Public MustInherit Class AucspyTest
    Implements IDisposable

    Protected ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory
    Protected ReadOnly Database As String = Path.Combine(Folder, "aucspy.mdb")
    Protected ReadOnly WebFolder As String = Path.GetFullPath(Path.Combine(Folder, "../../../../stubs/web"))
    'the version aucspy.exe reports as Application.ProductVersion
    Protected ReadOnly RunningVersion As String = FileVersionInfo.GetVersionInfo(GetType(frmaucspy).Assembly.Location).ProductVersion
    Protected Const Teapot As String = "1001|Blue teapot|£12.50|jsmith(42)|14-Dec-26 20:00:00 GMT"
    Protected Const Kettle As String = "1002|Red kettle|£3.00|N/A|15-Dec-26 20:00:00 GMT"
    Protected Const Lamp As String = "1003|Brass lamp|£20.00|lamplighter(7)|Ended"
    Private ReadOnly saved As New Dictionary(Of String, Byte())
    Private ReadOnly settings As New Dictionary(Of String, Object)

    Protected Sub New()
        For Each file As String In New String() {Database, Path.Combine(WebFolder, "items.txt"), Path.Combine(WebFolder, "aucspyver.txt")}
            saved(file) = IO.File.ReadAllBytes(file)
        Next
        Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\aucspy")
        If key IsNot Nothing Then
            For Each name As String In key.GetValueNames()
                settings(name) = key.GetValue(name)
            Next
            key.Close()
        End If
        AuctionScraper.SiteUrl = "http://cgi.ebay.co.uk"
        AuctionScraper.ShowUpdate = True
    End Sub

    Protected Overridable Sub Finish()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Finish()
        For Each file As KeyValuePair(Of String, Byte()) In saved
            IO.File.WriteAllBytes(file.Key, file.Value)
        Next
        Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree("Software\aucspy", False)
        If settings.Count > 0 Then
            Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\aucspy")
            For Each setting As KeyValuePair(Of String, Object) In settings
                key.SetValue(setting.Key, setting.Value)
            Next
            key.Close()
        End If
    End Sub

    'what each modal window said (a message box's text, else the form's name), in order;
    'answer is handed each modal window that is neither the nag nor a message box
    Protected Function Run(ByVal steps As Action, Optional ByVal answer As Action(Of Form) = Nothing) As List(Of String)
        Dim shown As New List(Of String), handled As New HashSet(Of Form), failure As Exception = Nothing
        Dim ui As New Threading.Thread(
            Sub()
                Dim answers As New Timer With {.Interval = 100}
                AddHandler answers.Tick,
                    Sub()
                        Try
                            For Each window As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
                                If Not window.Modal OrElse Not window.Visible OrElse handled.Contains(window) Then Continue For
                                Dim nag As frmnag = TryCast(window, frmnag)
                                If nag IsNot Nothing AndAlso Not nag.NagOkButton.Enabled Then Continue For
                                handled.Add(window)
                                Dim message As Reflection.FieldInfo = window.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                shown.Add(If(message Is Nothing, window.Name, CStr(message.GetValue(window))))
                                'answered from the message queue, so that a window the answer opens is answered too
                                window.BeginInvoke(
                                    Sub()
                                        Try
                                            If message IsNot Nothing Then
                                                window.Close()
                                            ElseIf nag IsNot Nothing Then
                                                nag.NagOkButton.PerformClick()
                                            Else
                                                answer(window)
                                            End If
                                        Catch ex As Exception
                                            failure = ex
                                        End Try
                                    End Sub)
                            Next
                        Catch ex As Exception
                            failure = ex
                        End Try
                    End Sub
                answers.Start()
                Try
                    steps()
                Catch ex As Exception
                    failure = ex
                End Try
                answers.Dispose()
            End Sub)
        ui.SetApartmentState(Threading.ApartmentState.STA)
        ui.Start()
        Assert.True(ui.Join(TimeSpan.FromMinutes(2)), "the steps did not end")
        If failure IsNot Nothing Then Throw New Exception("failed on the UI thread", failure)
        Return shown
    End Function

    Protected Function Create() As frmaucspy
        Dim form As New frmaucspy()
        form.RefreshTimer.Stop()
        form.DatabaseConnection.ConnectionString = form.DatabaseConnection.ConnectionString.Replace(Application.StartupPath, Folder)
        Return form
    End Function

    'a main form loaded as the program loads it, the nag answered
    Protected Function Open() As frmaucspy
        Dim form As frmaucspy = Create()
        form.Show()
        Return form
    End Function

    Protected Sub Close(ByVal form As frmaucspy)
        form.RefreshTimer.Stop()
        form.Dispose()
    End Sub

    'puts these rows ("Item|Description|Price|Bidder|Ends"), and only these, in aucspy.mdb through
    'the program's own adapter
    Protected Sub Store(ByVal ParamArray rows() As String)
        Dim form As frmaucspy = Create()
        form.DataAdapter.Fill(form.AuctionData)
        For Each row As DataRow In form.AuctionData.auction.Select()
            row.Delete()
        Next
        For Each row As String In rows
            Dim field() As String = row.Split("|"c)
            form.AuctionData.auction.AddauctionRow(field(0), field(1), field(2), field(3), field(4))
        Next
        form.DataAdapter.Update(form.AuctionData)
        form.Dispose()
    End Sub

    'the rows in aucspy.mdb as a restarted program loads them, in Store's form
    Protected Function Stored() As List(Of String)
        Dim form As frmaucspy = Create(), rows As New List(Of String)
        form.DataAdapter.Fill(form.AuctionData)
        For Each row As DataRow In form.AuctionData.auction.Rows
            rows.Add(String.Join("|", row.ItemArray))
        Next
        form.Dispose()
        Return rows
    End Function

    Protected Sub WriteItems(ByVal ParamArray lines() As String)
        IO.File.WriteAllLines(Path.Combine(WebFolder, "items.txt"), lines)
    End Sub
End Class
