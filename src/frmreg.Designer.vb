Partial Class frmreg
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents RegCodeLabel As System.Windows.Forms.Label
    Friend WithEvents RegCodeBox As System.Windows.Forms.TextBox
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents UserBox As System.Windows.Forms.TextBox
    Friend WithEvents UserLabel As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.UserBox = New System.Windows.Forms.TextBox
        Me.RegCodeBox = New System.Windows.Forms.TextBox
        Me.OkButton = New System.Windows.Forms.Button
        Me.UserLabel = New System.Windows.Forms.Label
        Me.RegCodeLabel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'UserBox
        '
        Me.UserBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UserBox.Location = New System.Drawing.Point(8, 32)
        Me.UserBox.Name = "txtuser"
        Me.UserBox.Size = New System.Drawing.Size(192, 22)
        Me.UserBox.TabIndex = 0
        Me.UserBox.Text = ""
        '
        'RegCodeBox
        '
        Me.RegCodeBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RegCodeBox.Location = New System.Drawing.Point(8, 88)
        Me.RegCodeBox.Name = "txtregcode"
        Me.RegCodeBox.Size = New System.Drawing.Size(192, 22)
        Me.RegCodeBox.TabIndex = 1
        Me.RegCodeBox.Text = ""
        '
        'OkButton
        '
        Me.OkButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OkButton.Location = New System.Drawing.Point(224, 16)
        Me.OkButton.Name = "cmdok"
        Me.OkButton.Size = New System.Drawing.Size(56, 24)
        Me.OkButton.TabIndex = 2
        Me.OkButton.Text = "Ok"
        '
        'UserLabel
        '
        Me.UserLabel.Location = New System.Drawing.Point(8, 16)
        Me.UserLabel.Name = "lbluser"
        Me.UserLabel.Size = New System.Drawing.Size(120, 16)
        Me.UserLabel.TabIndex = 3
        Me.UserLabel.Text = "User Name"
        '
        'RegCodeLabel
        '
        Me.RegCodeLabel.Location = New System.Drawing.Point(8, 72)
        Me.RegCodeLabel.Name = "lblregcode"
        Me.RegCodeLabel.Size = New System.Drawing.Size(184, 16)
        Me.RegCodeLabel.TabIndex = 4
        Me.RegCodeLabel.Text = "Registration Code"
        '
        'frmreg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(290, 128)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.RegCodeLabel, Me.UserLabel, Me.OkButton, Me.RegCodeBox, Me.UserBox})
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmreg"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Register Aucspy"
        Me.ResumeLayout(False)

    End Sub

End Class
