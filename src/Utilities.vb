''' <summary>
''' Checks whether a newer release exists by downloading a version string and comparing it with the
''' given current version, then reports the result, or any download or parse failure, in a message
''' box.
''' </summary>
Public Class Utilities

    'download the version text at strUpdateURL and say whether it is newer than the running version
    Public Shared Sub getupdate(ByVal strCurrentVersion As String, ByVal strUpdateURL As String)
        Dim strLatestVersion As String, bnewer As Boolean
        Try
            Using client As New System.Net.WebClient()
                strLatestVersion = client.DownloadString(strUpdateURL).Trim()
            End Using
            ' Version compares numerically, so "10.0" counts as newer than "9.5"; text that it
            ' cannot parse throws into the catch.
            bnewer = New Version(strLatestVersion) > New Version(strCurrentVersion)
        Catch ex As Exception
            MessageBox.Show("Sorry there was a problem checking for a new version", "Ooops", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        If bnewer Then
            MessageBox.Show("Version " & strLatestVersion & " of Aucspy is out", "Check version", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("This is the current version of Aucspy", "Check version", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
End Class
