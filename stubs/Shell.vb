' Stand-in for the Windows shell's open verb, which Process.Start of an address or a document
' uses and which Mono on Linux does not hand on: Start gives the address or the file (a "\"
' read as "/") to xdg-open, the desktop's own opener, from Debian's xdg-utils.
' aucspy.vbproj compiles it only where the OS isn't Windows.
Namespace Global.System.Diagnostics

    Public Class Process
        Public Shared Sub Start(ByVal fileName As String)
            Shell("xdg-open """ & fileName.Replace("\", "/") & """", AppWinStyle.NormalFocus)
        End Sub
    End Class

End Namespace
