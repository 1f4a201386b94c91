''' <summary>
''' Registration dialog that copies the typed name and code into the shared module fields and
''' accepts the code only when it equals EncryptName of the name; otherwise both boxes are cleared,
''' with a warning only if a name was typed. OK always hides the form rather than closing it.
''' </summary>
Public Class frmreg

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmreg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        clear_reg_controls()

    End Sub

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        RegCode = RegCodeBox.Text
        UserName = UserBox.Text
        ExpectedRegCode = EncryptName(UserBox.Text)

        If ExpectedRegCode <> RegCodeBox.Text Then
            If UserBox.Text <> "" Then
                MessageBox.Show("Not a valid registration")
            End If
            clear_reg_controls()
        End If

        Me.Hide()
    End Sub
    Private Sub clear_reg_controls()
        UserBox.Text = ""
        RegCodeBox.Text = ""
    End Sub
End Class
