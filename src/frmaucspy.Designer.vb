Partial Public Class frmaucspy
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
    Friend WithEvents DataAdapter As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents DeleteCommand As System.Data.OleDb.OleDbCommand
    Friend WithEvents DatabaseConnection As System.Data.OleDb.OleDbConnection
    Friend WithEvents InsertCommand As System.Data.OleDb.OleDbCommand
    Friend WithEvents SelectCommand As System.Data.OleDb.OleDbCommand
    Friend WithEvents UpdateCommand As System.Data.OleDb.OleDbCommand
    Friend WithEvents AddButton As System.Windows.Forms.Button, UpdateButton As System.Windows.Forms.Button, RemoveButton As System.Windows.Forms.Button
    Friend WithEvents OptionsButton As System.Windows.Forms.Button
    Friend WithEvents AuctionGrid As System.Windows.Forms.DataGrid
    Friend WithEvents AuctionData As aucspy.AuctionDataSet
    Friend WithEvents TipHelper As System.Windows.Forms.ToolTip
    Friend WithEvents BidCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TrayIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents TrayContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents AddMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents UpdateMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents OptionsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents AboutMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents AboutBoxMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents CheckVersionMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents HelpMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ExitMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents RegisterMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents IconImages As System.Windows.Forms.ImageList
    Friend WithEvents RefreshTimer As System.Timers.Timer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmaucspy))
        Me.AddButton = New System.Windows.Forms.Button
        Me.DataAdapter = New System.Data.OleDb.OleDbDataAdapter
        Me.DeleteCommand = New System.Data.OleDb.OleDbCommand
        Me.DatabaseConnection = New System.Data.OleDb.OleDbConnection
        Me.InsertCommand = New System.Data.OleDb.OleDbCommand
        Me.SelectCommand = New System.Data.OleDb.OleDbCommand
        Me.UpdateCommand = New System.Data.OleDb.OleDbCommand
        Me.AuctionData = New aucspy.AuctionDataSet
        Me.AuctionGrid = New System.Windows.Forms.DataGrid
        Me.UpdateButton = New System.Windows.Forms.Button
        Me.RemoveButton = New System.Windows.Forms.Button
        Me.TipHelper = New System.Windows.Forms.ToolTip(Me.components)
        Me.TrayIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.TrayContextMenu = New System.Windows.Forms.ContextMenu
        Me.AddMenuItem = New System.Windows.Forms.MenuItem
        Me.UpdateMenuItem = New System.Windows.Forms.MenuItem
        Me.OptionsMenuItem = New System.Windows.Forms.MenuItem
        Me.AboutMenuItem = New System.Windows.Forms.MenuItem
        Me.AboutBoxMenuItem = New System.Windows.Forms.MenuItem
        Me.CheckVersionMenuItem = New System.Windows.Forms.MenuItem
        Me.HelpMenuItem = New System.Windows.Forms.MenuItem
        Me.ExitMenuItem = New System.Windows.Forms.MenuItem
        Me.RegisterMenuItem = New System.Windows.Forms.MenuItem
        Me.IconImages = New System.Windows.Forms.ImageList(Me.components)
        Me.RefreshTimer = New System.Timers.Timer
        Me.OptionsButton = New System.Windows.Forms.Button
        Me.BidCheckBox = New System.Windows.Forms.CheckBox
        CType(Me.AuctionData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AuctionGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RefreshTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AddButton
        '
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Image = CType(resources.GetObject("cmdadd.Image"), System.Drawing.Bitmap)
        Me.AddButton.Location = New System.Drawing.Point(16, 16)
        Me.AddButton.Name = "cmdadd"
        Me.AddButton.Size = New System.Drawing.Size(48, 48)
        Me.AddButton.TabIndex = 0
        Me.TipHelper.SetToolTip(Me.AddButton, "P3p6s£1")
        '
        'DataAdapter
        '
        Me.DataAdapter.DeleteCommand = Me.DeleteCommand
        Me.DataAdapter.InsertCommand = Me.InsertCommand
        Me.DataAdapter.SelectCommand = Me.SelectCommand
        Me.DataAdapter.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "auction", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("Item", "Item"), New System.Data.Common.DataColumnMapping("Description", "Description"), New System.Data.Common.DataColumnMapping("Price", "Price"), New System.Data.Common.DataColumnMapping("Bidder", "Bidder"), New System.Data.Common.DataColumnMapping("Ends", "Ends")})})
        Me.DataAdapter.UpdateCommand = Me.UpdateCommand
        '
        'DeleteCommand
        '
        Me.DeleteCommand.CommandText = "DELETE FROM auction WHERE (Item = ?) AND (Bidder = ? OR ? IS NULL AND Bidder IS " & _
            "NULL) AND (Description = ? OR ? IS NULL AND Description IS NULL) AND (Ends = ? O" & _
            "R ? IS NULL AND Ends IS NULL) AND (Price = ? OR ? IS NULL AND Price IS NULL)"
        Me.DeleteCommand.Connection = Me.DatabaseConnection
        Me.DeleteCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Item", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Item", System.Data.DataRowVersion.Original, Nothing))
        Me.DeleteCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Bidder", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Bidder", System.Data.DataRowVersion.Original, Nothing))
        Me.DeleteCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Bidder1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Bidder", System.Data.DataRowVersion.Original, Nothing))
        Me.DeleteCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Description", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Description", System.Data.DataRowVersion.Original, Nothing))
        Me.DeleteCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Description1", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Description", System.Data.DataRowVersion.Original, Nothing))
        Me.DeleteCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Ends", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Ends", System.Data.DataRowVersion.Original, Nothing))
        Me.DeleteCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Ends1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Ends", System.Data.DataRowVersion.Original, Nothing))
        Me.DeleteCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Price", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Price", System.Data.DataRowVersion.Original, Nothing))
        Me.DeleteCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Price1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Price", System.Data.DataRowVersion.Original, Nothing))
        '
        'DatabaseConnection
        '
        Me.DatabaseConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Password="""";User ID=Admin;Data Source=" & Application.StartupPath & "\aucspy.mdb;Mode=Share Deny None;Extended Properties="""";Jet OLEDB:S" & _
            "ystem database="""";Jet OLEDB:Registry Path="""";Jet OLEDB:Database Password="""";Jet " & _
            "OLEDB:Engine Type=5;Jet OLEDB:Database Locking Mode=1;Jet OLEDB:Global Partial Bu" & _
            "lk Ops=2;Jet OLEDB:Global Bulk Transactions=1;Jet OLEDB:New Database Password=""""" & _
            ";Jet OLEDB:Create System Database=False;Jet OLEDB:Encrypt Database=False;Jet OLED" & _
            "B:Don't Copy Locale on Compact=False;Jet OLEDB:Compact Without Replica Repair=Fa" & _
            "lse;Jet OLEDB:SFP=False"
        '
        'InsertCommand
        '
        Me.InsertCommand.CommandText = "INSERT INTO auction(Item, Description, Price, Bidder, Ends) VALUES (?, ?, ?, ?, ?" & _
            ")"
        Me.InsertCommand.Connection = Me.DatabaseConnection
        Me.InsertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Item", System.Data.OleDb.OleDbType.VarWChar, 50, "Item"))
        Me.InsertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Description", System.Data.OleDb.OleDbType.VarWChar, 100, "Description"))
        Me.InsertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Price", System.Data.OleDb.OleDbType.VarWChar, 50, "Price"))
        Me.InsertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Bidder", System.Data.OleDb.OleDbType.VarWChar, 50, "Bidder"))
        Me.InsertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Ends", System.Data.OleDb.OleDbType.VarWChar, 50, "Ends"))
        '
        'SelectCommand
        '
        Me.SelectCommand.CommandText = "SELECT Item, Description, Price, Bidder, Ends FROM auction"
        Me.SelectCommand.Connection = Me.DatabaseConnection
        '
        'UpdateCommand
        '
        Me.UpdateCommand.CommandText = "UPDATE auction SET Item = ?, Description = ?, Price = ?, Bidder = ?, Ends = ? WHE" & _
            "RE (Item = ?) AND (Bidder = ? OR ? IS NULL AND Bidder IS NULL) AND (Description " & _
            "= ? OR ? IS NULL AND Description IS NULL) AND (Ends = ? OR ? IS NULL AND Ends IS" & _
            " NULL) AND (Price = ? OR ? IS NULL AND Price IS NULL)"
        Me.UpdateCommand.Connection = Me.DatabaseConnection
        Me.UpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Item", System.Data.OleDb.OleDbType.VarWChar, 50, "Item"))
        Me.UpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Description", System.Data.OleDb.OleDbType.VarWChar, 100, "Description"))
        Me.UpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Price", System.Data.OleDb.OleDbType.VarWChar, 50, "Price"))
        Me.UpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Bidder", System.Data.OleDb.OleDbType.VarWChar, 50, "Bidder"))
        Me.UpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Ends", System.Data.OleDb.OleDbType.VarWChar, 50, "Ends"))
        Me.UpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Item", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Item", System.Data.DataRowVersion.Original, Nothing))
        Me.UpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Bidder", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Bidder", System.Data.DataRowVersion.Original, Nothing))
        Me.UpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Bidder1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Bidder", System.Data.DataRowVersion.Original, Nothing))
        Me.UpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Description", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Description", System.Data.DataRowVersion.Original, Nothing))
        Me.UpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Description1", System.Data.OleDb.OleDbType.VarWChar, 100, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Description", System.Data.DataRowVersion.Original, Nothing))
        Me.UpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Ends", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Ends", System.Data.DataRowVersion.Original, Nothing))
        Me.UpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Ends1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Ends", System.Data.DataRowVersion.Original, Nothing))
        Me.UpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Price", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Price", System.Data.DataRowVersion.Original, Nothing))
        Me.UpdateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("Original_Price1", System.Data.OleDb.OleDbType.VarWChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Price", System.Data.DataRowVersion.Original, Nothing))
        '
        'AuctionData
        '
        Me.AuctionData.DataSetName = "auc"
        Me.AuctionData.Locale = New System.Globalization.CultureInfo("en-GB")
        Me.AuctionData.Namespace = "http://www.tempuri.org/auc.xsd"
        '
        'AuctionGrid
        '
        Me.AuctionGrid.AllowNavigation = False
        Me.AuctionGrid.AlternatingBackColor = System.Drawing.Color.White
        Me.AuctionGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AuctionGrid.BackgroundColor = System.Drawing.Color.Black
        Me.AuctionGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AuctionGrid.CaptionBackColor = System.Drawing.SystemColors.Control
        Me.AuctionGrid.CaptionVisible = False
        Me.AuctionGrid.DataMember = ""
        Me.AuctionGrid.DataSource = Me.AuctionData.auction
        Me.AuctionGrid.FlatMode = True
        Me.AuctionGrid.HeaderForeColor = System.Drawing.Color.Black
        Me.AuctionGrid.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.AuctionGrid.Location = New System.Drawing.Point(8, 88)
        Me.AuctionGrid.Name = "dggrid1"
        Me.AuctionGrid.ReadOnly = True
        Me.AuctionGrid.RowHeadersVisible = False
        Me.AuctionGrid.Size = New System.Drawing.Size(720, 176)
        Me.AuctionGrid.TabIndex = 4
        Me.AuctionGrid.Tag = "P3p6s£1"
        '
        'UpdateButton
        '
        Me.UpdateButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UpdateButton.Image = CType(resources.GetObject("cmdupdate.Image"), System.Drawing.Bitmap)
        Me.UpdateButton.Location = New System.Drawing.Point(80, 16)
        Me.UpdateButton.Name = "cmdupdate"
        Me.UpdateButton.Size = New System.Drawing.Size(48, 48)
        Me.UpdateButton.TabIndex = 1
        '
        'RemoveButton
        '
        Me.RemoveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RemoveButton.Image = CType(resources.GetObject("cmdremove.Image"), System.Drawing.Bitmap)
        Me.RemoveButton.Location = New System.Drawing.Point(144, 16)
        Me.RemoveButton.Name = "cmdremove"
        Me.RemoveButton.Size = New System.Drawing.Size(48, 48)
        Me.RemoveButton.TabIndex = 2
        '
        'TrayIcon
        '
        Me.TrayIcon.Icon = CType(resources.GetObject("trayico1.Icon"), System.Drawing.Icon)
        Me.TrayIcon.Text = "Aucspy"
        '
        'TrayContextMenu
        '
        Me.TrayContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.AddMenuItem, Me.UpdateMenuItem, Me.OptionsMenuItem, Me.AboutMenuItem, Me.ExitMenuItem, Me.RegisterMenuItem})
        '
        'AddMenuItem
        '
        Me.AddMenuItem.Index = 0
        Me.AddMenuItem.Text = "Add"
        '
        'UpdateMenuItem
        '
        Me.UpdateMenuItem.Index = 1
        Me.UpdateMenuItem.Text = "Update"
        '
        'OptionsMenuItem
        '
        Me.OptionsMenuItem.Index = 2
        Me.OptionsMenuItem.Text = "Options"
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Index = 3
        Me.AboutMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.AboutBoxMenuItem, Me.CheckVersionMenuItem, Me.HelpMenuItem})
        Me.AboutMenuItem.Text = "About"
        '
        'AboutBoxMenuItem
        '
        Me.AboutBoxMenuItem.Index = 0
        Me.AboutBoxMenuItem.Text = "Aucspy"
        '
        'CheckVersionMenuItem
        '
        Me.CheckVersionMenuItem.Index = 1
        Me.CheckVersionMenuItem.Text = "Check version"
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.Index = 2
        Me.HelpMenuItem.Text = "Help"
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.Index = 4
        Me.ExitMenuItem.Text = "Exit"
        '
        'RegisterMenuItem
        '
        Me.RegisterMenuItem.Index = 5
        Me.RegisterMenuItem.Text = "Register"
        '
        'IconImages
        '
        Me.IconImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.IconImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.IconImages.ImageStream = CType(resources.GetObject("imglist1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IconImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'RefreshTimer
        '
        Me.RefreshTimer.Enabled = True
        Me.RefreshTimer.Interval = 600000
        Me.RefreshTimer.SynchronizingObject = Me
        '
        'OptionsButton
        '
        Me.OptionsButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OptionsButton.Image = CType(resources.GetObject("cmdoptions.Image"), System.Drawing.Bitmap)
        Me.OptionsButton.Location = New System.Drawing.Point(208, 16)
        Me.OptionsButton.Name = "cmdoptions"
        Me.OptionsButton.Size = New System.Drawing.Size(48, 48)
        Me.OptionsButton.TabIndex = 3
        '
        'BidCheckBox
        '
        Me.BidCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BidCheckBox.Location = New System.Drawing.Point(512, 64)
        Me.BidCheckBox.Name = "chkbid"
        Me.BidCheckBox.Size = New System.Drawing.Size(216, 16)
        Me.BidCheckBox.TabIndex = 6
        Me.BidCheckBox.Text = "Go to bid section on auction page"
        '
        'frmaucspy
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(736, 271)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.BidCheckBox, Me.OptionsButton, Me.RemoveButton, Me.UpdateButton, Me.AuctionGrid, Me.AddButton})
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmaucspy"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Aucspy"
        CType(Me.AuctionData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AuctionGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RefreshTimer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
