''' <summary>
''' About box that shows Application.ProductVersion in its version label on load and closes when OK
''' is clicked.
''' </summary>
Public Class frmabout

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmabout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        VersionLabel.Text = "Version " & Application.ProductVersion
    End Sub

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        Me.Close()
    End Sub
End Class
