Partial Class Directories
	Inherits System.Windows.Forms.UserControl

	'UserControl overrides dispose to clean up the component list.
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
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Directories))
		Me.trvMain = New System.Windows.Forms.TreeView()
		Me.imlIcons = New System.Windows.Forms.ImageList(Me.components)
		Me.SuspendLayout()
		'
		'trvMain
		'
		Me.trvMain.Dock = System.Windows.Forms.DockStyle.Fill
		Me.trvMain.ImageList = Me.imlIcons
		Me.trvMain.Name = "trvMain"
		Me.trvMain.Size = New System.Drawing.Size(150, 150)
		Me.trvMain.TabIndex = 0
		'
		'imlIcons
		'
		Me.imlIcons.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
		Me.imlIcons.ImageSize = New System.Drawing.Size(16, 16)
		Me.imlIcons.ImageStream = CType(resources.GetObject("imlIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.imlIcons.TransparentColor = System.Drawing.Color.Transparent
		'
		'Directories
		'
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.trvMain})
		Me.Name = "Directories"
		Me.ResumeLayout(False)

	End Sub

	Private WithEvents imlIcons As System.Windows.Forms.ImageList
	Friend WithEvents trvMain As System.Windows.Forms.TreeView

End Class
