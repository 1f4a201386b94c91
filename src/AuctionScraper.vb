Imports System.Net
Imports Microsoft.Win32
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Module AuctionScraper

    'This module might be a mess but works for me :)
    Public PageHtml As String
    ''' <summary>
    ''' Eight-byte DES key read by EncryptName; DeriveDesKey overwrites it in place with the first
    ''' eight bytes of a SHA-1 hash.
    ''' </summary>
    Private DesKey(7) As Byte 'DES Key
    Private DesIV() As Byte = {&H12, &H44, &H16, &HEE, &H88, &H15, &HDD, &H41} 'DES IV

    ''' <summary>
    ''' Holds the Base64 result of EncryptName(UserName), set by LoadSettings or the registration
    ''' form, so it can be compared with RegCode.
    ''' </summary>
    Public ExpectedRegCode As String 'temp reg name to check against regcode
    Public UserName As String = ""
    Public RegCode As String = ""

    Public AuctionUrl As String 'ebay url

    Public IsEnabled As Boolean = False
    Public ShowUpdate As Boolean = True
    Public RefreshInterval As Integer
    Public SiteUrl As String = "http://cgi.ebay.co.uk"

    ''' <summary>
    ''' Sends one request to AuctionUrl and stores the whole response body in PageHtml, which every
    ''' Parse function reads, so it must run first; request errors reach the caller.
    ''' </summary>
    Public Function FetchPage() As Object 'function to grab webpage

        Dim request As WebRequest = WebRequest.Create(AuctionUrl)

        Using response As WebResponse = request.GetResponse(), reader As New StreamReader(response.GetResponseStream)
            PageHtml = reader.ReadToEnd()
        End Using

    End Function
    Public Function StripTags(ByVal txt As String) As String ' function to strip HTML
        ' Deletes everything from a '<' to the next '>', so "<b>5</b>" becomes "5"; a '<' with no
        ' closing '>' stays as text.
        Return Regex.Replace(txt, "<[^>]*>", "")
    End Function

    Public Function ParseCurrentBid() As Object 'parse for current bid amount
        Dim str() As String
        Dim stra() As String
        Dim trimchars() As Char = {Chr(10), Chr(9), Chr(32), Chr(13), Chr(32)}

        ' Labels are tried in turn and the first one found wins; Split returns one element when
        ' the label is absent, so Length < 2 means not found.
        str = Split(PageHtml, "Current bid:")
        If str.Length < 2 Then str = Split(PageHtml, "Starting bid:")
        If str.Length < 2 Then str = Split(PageHtml, "Starting bid")
        If str.Length < 2 Then str = Split(PageHtml, "Price:")
        If str.Length < 2 Then str = Split(PageHtml, "Winning bid:")
        If str.Length < 2 Then str = Split(PageHtml, "Sold for:")
        If str.Length < 2 Then Return "N/A"

        ' The amount is the trimmed text before the first '.', then the two characters after it:
        ' "Current bid: £12.50 GBP" gives "£12" & "." & "5" & "0" = "£12.50"; without a '.'
        ' followed by two characters the indexing throws.
        stra = Split(str(1), ".")
        Dim bid As String = stra(0).Trim(trimchars) & "." & stra(1)(0) & stra(1)(1)


        Return bid

    End Function

    ''' <summary>
    ''' Encrypts the ASCII bytes of s with DES in CBC mode using DesKey and DesIV and returns the
    ''' ciphertext as Base64, the form a registration code is compared in.
    ''' </summary>
    Public Function EncryptName(ByVal s As String) As Object 'ascii to DES

        Dim des As New DESCryptoServiceProvider
        des.Key = DesKey
        des.IV = DesIV

        des.Mode = CipherMode.CBC

        Dim dr As ICryptoTransform = des.CreateEncryptor
        Dim t() As Byte = System.Text.Encoding.ASCII.GetBytes(s)

        Dim gh As String = Convert.ToBase64String(dr.TransformFinalBlock(t, 0, t.Length))
        Return gh
    End Function

    Public Function ParseBidder() As Object 'parse for high bidder
        Dim str() As String
        Dim stra() As String
        Dim trimchars() As Char = {Chr(10), Chr(9), Chr(32), Chr(13), Chr(12), Chr(0)}


        str = Split(PageHtml, "High bidder:")
        If str.Length < 2 Then str = Split(PageHtml, "Winning bidder:")
        If str.Length < 2 Then str = Split(PageHtml, "Buyer:")
        If str.Length < 2 Then Return "N/A"

        ' Cuts at the first ')' and adds it back, so the name keeps its bracketed score; "buyer1
        ' (42)" splits on the space into "buyer1" and "(42)", giving "buyer1(42)", while a name
        ' and score on separate lines are trimmed and joined.
        stra = Split(str(1), ")")
        Dim bidder As String = stra(0).Trim(trimchars) & ")"
        Dim parts() As String = Split(bidder, Chr(10))
        If parts.Length > 1 Then

            bidder = parts(0).Trim(trimchars)
            bidder = bidder & parts(1).Trim(trimchars)

        Else

            parts = Split(bidder, " ")
            bidder = parts(0).Trim(trimchars) & parts(1)

        End If

        Return bidder

    End Function

    Public Function ParseEndStatus() As Object 'parse for end time 
        Dim str() As String
        ' "Ended:" anywhere marks the auction over, and a page with no "Ends" is also reported as
        ' ended.
        str = Split(PageHtml, "Ended:")
        If str.Length > 1 Then Return "Ended"

        str = Split(PageHtml, "Ends")
        If str.Length < 2 Then Return "Ended"
        'the end time follows the second "Ends", or the only one
        Dim part As Integer = Math.Min(2, UBound(str))

        Dim stra() As String
        Dim endtime As String
        ' Keeps the segment up to the first carriage return and drops its first character, so " 2d
        ' 4h" becomes "2d 4h" after Trim; an empty segment makes Remove throw.
        stra = Split(str(part), Chr(13))
        endtime = stra(0).Remove(0, 1)


        Return Trim(endtime)

    End Function
    Public Function ParseAuctionDetail() As Object 'parse for the item description

        Dim str() As String
        Dim stra() As String
        Dim trimchars() As Char = {Chr(10), Chr(9), Chr(32), Chr(13)}
        ' Only the text before the first "var" is searched; the description follows "T ) " or "T)
        ' ", trimmed and minus its first character, and if neither marker appears stra(1) throws.
        str = Split(PageHtml, "var")
        stra = Split(str(0), "T ) ") 'sold price
        If stra.Length < 2 Then stra = Split(str(0), "T) ")
        Dim description As String = stra(1).Trim(trimchars)
        description = description.Remove(0, 1)

        Return description
    End Function

    Public Sub CreateRegistryKey() 'create registry for storing prefs if it does not exist
        Dim rgae As RegistryKey
        ' Writing under LocalMachine needs write access to that hive, otherwise OpenSubKey or
        ' CreateSubKey throws.
        rgae = Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
        rgae.CreateSubKey("aucspy")
        rgae.Close()
    End Sub

    ''' <summary>
    ''' Only the exact UK and Australian URLs are saved as "uk" and "au"; any other SiteUrl is saved
    ''' as "com".
    ''' </summary>
    Public Sub SaveSettings() 'save prefs
        Dim rgae As RegistryKey
        rgae = Registry.LocalMachine.OpenSubKey("Software\aucspy", True)
        rgae.SetValue("interval", RefreshInterval)
        rgae.SetValue("name", UserName)
        rgae.SetValue("regcode", RegCode)
        If SiteUrl = "http://cgi.ebay.co.uk" Then
            rgae.SetValue("site", "uk")
        ElseIf SiteUrl = "http://cgi.ebay.com.au" Then
            rgae.SetValue("site", "au")
        Else
            rgae.SetValue("site", "com")
        End If

        rgae.SetValue("showupdate", ShowUpdate)
        rgae.Close()
    End Sub
    ''' <summary>
    ''' Reverses SaveSettings; a "uk" or unknown site value leaves SiteUrl unchanged. A missing key
    ''' makes OpenSubKey return Nothing, so the next call throws and the Catch creates the key,
    ''' keeping any fields already read.
    ''' </summary>
    Public Sub LoadSettings() ' load prefs
        Try

            Dim rgae As RegistryKey
            rgae = Registry.LocalMachine.OpenSubKey("Software\aucspy", False)
            RefreshInterval = rgae.GetValue("interval")
            UserName = rgae.GetValue("name")
            RegCode = rgae.GetValue("regcode")
            If rgae.GetValue("site") = "com" Then
                SiteUrl = "http://cgi.ebay.com"
            ElseIf rgae.GetValue("site") = "au" Then
                SiteUrl = "http://cgi.ebay.com.au"
            End If
            ShowUpdate = rgae.GetValue("showupdate")
            rgae.Close()

            ' ExpectedRegCode is computed only when a code was stored, ready to compare with
            ' RegCode.
            If RegCode <> "" Then
                ExpectedRegCode = EncryptName(UserName)
            End If

        Catch e As Exception
            CreateRegistryKey()
        End Try
    End Sub
    ''' <summary>
    ''' Copies the ASCII bytes of ab into an eight-byte buffer, hashes that buffer with SHA-1 and
    ''' keeps the first eight hash bytes; shorter strings leave trailing buffer bytes zero, and more
    ''' than eight characters make GetBytes throw.
    ''' </summary>
    Sub DeriveDesKey(ByVal ab As String) 'convert registration code to binary for DES key
        Dim g(7) As Byte
        Dim str As String = ab
        Dim h As New System.Text.ASCIIEncoding
        Dim t As Integer = 0
        h.GetBytes(str, t, str.Length, g, t)

        Dim i As New System.Security.Cryptography.SHA1CryptoServiceProvider
        Dim th() As Byte = i.ComputeHash(g)


        For k As Integer = 0 To 7
            DesKey.SetValue(th(k), k)
        Next

    End Sub
End Module
