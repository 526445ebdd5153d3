Partial Class AboutProgram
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(AboutProgram))
        Me.lblProgramName = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblCopyRight = New System.Windows.Forms.Label
        Me.lnlCreator = New System.Windows.Forms.LinkLabel
        Me.txtLicence = New System.Windows.Forms.TextBox
        Me.btnOk = New System.Windows.Forms.Button
        Me.hlpApplication = New System.Windows.Forms.HelpProvider
        Me.lblDemo = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblProgramName
        '
        Me.lblProgramName.Font = New System.Drawing.Font("Georgia", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblProgramName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblProgramName.Location = New System.Drawing.Point(16, 8)
        Me.lblProgramName.Name = "lblProgramName"
        Me.lblProgramName.Size = New System.Drawing.Size(352, 56)
        Me.lblProgramName.TabIndex = 1
        Me.lblProgramName.Text = "Konfigurace datového a konfiguračního souboru"
        Me.lblProgramName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblVersion.Location = New System.Drawing.Point(8, 72)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(136, 16)
        Me.lblVersion.TabIndex = 2
        '
        'lblCopyRight
        '
        Me.lblCopyRight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCopyRight.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblCopyRight.Location = New System.Drawing.Point(256, 72)
        Me.lblCopyRight.Name = "lblCopyRight"
        Me.lblCopyRight.Size = New System.Drawing.Size(112, 16)
        Me.lblCopyRight.TabIndex = 3
        Me.lblCopyRight.Text = "(c) 2006  NOVA-Soft"
        Me.lblCopyRight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnlCreator
        '
        Me.lnlCreator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.hlpApplication.SetHelpKeyword(Me.lnlCreator, "HTMLFILES\aboutform.htm")
        Me.hlpApplication.SetHelpNavigator(Me.lnlCreator, System.Windows.Forms.HelpNavigator.Topic)
        Me.lnlCreator.Location = New System.Drawing.Point(16, 104)
        Me.lnlCreator.Name = "lnlCreator"
        Me.hlpApplication.SetShowHelp(Me.lnlCreator, True)
        Me.lnlCreator.Size = New System.Drawing.Size(352, 16)
        Me.lnlCreator.TabIndex = 4
        Me.lnlCreator.TabStop = True
        Me.lnlCreator.Text = "www.novasoft.example"
        Me.lnlCreator.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtLicence
        '
        Me.txtLicence.BackColor = System.Drawing.SystemColors.Window
        Me.txtLicence.ForeColor = System.Drawing.SystemColors.WindowText
        Me.hlpApplication.SetHelpKeyword(Me.txtLicence, "HTMLFILES\aboutform.htm")
        Me.hlpApplication.SetHelpNavigator(Me.txtLicence, System.Windows.Forms.HelpNavigator.Topic)
        Me.txtLicence.Location = New System.Drawing.Point(8, 128)
        Me.txtLicence.Multiline = True
        Me.txtLicence.Name = "txtLicence"
        Me.txtLicence.ReadOnly = True
        Me.txtLicence.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.hlpApplication.SetShowHelp(Me.txtLicence, True)
        Me.txtLicence.Size = New System.Drawing.Size(360, 80)
        Me.txtLicence.TabIndex = 5
        Me.txtLicence.Text = ""
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.SystemColors.Control
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.hlpApplication.SetHelpKeyword(Me.btnOk, "HTMLFILES\aboutform.htm")
        Me.hlpApplication.SetHelpNavigator(Me.btnOk, System.Windows.Forms.HelpNavigator.Topic)
        Me.btnOk.Location = New System.Drawing.Point(152, 216)
        Me.btnOk.Name = "btnOk"
        Me.hlpApplication.SetShowHelp(Me.btnOk, True)
        Me.btnOk.Size = New System.Drawing.Size(80, 24)
        Me.btnOk.TabIndex = 6
        Me.btnOk.Text = "&Ok"
        '
        'hlpApplication
        '
        Me.hlpApplication.HelpNamespace = "FileRS.chm"
        '
        'lblDemo
        '
        Me.lblDemo.Font = New System.Drawing.Font("Georgia", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDemo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblDemo.Location = New System.Drawing.Point(152, 64)
        Me.lblDemo.Name = "lblDemo"
        Me.lblDemo.Size = New System.Drawing.Size(96, 32)
        Me.lblDemo.TabIndex = 7
        Me.lblDemo.Text = "Demo"
        Me.lblDemo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AboutProgram
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(378, 247)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblDemo, Me.btnOk, Me.txtLicence, Me.lnlCreator, Me.lblCopyRight, Me.lblVersion, Me.lblProgramName})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.hlpApplication.SetHelpKeyword(Me, "HTMLFILES\aboutform.htm")
        Me.hlpApplication.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutProgram"
        Me.hlpApplication.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Informace o programu ..."
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lnlCreator As System.Windows.Forms.LinkLabel
    Friend WithEvents lblProgramName As System.Windows.Forms.Label
    Friend WithEvents txtLicence As System.Windows.Forms.TextBox
    Friend WithEvents lblCopyRight As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents lblDemo As System.Windows.Forms.Label
    Friend WithEvents hlpApplication As System.Windows.Forms.HelpProvider
End Class
