Partial Friend Class frmFolderSelector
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
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFolderSelector))
		Me.lblDriver = New System.Windows.Forms.Label
		Me.dirDirectories = New RenbeRia.Directory.Directories
		Me.drvDrivers = New RenbeRia.Directory.Drivers
		Me.lblDirectories = New System.Windows.Forms.Label
		Me.lblNewDirectory = New System.Windows.Forms.Label
		Me.txtNewDirectory = New System.Windows.Forms.TextBox
		Me.lblSelect = New System.Windows.Forms.Label
		Me.txtSelect = New System.Windows.Forms.TextBox
		Me.btnSelect = New System.Windows.Forms.Button
		Me.btnCancel = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'lblDriver
		'
		Me.lblDriver.Location = New System.Drawing.Point(8, 8)
		Me.lblDriver.Name = "lblDriver"
		Me.lblDriver.Size = New System.Drawing.Size(32, 21)
		Me.lblDriver.TabIndex = 0
		Me.lblDriver.Text = "Disk:"
		Me.lblDriver.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'dirDirectories
		'
		Me.dirDirectories.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.dirDirectories.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.dirDirectories.DriverControl = Me.drvDrivers
		Me.dirDirectories.FullRowSelect = False
		Me.dirDirectories.HideSelection = False
		Me.dirDirectories.HotTracking = False
		Me.dirDirectories.Indent = 19
		Me.dirDirectories.ItemHeight = 16
		Me.dirDirectories.Location = New System.Drawing.Point(8, 48)
		Me.dirDirectories.Name = "dirDirectories"
		Me.dirDirectories.PathSeparator = Driver.DirectorySeparator
		Me.dirDirectories.ReadAll = False
		Me.dirDirectories.Scrollable = True
		Me.dirDirectories.ShowLines = True
		Me.dirDirectories.ShowPlusMinus = True
		Me.dirDirectories.ShowRootLines = True
		Me.dirDirectories.Size = New System.Drawing.Size(300, 164)
		Me.dirDirectories.TabIndex = 3
		'
		'drvDrivers
		'
		Me.drvDrivers.DriversShowType = RenbeRia.Directory.DriversShowType.AllLogicalDrivers
		Me.drvDrivers.DropDownWidth = 168
		Me.drvDrivers.DroppedDown = False
		Me.drvDrivers.IntegralHeight = True
		Me.drvDrivers.ItemHeight = 13
		Me.drvDrivers.Location = New System.Drawing.Point(40, 8)
		Me.drvDrivers.MaxDropDownItems = 8
		Me.drvDrivers.Name = "drvDrivers"
		Me.drvDrivers.SelectedValue = "C:\"
		Me.drvDrivers.Size = New System.Drawing.Size(168, 21)
		Me.drvDrivers.TabIndex = 10
		'
		'lblDirectories
		'
		Me.lblDirectories.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblDirectories.Location = New System.Drawing.Point(8, 32)
		Me.lblDirectories.Name = "lblDirectories"
		Me.lblDirectories.Size = New System.Drawing.Size(300, 16)
		Me.lblDirectories.TabIndex = 2
		Me.lblDirectories.Text = "Adresáře:"
		'
		'lblNewDirectory
		'
		Me.lblNewDirectory.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lblNewDirectory.Location = New System.Drawing.Point(8, 220)
		Me.lblNewDirectory.Name = "lblNewDirectory"
		Me.lblNewDirectory.Size = New System.Drawing.Size(80, 20)
		Me.lblNewDirectory.TabIndex = 4
		Me.lblNewDirectory.Text = "Nový adresář:"
		Me.lblNewDirectory.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtNewDirectory
		'
		Me.txtNewDirectory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
			 Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtNewDirectory.Location = New System.Drawing.Point(88, 220)
		Me.txtNewDirectory.Name = "txtNewDirectory"
		Me.txtNewDirectory.Size = New System.Drawing.Size(220, 20)
		Me.txtNewDirectory.TabIndex = 5
		Me.txtNewDirectory.Text = ""
		'
		'lblSelect
		'
		Me.lblSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lblSelect.Location = New System.Drawing.Point(8, 252)
		Me.lblSelect.Name = "lblSelect"
		Me.lblSelect.Size = New System.Drawing.Size(280, 16)
		Me.lblSelect.TabIndex = 6
		Me.lblSelect.Text = "Zvolený adresář:"
		'
		'txtSelect
		'
		Me.txtSelect.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
			 Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtSelect.Location = New System.Drawing.Point(8, 268)
		Me.txtSelect.Name = "txtSelect"
		Me.txtSelect.ReadOnly = True
		Me.txtSelect.Size = New System.Drawing.Size(300, 20)
		Me.txtSelect.TabIndex = 7
		Me.txtSelect.Text = ""
		'
		'btnSelect
		'
		Me.btnSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.btnSelect.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.btnSelect.Location = New System.Drawing.Point(24, 300)
		Me.btnSelect.Name = "btnSelect"
		Me.btnSelect.Size = New System.Drawing.Size(72, 24)
		Me.btnSelect.TabIndex = 8
		Me.btnSelect.Text = "Vybrat"
		'
		'btnCancel
		'
		Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnCancel.Location = New System.Drawing.Point(216, 300)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(72, 24)
		Me.btnCancel.TabIndex = 9
		Me.btnCancel.Text = "Zrušit"
		'
		'frmFolderSelector
		'
		Me.AcceptButton = Me.btnSelect
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.CancelButton = Me.btnCancel
		Me.ClientSize = New System.Drawing.Size(312, 333)
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.drvDrivers, Me.btnCancel, Me.btnSelect, Me.txtSelect, Me.lblSelect, Me.txtNewDirectory, Me.lblNewDirectory, Me.lblDirectories, Me.dirDirectories, Me.lblDriver})
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(224, 240)
		Me.Name = "frmFolderSelector"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Výběr adresáře"
		Me.ResumeLayout(False)

	End Sub

	Friend WithEvents drvDrivers As Drivers
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents txtSelect As System.Windows.Forms.TextBox
	Friend WithEvents dirDirectories As Directories
	Friend WithEvents btnSelect As System.Windows.Forms.Button
	Friend WithEvents lblSelect As System.Windows.Forms.Label
	Friend WithEvents txtNewDirectory As System.Windows.Forms.TextBox
	Friend WithEvents lblDriver As System.Windows.Forms.Label
	Friend WithEvents lblNewDirectory As System.Windows.Forms.Label
	Friend WithEvents lblDirectories As System.Windows.Forms.Label

End Class
