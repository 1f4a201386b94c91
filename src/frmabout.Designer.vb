Partial Class frmabout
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
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents VersionLabel As System.Windows.Forms.Label
    Friend WithEvents OkButton As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.NameLabel = New System.Windows.Forms.Label
        Me.VersionLabel = New System.Windows.Forms.Label
        Me.OkButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameLabel.Location = New System.Drawing.Point(16, 16)
        Me.NameLabel.Name = "lblname"
        Me.NameLabel.Size = New System.Drawing.Size(64, 20)
        Me.NameLabel.TabIndex = 0
        Me.NameLabel.Text = "Aucspy"
        '
        'VersionLabel
        '
        Me.VersionLabel.Location = New System.Drawing.Point(16, 48)
        Me.VersionLabel.Name = "lblversion"
        Me.VersionLabel.Size = New System.Drawing.Size(184, 16)
        Me.VersionLabel.TabIndex = 1
        '
        'OkButton
        '
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OkButton.Location = New System.Drawing.Point(216, 16)
        Me.OkButton.Name = "cmdok"
        Me.OkButton.Size = New System.Drawing.Size(64, 24)
        Me.OkButton.TabIndex = 2
        Me.OkButton.Text = "Ok"
        '
        'frmabout
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(292, 80)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.OkButton, Me.VersionLabel, Me.NameLabel})
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmabout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About Aucspy"
        Me.ResumeLayout(False)

    End Sub

End Class
