Partial Public Class frmnag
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
    Friend WithEvents NagTimer As System.Windows.Forms.Timer
    Friend WithEvents NagLabel3 As System.Windows.Forms.Label
    Friend WithEvents NagLabel2 As System.Windows.Forms.Label
    Friend WithEvents NagLabel1 As System.Windows.Forms.Label
    Friend WithEvents NagOkButton As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.NagLabel1 = New System.Windows.Forms.Label
        Me.NagLabel2 = New System.Windows.Forms.Label
        Me.NagLabel3 = New System.Windows.Forms.Label
        Me.NagOkButton = New System.Windows.Forms.Button
        Me.NagTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'NagLabel1
        '
        Me.NagLabel1.AutoSize = True
        Me.NagLabel1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NagLabel1.Location = New System.Drawing.Point(29, 16)
        Me.NagLabel1.Name = "lblnag1"
        Me.NagLabel1.Size = New System.Drawing.Size(234, 20)
        Me.NagLabel1.TabIndex = 0
        Me.NagLabel1.Text = "This software is shareware."
        '
        'NagLabel2
        '
        Me.NagLabel2.AutoSize = True
        Me.NagLabel2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NagLabel2.Location = New System.Drawing.Point(79, 48)
        Me.NagLabel2.Name = "lblnag2"
        Me.NagLabel2.Size = New System.Drawing.Size(135, 20)
        Me.NagLabel2.TabIndex = 1
        Me.NagLabel2.Text = "Please register!"
        '
        'NagLabel3
        '
        Me.NagLabel3.Location = New System.Drawing.Point(18, 80)
        Me.NagLabel3.Name = "lblnag3"
        Me.NagLabel3.Size = New System.Drawing.Size(256, 56)
        Me.NagLabel3.TabIndex = 2
        Me.NagLabel3.Text = "The registered version of Aucspy does not show this nag screen, allows more than 2" & _
        " auctions to be added and allows update times other than 10mins."
        '
        'NagOkButton
        '
        Me.NagOkButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.NagOkButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NagOkButton.Location = New System.Drawing.Point(208, 144)
        Me.NagOkButton.Name = "cmdok"
        Me.NagOkButton.Size = New System.Drawing.Size(64, 24)
        Me.NagOkButton.TabIndex = 3
        Me.NagOkButton.Text = "Ok"
        '
        'NagTimer
        '
        Me.NagTimer.Enabled = True
        Me.NagTimer.Interval = 6000
        '
        'frmnag
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(292, 184)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.NagOkButton, Me.NagLabel3, Me.NagLabel2, Me.NagLabel1})
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmnag"
        Me.Opacity = 0.9!
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmnag"
        Me.ResumeLayout(False)

    End Sub

End Class
