Partial Public Class frmoptions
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
    Friend WithEvents UkRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ComRadio As System.Windows.Forms.RadioButton
    Friend WithEvents AuRadio As System.Windows.Forms.RadioButton
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents WebsiteGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ShowUpdateCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents UpdateGroup As System.Windows.Forms.GroupBox
    Friend WithEvents UpdateLabel As System.Windows.Forms.Label
    Friend WithEvents IntervalComboBox As System.Windows.Forms.ComboBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.OkButton = New System.Windows.Forms.Button
        Me.UpdateGroup = New System.Windows.Forms.GroupBox
        Me.ShowUpdateCheckBox = New System.Windows.Forms.CheckBox
        Me.UpdateLabel = New System.Windows.Forms.Label
        Me.IntervalComboBox = New System.Windows.Forms.ComboBox
        Me.WebsiteGroup = New System.Windows.Forms.GroupBox
        Me.AuRadio = New System.Windows.Forms.RadioButton
        Me.UkRadio = New System.Windows.Forms.RadioButton
        Me.ComRadio = New System.Windows.Forms.RadioButton
        Me.UpdateGroup.SuspendLayout()
        Me.WebsiteGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'OkButton
        '
        Me.OkButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OkButton.Location = New System.Drawing.Point(232, 16)
        Me.OkButton.Name = "cmdok"
        Me.OkButton.Size = New System.Drawing.Size(64, 24)
        Me.OkButton.TabIndex = 5
        Me.OkButton.Text = "Ok"
        '
        'UpdateGroup
        '
        Me.UpdateGroup.Controls.AddRange(New System.Windows.Forms.Control() {Me.ShowUpdateCheckBox, Me.UpdateLabel, Me.IntervalComboBox})
        Me.UpdateGroup.Location = New System.Drawing.Point(8, 8)
        Me.UpdateGroup.Name = "grpupdate"
        Me.UpdateGroup.Size = New System.Drawing.Size(216, 96)
        Me.UpdateGroup.TabIndex = 1
        Me.UpdateGroup.TabStop = False
        Me.UpdateGroup.Text = "Update"
        '
        'ShowUpdateCheckBox
        '
        Me.ShowUpdateCheckBox.Checked = True
        Me.ShowUpdateCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ShowUpdateCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ShowUpdateCheckBox.Location = New System.Drawing.Point(16, 72)
        Me.ShowUpdateCheckBox.Name = "chkupshw"
        Me.ShowUpdateCheckBox.Size = New System.Drawing.Size(152, 16)
        Me.ShowUpdateCheckBox.TabIndex = 2
        Me.ShowUpdateCheckBox.Text = "Show update screen"
        '
        'UpdateLabel
        '
        Me.UpdateLabel.Location = New System.Drawing.Point(16, 24)
        Me.UpdateLabel.Name = "lblupdate"
        Me.UpdateLabel.Size = New System.Drawing.Size(96, 16)
        Me.UpdateLabel.TabIndex = 0
        Me.UpdateLabel.Text = "Update every"
        '
        'IntervalComboBox
        '
        Me.IntervalComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IntervalComboBox.Enabled = False
        Me.IntervalComboBox.Items.AddRange(New Object() {"1 hr", "45 mins", "30 mins", "20 mins", "10 mins", "5 mins", "1 min", "30 secs"})
        Me.IntervalComboBox.Location = New System.Drawing.Point(16, 40)
        Me.IntervalComboBox.Name = "cbointerval"
        Me.IntervalComboBox.Size = New System.Drawing.Size(136, 22)
        Me.IntervalComboBox.TabIndex = 1
        '
        'WebsiteGroup
        '
        Me.WebsiteGroup.Controls.AddRange(New System.Windows.Forms.Control() {Me.AuRadio, Me.UkRadio, Me.ComRadio})
        Me.WebsiteGroup.Location = New System.Drawing.Point(8, 120)
        Me.WebsiteGroup.Name = "grpwebsite"
        Me.WebsiteGroup.Size = New System.Drawing.Size(216, 80)
        Me.WebsiteGroup.TabIndex = 2
        Me.WebsiteGroup.TabStop = False
        Me.WebsiteGroup.Text = "Website"
        '
        'AuRadio
        '
        Me.AuRadio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AuRadio.Location = New System.Drawing.Point(96, 24)
        Me.AuRadio.Name = "radau"
        Me.AuRadio.Size = New System.Drawing.Size(104, 16)
        Me.AuRadio.TabIndex = 5
        Me.AuRadio.Text = "Ebay Australia"
        '
        'UkRadio
        '
        Me.UkRadio.Checked = True
        Me.UkRadio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UkRadio.Location = New System.Drawing.Point(8, 48)
        Me.UkRadio.Name = "raduk"
        Me.UkRadio.Size = New System.Drawing.Size(80, 24)
        Me.UkRadio.TabIndex = 4
        Me.UkRadio.TabStop = True
        Me.UkRadio.Text = "Ebay UK"
        '
        'ComRadio
        '
        Me.ComRadio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComRadio.Location = New System.Drawing.Point(8, 24)
        Me.ComRadio.Name = "radcom"
        Me.ComRadio.Size = New System.Drawing.Size(80, 16)
        Me.ComRadio.TabIndex = 3
        Me.ComRadio.Text = "Ebay.com"
        '
        'frmoptions
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(306, 216)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.WebsiteGroup, Me.UpdateGroup, Me.OkButton})
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmoptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmoptions"
        Me.UpdateGroup.ResumeLayout(False)
        Me.WebsiteGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
