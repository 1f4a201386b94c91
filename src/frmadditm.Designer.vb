Partial Class frmadditm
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
    Friend WithEvents ItemNumberLabel As System.Windows.Forms.Label
    Friend WithEvents ItemNumberBox As System.Windows.Forms.TextBox
    Friend WithEvents OkButton As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.ItemNumberLabel = New System.Windows.Forms.Label
        Me.ItemNumberBox = New System.Windows.Forms.TextBox
        Me.OkButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ItemNumberLabel
        '
        Me.ItemNumberLabel.Location = New System.Drawing.Point(8, 16)
        Me.ItemNumberLabel.Name = "lblitem"
        Me.ItemNumberLabel.Size = New System.Drawing.Size(120, 16)
        Me.ItemNumberLabel.TabIndex = 2
        Me.ItemNumberLabel.Text = "Item Number"
        '
        'ItemNumberBox
        '
        Me.ItemNumberBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ItemNumberBox.Location = New System.Drawing.Point(8, 32)
        Me.ItemNumberBox.Name = "txtitem"
        Me.ItemNumberBox.Size = New System.Drawing.Size(192, 22)
        Me.ItemNumberBox.TabIndex = 0
        Me.ItemNumberBox.Text = ""
        '
        'OkButton
        '
        Me.OkButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OkButton.Location = New System.Drawing.Point(224, 30)
        Me.OkButton.Name = "cmdok"
        Me.OkButton.Size = New System.Drawing.Size(56, 24)
        Me.OkButton.TabIndex = 1
        Me.OkButton.Text = "Ok"
        '
        'frmadditm
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(290, 72)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.OkButton, Me.ItemNumberBox, Me.ItemNumberLabel})
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmadditm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Auction"
        Me.ResumeLayout(False)

    End Sub

End Class
