Partial Class DataConfigurationForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
            If Not (oSourceDataFile Is Nothing) Then
                oSourceDataFile.Dispose()
            End If
            If Not (oFiles Is Nothing) Then
                oFiles.Dispose()
            End If
        End If
        oSourceDataFile = Nothing
        oSourceConfigurationFile = Nothing
        oFiles = Nothing

        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tbcConfiguration = New System.Windows.Forms.TabControl()
        Me.tbpFiles = New System.Windows.Forms.TabPage()
        Me.lblConfigurationFile = New System.Windows.Forms.Label()
        Me.txtConfigurationFile = New System.Windows.Forms.TextBox()
        Me.bttFindConfigurationFile = New System.Windows.Forms.Button()
        Me.bttNewConfigurationFile = New System.Windows.Forms.Button()
        Me.lblDataFile = New System.Windows.Forms.Label()
        Me.txtDataFile = New System.Windows.Forms.TextBox()
        Me.bttFindDataFile = New System.Windows.Forms.Button()
        Me.bttNewDataFile = New System.Windows.Forms.Button()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.tbpConfigurationFile = New System.Windows.Forms.TabPage()
        Me.lblNetworkStoragePath = New System.Windows.Forms.Label()
        Me.txtNetworkStorage = New System.Windows.Forms.TextBox()
        Me.btnFindNetworkStoragePath = New System.Windows.Forms.Button()
        Me.chkSeekNetworkStorage = New System.Windows.Forms.CheckBox()
        Me.tbpBasicSettings = New System.Windows.Forms.TabPage()
        Me.chkUpdateDataFile = New System.Windows.Forms.CheckBox()
        Me.grbGlobalKindOfVersionControl = New System.Windows.Forms.GroupBox()
        Me.rbtCreateDate = New System.Windows.Forms.RadioButton()
        Me.rbtModifyDate = New System.Windows.Forms.RadioButton()
        Me.lblPictureForSplashWindow = New System.Windows.Forms.Label()
        Me.txtPictureForSplashWindow = New System.Windows.Forms.TextBox()
        Me.bttFindPictureFile = New System.Windows.Forms.Button()
        Me.tbpFileList = New System.Windows.Forms.TabPage()
        Me.chkUpdatingAllFiles = New System.Windows.Forms.CheckBox()
        Me.grbUpdatingFiles = New System.Windows.Forms.GroupBox()
        Me.dgrFiles = New System.Windows.Forms.DataGrid()
        Me.dgsFiles = New System.Windows.Forms.DataGridTableStyle()
        Me.dgcFile = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.dgbCopyDirectory = New System.Windows.Forms.DataGridBoolColumn()
        Me.dgcCopyToGAC = New System.Windows.Forms.DataGridBoolColumn()
        Me.dgcCreateDate = New System.Windows.Forms.DataGridBoolColumn()
        Me.dgcModifyDate = New System.Windows.Forms.DataGridBoolColumn()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.txtUpdatingFile = New System.Windows.Forms.TextBox()
        Me.bttFindUpdatingFile = New System.Windows.Forms.Button()
        Me.lblUpdatingBy = New System.Windows.Forms.Label()
        Me.rbtCreateDateUpdatingFile = New System.Windows.Forms.RadioButton()
        Me.rbtModifyDateUpdatingFile = New System.Windows.Forms.RadioButton()
        Me.grbCopyToUpdatingFile = New System.Windows.Forms.GroupBox()
        Me.rbtDirectory = New System.Windows.Forms.RadioButton()
        Me.rbtGAC = New System.Windows.Forms.RadioButton()
        Me.bttNewUpdatingFile = New System.Windows.Forms.Button()
        Me.bttSaveUpdatingFile = New System.Windows.Forms.Button()
        Me.bttDeleteUpdatingFile = New System.Windows.Forms.Button()
        Me.tbpAlerts = New System.Windows.Forms.TabPage()
        Me.lblStopActualizationAlert = New System.Windows.Forms.Label()
        Me.txtStopActualizationAlert = New System.Windows.Forms.TextBox()
        Me.lblNotFoundFileAlert = New System.Windows.Forms.Label()
        Me.txtNotFoundFileAlert = New System.Windows.Forms.TextBox()
        Me.lblNotFoundDirectoryAlert = New System.Windows.Forms.Label()
        Me.txtNotFoundDirectoryAlert = New System.Windows.Forms.TextBox()
        Me.lblNotCopyAlert = New System.Windows.Forms.Label()
        Me.txtNotCopyAlert = New System.Windows.Forms.TextBox()
        Me.lblNotFoundGAC = New System.Windows.Forms.Label()
        Me.txtNotFoundGAC = New System.Windows.Forms.TextBox()
        Me.lblNotRegistrationGAC = New System.Windows.Forms.Label()
        Me.txtNotRegistrationGAC = New System.Windows.Forms.TextBox()
        Me.tbpAssembly = New System.Windows.Forms.TabPage()
        Me.grbKindOfStartAssembly = New System.Windows.Forms.GroupBox()
        Me.rbtEXEAssembly = New System.Windows.Forms.RadioButton()
        Me.rbtDLLAssembly = New System.Windows.Forms.RadioButton()
        Me.lblAssemblyName = New System.Windows.Forms.Label()
        Me.txtAssemblyName = New System.Windows.Forms.TextBox()
        Me.bttAssemblyFind = New System.Windows.Forms.Button()
        Me.lblClassName = New System.Windows.Forms.Label()
        Me.txtClassName = New System.Windows.Forms.TextBox()
        Me.chkUseCommandlineArguments = New System.Windows.Forms.CheckBox()
        Me.lblCommandlineArguments = New System.Windows.Forms.Label()
        Me.txtCommandlineArguments = New System.Windows.Forms.TextBox()
        Me.bttOk = New System.Windows.Forms.Button()
        Me.bttSave = New System.Windows.Forms.Button()
        Me.bttClose = New System.Windows.Forms.Button()
        Me.bttAbout = New System.Windows.Forms.Button()
        Me.bttHelpContent = New System.Windows.Forms.Button()
        Me.bttHelpIndex = New System.Windows.Forms.Button()
        Me.stbInfo = New System.Windows.Forms.StatusBar()
        Me.sbpFile = New System.Windows.Forms.StatusBarPanel()
        Me.tlpShortHelp = New System.Windows.Forms.ToolTip(Me.components)
        Me.hlpApplication = New System.Windows.Forms.HelpProvider()
        Me.ofdOpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.sfdNewFile = New System.Windows.Forms.SaveFileDialog()
        CType(Me.dgrFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcConfiguration.SuspendLayout()
        Me.tbpFiles.SuspendLayout()
        Me.tbpConfigurationFile.SuspendLayout()
        Me.tbpBasicSettings.SuspendLayout()
        Me.grbGlobalKindOfVersionControl.SuspendLayout()
        Me.tbpFileList.SuspendLayout()
        Me.grbUpdatingFiles.SuspendLayout()
        Me.grbCopyToUpdatingFile.SuspendLayout()
        Me.tbpAlerts.SuspendLayout()
        Me.tbpAssembly.SuspendLayout()
        Me.grbKindOfStartAssembly.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbcConfiguration
        '
        Me.tbcConfiguration.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcConfiguration.Location = New System.Drawing.Point(8, 8)
        Me.tbcConfiguration.Name = "tbcConfiguration"
        Me.tbcConfiguration.Size = New System.Drawing.Size(464, 312)
        Me.tbcConfiguration.TabIndex = 0
        Me.tbcConfiguration.Controls.AddRange(New System.Windows.Forms.Control() {Me.tbpFiles, Me.tbpConfigurationFile, Me.tbpBasicSettings, Me.tbpFileList, Me.tbpAlerts, Me.tbpAssembly})
        Me.tbpFiles.Controls.AddRange(New System.Windows.Forms.Control() {Me.picLogo, Me.bttNewDataFile, Me.bttFindDataFile, Me.txtDataFile, Me.lblDataFile, Me.bttNewConfigurationFile, Me.bttFindConfigurationFile, Me.txtConfigurationFile, Me.lblConfigurationFile})
        '
        'tbpFiles
        '
        Me.tbpFiles.Location = New System.Drawing.Point(4, 22)
        Me.tbpFiles.Name = "tbpFiles"
        Me.tbpFiles.Size = New System.Drawing.Size(456, 286)
        Me.tbpFiles.Text = "Soubory"
        '
        'lblConfigurationFile
        '
        Me.lblConfigurationFile.Location = New System.Drawing.Point(8, 16)
        Me.lblConfigurationFile.Name = "lblConfigurationFile"
        Me.lblConfigurationFile.Size = New System.Drawing.Size(440, 16)
        Me.lblConfigurationFile.TabIndex = 0
        Me.lblConfigurationFile.Text = "Konfigurační soubor (start.config):"
        '
        'txtConfigurationFile
        '
        Me.txtConfigurationFile.Location = New System.Drawing.Point(8, 32)
        Me.txtConfigurationFile.Name = "txtConfigurationFile"
        Me.txtConfigurationFile.Size = New System.Drawing.Size(296, 20)
        Me.txtConfigurationFile.TabIndex = 1
        Me.txtConfigurationFile.Text = ""
        '
        'bttFindConfigurationFile
        '
        Me.bttFindConfigurationFile.Location = New System.Drawing.Point(312, 32)
        Me.bttFindConfigurationFile.Name = "bttFindConfigurationFile"
        Me.bttFindConfigurationFile.Size = New System.Drawing.Size(64, 20)
        Me.bttFindConfigurationFile.TabIndex = 2
        Me.bttFindConfigurationFile.Text = "Najít ..."
        Me.tlpShortHelp.SetToolTip(Me.bttFindConfigurationFile, "Otevřít existující konfigurační soubor")
        '
        'bttNewConfigurationFile
        '
        Me.bttNewConfigurationFile.Location = New System.Drawing.Point(384, 32)
        Me.bttNewConfigurationFile.Name = "bttNewConfigurationFile"
        Me.bttNewConfigurationFile.Size = New System.Drawing.Size(64, 20)
        Me.bttNewConfigurationFile.TabIndex = 3
        Me.bttNewConfigurationFile.Text = "Nový ..."
        Me.tlpShortHelp.SetToolTip(Me.bttNewConfigurationFile, "Vytvořit nový konfigurační soubor")
        '
        'lblDataFile
        '
        Me.lblDataFile.Location = New System.Drawing.Point(8, 64)
        Me.lblDataFile.Name = "lblDataFile"
        Me.lblDataFile.Size = New System.Drawing.Size(440, 16)
        Me.lblDataFile.TabIndex = 4
        Me.lblDataFile.Text = "Datový soubor (start.dat):"
        '
        'txtDataFile
        '
        Me.txtDataFile.Location = New System.Drawing.Point(8, 80)
        Me.txtDataFile.Name = "txtDataFile"
        Me.txtDataFile.Size = New System.Drawing.Size(296, 20)
        Me.txtDataFile.TabIndex = 5
        Me.txtDataFile.Text = ""
        '
        'bttFindDataFile
        '
        Me.bttFindDataFile.Location = New System.Drawing.Point(312, 80)
        Me.bttFindDataFile.Name = "bttFindDataFile"
        Me.bttFindDataFile.Size = New System.Drawing.Size(64, 20)
        Me.bttFindDataFile.TabIndex = 6
        Me.bttFindDataFile.Text = "Najít ..."
        Me.tlpShortHelp.SetToolTip(Me.bttFindDataFile, "Otevřít existující datový soubor")
        '
        'bttNewDataFile
        '
        Me.bttNewDataFile.Location = New System.Drawing.Point(384, 80)
        Me.bttNewDataFile.Name = "bttNewDataFile"
        Me.bttNewDataFile.Size = New System.Drawing.Size(64, 20)
        Me.bttNewDataFile.TabIndex = 7
        Me.bttNewDataFile.Text = "Nový ..."
        Me.tlpShortHelp.SetToolTip(Me.bttNewDataFile, "Vytvořit nový datový soubor")
        '
        'picLogo
        '
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picLogo.Location = New System.Drawing.Point(8, 120)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(440, 152)
        Me.picLogo.TabIndex = 8
        Me.tbpConfigurationFile.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkSeekNetworkStorage, Me.btnFindNetworkStoragePath, Me.txtNetworkStorage, Me.lblNetworkStoragePath})
        '
        'tbpConfigurationFile
        '
        Me.tbpConfigurationFile.Location = New System.Drawing.Point(4, 22)
        Me.tbpConfigurationFile.Name = "tbpConfigurationFile"
        Me.tbpConfigurationFile.Size = New System.Drawing.Size(456, 286)
        Me.tbpConfigurationFile.Text = "Konfigurační soubor"
        '
        'lblNetworkStoragePath
        '
        Me.lblNetworkStoragePath.Location = New System.Drawing.Point(8, 16)
        Me.lblNetworkStoragePath.Name = "lblNetworkStoragePath"
        Me.lblNetworkStoragePath.Size = New System.Drawing.Size(440, 16)
        Me.lblNetworkStoragePath.TabIndex = 0
        Me.lblNetworkStoragePath.Text = "Cesta k síťovému uložišti aktualizace aplikace:"
        '
        'txtNetworkStorage
        '
        Me.txtNetworkStorage.Location = New System.Drawing.Point(8, 32)
        Me.txtNetworkStorage.Name = "txtNetworkStorage"
        Me.txtNetworkStorage.Size = New System.Drawing.Size(376, 20)
        Me.txtNetworkStorage.TabIndex = 1
        Me.txtNetworkStorage.Text = ""
        '
        'btnFindNetworkStoragePath
        '
        Me.btnFindNetworkStoragePath.Location = New System.Drawing.Point(392, 32)
        Me.btnFindNetworkStoragePath.Name = "btnFindNetworkStoragePath"
        Me.btnFindNetworkStoragePath.Size = New System.Drawing.Size(56, 20)
        Me.btnFindNetworkStoragePath.TabIndex = 2
        Me.btnFindNetworkStoragePath.Text = "Najít ..."
        Me.tlpShortHelp.SetToolTip(Me.btnFindNetworkStoragePath, "Vybrat adresář síťového uložiště")
        '
        'chkSeekNetworkStorage
        '
        Me.chkSeekNetworkStorage.Location = New System.Drawing.Point(8, 64)
        Me.chkSeekNetworkStorage.Name = "chkSeekNetworkStorage"
        Me.chkSeekNetworkStorage.Size = New System.Drawing.Size(440, 16)
        Me.chkSeekNetworkStorage.TabIndex = 3
        Me.chkSeekNetworkStorage.Text = "Vyhledávat síťové uložiště aktualizace aplikace"
        Me.tbpBasicSettings.Controls.AddRange(New System.Windows.Forms.Control() {Me.bttFindPictureFile, Me.txtPictureForSplashWindow, Me.lblPictureForSplashWindow, Me.grbGlobalKindOfVersionControl, Me.chkUpdateDataFile})
        '
        'tbpBasicSettings
        '
        Me.tbpBasicSettings.Location = New System.Drawing.Point(4, 22)
        Me.tbpBasicSettings.Name = "tbpBasicSettings"
        Me.tbpBasicSettings.Size = New System.Drawing.Size(456, 286)
        Me.tbpBasicSettings.Text = "Základní nastavení"
        '
        'chkUpdateDataFile
        '
        Me.chkUpdateDataFile.Location = New System.Drawing.Point(8, 16)
        Me.chkUpdateDataFile.Name = "chkUpdateDataFile"
        Me.chkUpdateDataFile.Size = New System.Drawing.Size(440, 16)
        Me.chkUpdateDataFile.TabIndex = 0
        Me.chkUpdateDataFile.Text = "Aktualizovat datový soubor"
        Me.grbGlobalKindOfVersionControl.Controls.AddRange(New System.Windows.Forms.Control() {Me.rbtModifyDate, Me.rbtCreateDate})
        '
        'grbGlobalKindOfVersionControl
        '
        Me.grbGlobalKindOfVersionControl.Location = New System.Drawing.Point(8, 40)
        Me.grbGlobalKindOfVersionControl.Name = "grbGlobalKindOfVersionControl"
        Me.grbGlobalKindOfVersionControl.Size = New System.Drawing.Size(440, 72)
        Me.grbGlobalKindOfVersionControl.TabIndex = 1
        Me.grbGlobalKindOfVersionControl.Text = "Globální způsob kontroly verze"
        '
        'rbtCreateDate
        '
        Me.rbtCreateDate.Location = New System.Drawing.Point(16, 20)
        Me.rbtCreateDate.Name = "rbtCreateDate"
        Me.rbtCreateDate.Size = New System.Drawing.Size(400, 16)
        Me.rbtCreateDate.TabIndex = 0
        Me.rbtCreateDate.Text = "Podle data vytvoření"
        '
        'rbtModifyDate
        '
        Me.rbtModifyDate.Location = New System.Drawing.Point(16, 44)
        Me.rbtModifyDate.Name = "rbtModifyDate"
        Me.rbtModifyDate.Size = New System.Drawing.Size(400, 16)
        Me.rbtModifyDate.TabIndex = 1
        Me.rbtModifyDate.Text = "Podle data modifikace"
        '
        'lblPictureForSplashWindow
        '
        Me.lblPictureForSplashWindow.Location = New System.Drawing.Point(8, 128)
        Me.lblPictureForSplashWindow.Name = "lblPictureForSplashWindow"
        Me.lblPictureForSplashWindow.Size = New System.Drawing.Size(440, 16)
        Me.lblPictureForSplashWindow.TabIndex = 2
        Me.lblPictureForSplashWindow.Text = "Obrázek úvodního okna:"
        '
        'txtPictureForSplashWindow
        '
        Me.txtPictureForSplashWindow.Location = New System.Drawing.Point(8, 144)
        Me.txtPictureForSplashWindow.Name = "txtPictureForSplashWindow"
        Me.txtPictureForSplashWindow.Size = New System.Drawing.Size(376, 20)
        Me.txtPictureForSplashWindow.TabIndex = 3
        Me.txtPictureForSplashWindow.Text = ""
        '
        'bttFindPictureFile
        '
        Me.bttFindPictureFile.Location = New System.Drawing.Point(392, 144)
        Me.bttFindPictureFile.Name = "bttFindPictureFile"
        Me.bttFindPictureFile.Size = New System.Drawing.Size(56, 20)
        Me.bttFindPictureFile.TabIndex = 4
        Me.bttFindPictureFile.Text = "Najít ..."
        Me.tlpShortHelp.SetToolTip(Me.bttFindPictureFile, "Vybrat obrázek úvodního okna")
        Me.tbpFileList.Controls.AddRange(New System.Windows.Forms.Control() {Me.grbUpdatingFiles, Me.chkUpdatingAllFiles})
        '
        'tbpFileList
        '
        Me.tbpFileList.Location = New System.Drawing.Point(4, 22)
        Me.tbpFileList.Name = "tbpFileList"
        Me.tbpFileList.Size = New System.Drawing.Size(456, 286)
        Me.tbpFileList.Text = "Seznam souborů"
        '
        'chkUpdatingAllFiles
        '
        Me.chkUpdatingAllFiles.Location = New System.Drawing.Point(8, 8)
        Me.chkUpdatingAllFiles.Name = "chkUpdatingAllFiles"
        Me.chkUpdatingAllFiles.Size = New System.Drawing.Size(440, 16)
        Me.chkUpdatingAllFiles.TabIndex = 0
        Me.chkUpdatingAllFiles.Text = "Aktualizovat všechny soubory v adresáři"
        Me.grbUpdatingFiles.Controls.AddRange(New System.Windows.Forms.Control() {Me.bttDeleteUpdatingFile, Me.bttSaveUpdatingFile, Me.bttNewUpdatingFile, Me.grbCopyToUpdatingFile, Me.rbtModifyDateUpdatingFile, Me.rbtCreateDateUpdatingFile, Me.lblUpdatingBy, Me.bttFindUpdatingFile, Me.txtUpdatingFile, Me.lblFile, Me.dgrFiles})
        '
        'grbUpdatingFiles
        '
        Me.grbUpdatingFiles.Location = New System.Drawing.Point(8, 28)
        Me.grbUpdatingFiles.Name = "grbUpdatingFiles"
        Me.grbUpdatingFiles.Size = New System.Drawing.Size(440, 252)
        Me.grbUpdatingFiles.TabIndex = 1
        Me.grbUpdatingFiles.Text = "Soubory určené k aktualizaci"
        '
        'dgrFiles
        '
        Me.dgrFiles.CaptionVisible = False
        Me.dgrFiles.DataMember = ""
        Me.dgrFiles.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgrFiles.ReadOnly = True
        Me.dgrFiles.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.dgsFiles})
        Me.dgrFiles.Location = New System.Drawing.Point(8, 16)
        Me.dgrFiles.Name = "dgrFiles"
        Me.dgrFiles.Size = New System.Drawing.Size(424, 100)
        Me.dgrFiles.TabIndex = 0
        '
        'dgsFiles
        '
        Me.dgsFiles.DataGrid = Me.dgrFiles
        Me.dgsFiles.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.dgcFile, Me.dgbCopyDirectory, Me.dgcCopyToGAC, Me.dgcCreateDate, Me.dgcModifyDate})
        Me.dgsFiles.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgsFiles.MappingName = "UpdatingFiles"
        Me.dgsFiles.ReadOnly = True
        '
        'dgcFile
        '
        Me.dgcFile.Format = ""
        Me.dgcFile.HeaderText = "Soubor"
        Me.dgcFile.MappingName = "FileName"
        Me.dgcFile.ReadOnly = True
        Me.dgcFile.Width = 160
        '
        'dgbCopyDirectory
        '
        Me.dgbCopyDirectory.AllowNull = False
        Me.dgbCopyDirectory.HeaderText = "Do adresáře"
        Me.dgbCopyDirectory.MappingName = "CopyToDirectory"
        Me.dgbCopyDirectory.ReadOnly = True
        Me.dgbCopyDirectory.Width = 64
        '
        'dgcCopyToGAC
        '
        Me.dgcCopyToGAC.AllowNull = False
        Me.dgcCopyToGAC.HeaderText = "Do GAC"
        Me.dgcCopyToGAC.MappingName = "CopyToGAC"
        Me.dgcCopyToGAC.ReadOnly = True
        Me.dgcCopyToGAC.Width = 56
        '
        'dgcCreateDate
        '
        Me.dgcCreateDate.AllowNull = False
        Me.dgcCreateDate.HeaderText = "Vytvoření"
        Me.dgcCreateDate.MappingName = "ActualizationByCreateDate"
        Me.dgcCreateDate.ReadOnly = True
        Me.dgcCreateDate.Width = 56
        '
        'dgcModifyDate
        '
        Me.dgcModifyDate.AllowNull = False
        Me.dgcModifyDate.HeaderText = "Modifikace"
        Me.dgcModifyDate.MappingName = "ActualizationByModifyDate"
        Me.dgcModifyDate.ReadOnly = True
        Me.dgcModifyDate.Width = 64
        '
        'lblFile
        '
        Me.lblFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblFile.Location = New System.Drawing.Point(8, 124)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(60, 20)
        Me.lblFile.TabIndex = 1
        Me.lblFile.Text = "Soubor:"
        '
        'txtUpdatingFile
        '
        Me.txtUpdatingFile.Location = New System.Drawing.Point(72, 124)
        Me.txtUpdatingFile.Name = "txtUpdatingFile"
        Me.txtUpdatingFile.Size = New System.Drawing.Size(296, 20)
        Me.txtUpdatingFile.TabIndex = 2
        Me.txtUpdatingFile.Text = ""
        '
        'bttFindUpdatingFile
        '
        Me.bttFindUpdatingFile.Location = New System.Drawing.Point(376, 124)
        Me.bttFindUpdatingFile.Name = "bttFindUpdatingFile"
        Me.bttFindUpdatingFile.Size = New System.Drawing.Size(56, 20)
        Me.bttFindUpdatingFile.TabIndex = 3
        Me.bttFindUpdatingFile.Text = "Najít ..."
        Me.tlpShortHelp.SetToolTip(Me.bttFindUpdatingFile, "Vybrat soubor určený k aktualizaci")
        '
        'lblUpdatingBy
        '
        Me.lblUpdatingBy.Location = New System.Drawing.Point(8, 152)
        Me.lblUpdatingBy.Name = "lblUpdatingBy"
        Me.lblUpdatingBy.Size = New System.Drawing.Size(208, 16)
        Me.lblUpdatingBy.TabIndex = 4
        Me.lblUpdatingBy.Text = "Aktualizovat podle:"
        '
        'rbtCreateDateUpdatingFile
        '
        Me.rbtCreateDateUpdatingFile.Location = New System.Drawing.Point(8, 170)
        Me.rbtCreateDateUpdatingFile.Name = "rbtCreateDateUpdatingFile"
        Me.rbtCreateDateUpdatingFile.Size = New System.Drawing.Size(208, 16)
        Me.rbtCreateDateUpdatingFile.TabIndex = 5
        Me.rbtCreateDateUpdatingFile.Text = "data vytvoření"
        '
        'rbtModifyDateUpdatingFile
        '
        Me.rbtModifyDateUpdatingFile.Location = New System.Drawing.Point(8, 190)
        Me.rbtModifyDateUpdatingFile.Name = "rbtModifyDateUpdatingFile"
        Me.rbtModifyDateUpdatingFile.Size = New System.Drawing.Size(208, 16)
        Me.rbtModifyDateUpdatingFile.TabIndex = 6
        Me.rbtModifyDateUpdatingFile.Text = "data modifikace"
        Me.grbCopyToUpdatingFile.Controls.AddRange(New System.Windows.Forms.Control() {Me.rbtGAC, Me.rbtDirectory})
        '
        'grbCopyToUpdatingFile
        '
        Me.grbCopyToUpdatingFile.Location = New System.Drawing.Point(224, 148)
        Me.grbCopyToUpdatingFile.Name = "grbCopyToUpdatingFile"
        Me.grbCopyToUpdatingFile.Size = New System.Drawing.Size(208, 64)
        Me.grbCopyToUpdatingFile.TabIndex = 7
        Me.grbCopyToUpdatingFile.Text = "Kopírovat do"
        '
        'rbtDirectory
        '
        Me.rbtDirectory.Location = New System.Drawing.Point(8, 18)
        Me.rbtDirectory.Name = "rbtDirectory"
        Me.rbtDirectory.Size = New System.Drawing.Size(192, 16)
        Me.rbtDirectory.TabIndex = 0
        Me.rbtDirectory.Text = "adresáře aplikace"
        '
        'rbtGAC
        '
        Me.rbtGAC.Location = New System.Drawing.Point(8, 40)
        Me.rbtGAC.Name = "rbtGAC"
        Me.rbtGAC.Size = New System.Drawing.Size(192, 16)
        Me.rbtGAC.TabIndex = 1
        Me.rbtGAC.Text = "GAC"
        '
        'bttNewUpdatingFile
        '
        Me.bttNewUpdatingFile.Location = New System.Drawing.Point(8, 220)
        Me.bttNewUpdatingFile.Name = "bttNewUpdatingFile"
        Me.bttNewUpdatingFile.Size = New System.Drawing.Size(96, 24)
        Me.bttNewUpdatingFile.TabIndex = 8
        Me.bttNewUpdatingFile.Text = "Nový soubor"
        '
        'bttSaveUpdatingFile
        '
        Me.bttSaveUpdatingFile.Location = New System.Drawing.Point(112, 220)
        Me.bttSaveUpdatingFile.Name = "bttSaveUpdatingFile"
        Me.bttSaveUpdatingFile.Size = New System.Drawing.Size(96, 24)
        Me.bttSaveUpdatingFile.TabIndex = 9
        Me.bttSaveUpdatingFile.Text = "Uložit soubor"
        '
        'bttDeleteUpdatingFile
        '
        Me.bttDeleteUpdatingFile.Location = New System.Drawing.Point(216, 220)
        Me.bttDeleteUpdatingFile.Name = "bttDeleteUpdatingFile"
        Me.bttDeleteUpdatingFile.Size = New System.Drawing.Size(96, 24)
        Me.bttDeleteUpdatingFile.TabIndex = 10
        Me.bttDeleteUpdatingFile.Text = "Smazat soubor"
        Me.tbpAlerts.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblNotRegistrationGAC, Me.txtNotRegistrationGAC, Me.lblNotFoundGAC, Me.txtNotFoundGAC, Me.lblNotCopyAlert, Me.txtNotCopyAlert, Me.lblNotFoundDirectoryAlert, Me.txtNotFoundDirectoryAlert, Me.lblNotFoundFileAlert, Me.txtNotFoundFileAlert, Me.lblStopActualizationAlert, Me.txtStopActualizationAlert})
        '
        'tbpAlerts
        '
        Me.tbpAlerts.Location = New System.Drawing.Point(4, 22)
        Me.tbpAlerts.Name = "tbpAlerts"
        Me.tbpAlerts.Size = New System.Drawing.Size(456, 286)
        Me.tbpAlerts.Text = "Hlášení"
        '
        'lblStopActualizationAlert
        '
        Me.lblStopActualizationAlert.Location = New System.Drawing.Point(8, 8)
        Me.lblStopActualizationAlert.Name = "lblStopActualizationAlert"
        Me.lblStopActualizationAlert.Size = New System.Drawing.Size(440, 16)
        Me.lblStopActualizationAlert.TabIndex = 0
        Me.lblStopActualizationAlert.Text = "Hlášení při vypnuté aktualizaci:"
        '
        'txtStopActualizationAlert
        '
        Me.txtStopActualizationAlert.Location = New System.Drawing.Point(8, 24)
        Me.txtStopActualizationAlert.Name = "txtStopActualizationAlert"
        Me.txtStopActualizationAlert.Size = New System.Drawing.Size(440, 20)
        Me.txtStopActualizationAlert.TabIndex = 1
        Me.txtStopActualizationAlert.Text = ""
        '
        'lblNotFoundFileAlert
        '
        Me.lblNotFoundFileAlert.Location = New System.Drawing.Point(8, 52)
        Me.lblNotFoundFileAlert.Name = "lblNotFoundFileAlert"
        Me.lblNotFoundFileAlert.Size = New System.Drawing.Size(440, 16)
        Me.lblNotFoundFileAlert.TabIndex = 2
        Me.lblNotFoundFileAlert.Text = "Hlášení při neexistenci souboru ({0} je jméno souboru):"
        '
        'txtNotFoundFileAlert
        '
        Me.txtNotFoundFileAlert.Location = New System.Drawing.Point(8, 68)
        Me.txtNotFoundFileAlert.Name = "txtNotFoundFileAlert"
        Me.txtNotFoundFileAlert.Size = New System.Drawing.Size(440, 20)
        Me.txtNotFoundFileAlert.TabIndex = 3
        Me.txtNotFoundFileAlert.Text = ""
        '
        'lblNotFoundDirectoryAlert
        '
        Me.lblNotFoundDirectoryAlert.Location = New System.Drawing.Point(8, 96)
        Me.lblNotFoundDirectoryAlert.Name = "lblNotFoundDirectoryAlert"
        Me.lblNotFoundDirectoryAlert.Size = New System.Drawing.Size(440, 16)
        Me.lblNotFoundDirectoryAlert.TabIndex = 4
        Me.lblNotFoundDirectoryAlert.Text = "Hlášení při neexistenci adresáře ({0} je jméno adresáře):"
        '
        'txtNotFoundDirectoryAlert
        '
        Me.txtNotFoundDirectoryAlert.Location = New System.Drawing.Point(8, 112)
        Me.txtNotFoundDirectoryAlert.Name = "txtNotFoundDirectoryAlert"
        Me.txtNotFoundDirectoryAlert.Size = New System.Drawing.Size(440, 20)
        Me.txtNotFoundDirectoryAlert.TabIndex = 5
        Me.txtNotFoundDirectoryAlert.Text = ""
        '
        'lblNotCopyAlert
        '
        Me.lblNotCopyAlert.Location = New System.Drawing.Point(8, 140)
        Me.lblNotCopyAlert.Name = "lblNotCopyAlert"
        Me.lblNotCopyAlert.Size = New System.Drawing.Size(440, 16)
        Me.lblNotCopyAlert.TabIndex = 6
        Me.lblNotCopyAlert.Text = "Hlášení při chybě kopírování ({0} je jméno souboru):"
        '
        'txtNotCopyAlert
        '
        Me.txtNotCopyAlert.Location = New System.Drawing.Point(8, 156)
        Me.txtNotCopyAlert.Name = "txtNotCopyAlert"
        Me.txtNotCopyAlert.Size = New System.Drawing.Size(440, 20)
        Me.txtNotCopyAlert.TabIndex = 7
        Me.txtNotCopyAlert.Text = ""
        '
        'lblNotFoundGAC
        '
        Me.lblNotFoundGAC.Location = New System.Drawing.Point(8, 184)
        Me.lblNotFoundGAC.Name = "lblNotFoundGAC"
        Me.lblNotFoundGAC.Size = New System.Drawing.Size(440, 16)
        Me.lblNotFoundGAC.TabIndex = 8
        Me.lblNotFoundGAC.Text = "Hlášení při nenalezení GAC:"
        '
        'txtNotFoundGAC
        '
        Me.txtNotFoundGAC.Location = New System.Drawing.Point(8, 200)
        Me.txtNotFoundGAC.Name = "txtNotFoundGAC"
        Me.txtNotFoundGAC.Size = New System.Drawing.Size(440, 20)
        Me.txtNotFoundGAC.TabIndex = 9
        Me.txtNotFoundGAC.Text = ""
        '
        'lblNotRegistrationGAC
        '
        Me.lblNotRegistrationGAC.Location = New System.Drawing.Point(8, 228)
        Me.lblNotRegistrationGAC.Name = "lblNotRegistrationGAC"
        Me.lblNotRegistrationGAC.Size = New System.Drawing.Size(440, 16)
        Me.lblNotRegistrationGAC.TabIndex = 10
        Me.lblNotRegistrationGAC.Text = "Hlášení při chybě registrace do GAC ({0} je jméno souboru):"
        '
        'txtNotRegistrationGAC
        '
        Me.txtNotRegistrationGAC.Location = New System.Drawing.Point(8, 244)
        Me.txtNotRegistrationGAC.Name = "txtNotRegistrationGAC"
        Me.txtNotRegistrationGAC.Size = New System.Drawing.Size(440, 20)
        Me.txtNotRegistrationGAC.TabIndex = 11
        Me.txtNotRegistrationGAC.Text = ""
        Me.tbpAssembly.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtCommandlineArguments, Me.lblCommandlineArguments, Me.chkUseCommandlineArguments, Me.txtClassName, Me.lblClassName, Me.bttAssemblyFind, Me.txtAssemblyName, Me.lblAssemblyName, Me.grbKindOfStartAssembly})
        '
        'tbpAssembly
        '
        Me.tbpAssembly.Location = New System.Drawing.Point(4, 22)
        Me.tbpAssembly.Name = "tbpAssembly"
        Me.tbpAssembly.Size = New System.Drawing.Size(456, 286)
        Me.tbpAssembly.Text = "Spouštěná assembly"
        Me.grbKindOfStartAssembly.Controls.AddRange(New System.Windows.Forms.Control() {Me.rbtDLLAssembly, Me.rbtEXEAssembly})
        '
        'grbKindOfStartAssembly
        '
        Me.grbKindOfStartAssembly.Location = New System.Drawing.Point(8, 8)
        Me.grbKindOfStartAssembly.Name = "grbKindOfStartAssembly"
        Me.grbKindOfStartAssembly.Size = New System.Drawing.Size(440, 64)
        Me.grbKindOfStartAssembly.TabIndex = 0
        Me.grbKindOfStartAssembly.Text = "Typ spouštěné assembly"
        '
        'rbtEXEAssembly
        '
        Me.rbtEXEAssembly.Location = New System.Drawing.Point(16, 18)
        Me.rbtEXEAssembly.Name = "rbtEXEAssembly"
        Me.rbtEXEAssembly.Size = New System.Drawing.Size(400, 16)
        Me.rbtEXEAssembly.TabIndex = 0
        Me.rbtEXEAssembly.Text = "Aplikace (EXE)"
        '
        'rbtDLLAssembly
        '
        Me.rbtDLLAssembly.Location = New System.Drawing.Point(16, 40)
        Me.rbtDLLAssembly.Name = "rbtDLLAssembly"
        Me.rbtDLLAssembly.Size = New System.Drawing.Size(400, 16)
        Me.rbtDLLAssembly.TabIndex = 1
        Me.rbtDLLAssembly.Text = "Knihovna (DLL)"
        '
        'lblAssemblyName
        '
        Me.lblAssemblyName.Location = New System.Drawing.Point(8, 80)
        Me.lblAssemblyName.Name = "lblAssemblyName"
        Me.lblAssemblyName.Size = New System.Drawing.Size(440, 16)
        Me.lblAssemblyName.TabIndex = 1
        Me.lblAssemblyName.Text = "Spouštěná assembly (relativně k adresáři programu):"
        '
        'txtAssemblyName
        '
        Me.txtAssemblyName.Location = New System.Drawing.Point(8, 96)
        Me.txtAssemblyName.Name = "txtAssemblyName"
        Me.txtAssemblyName.Size = New System.Drawing.Size(376, 20)
        Me.txtAssemblyName.TabIndex = 2
        Me.txtAssemblyName.Text = ""
        '
        'bttAssemblyFind
        '
        Me.bttAssemblyFind.Location = New System.Drawing.Point(392, 96)
        Me.bttAssemblyFind.Name = "bttAssemblyFind"
        Me.bttAssemblyFind.Size = New System.Drawing.Size(56, 20)
        Me.bttAssemblyFind.TabIndex = 3
        Me.bttAssemblyFind.Text = "Najít ..."
        Me.tlpShortHelp.SetToolTip(Me.bttAssemblyFind, "Vybrat spouštěnou assembly")
        '
        'lblClassName
        '
        Me.lblClassName.Location = New System.Drawing.Point(8, 124)
        Me.lblClassName.Name = "lblClassName"
        Me.lblClassName.Size = New System.Drawing.Size(440, 16)
        Me.lblClassName.TabIndex = 4
        Me.lblClassName.Text = "Startovací třída (jen pro knihovnu DLL):"
        '
        'txtClassName
        '
        Me.txtClassName.Location = New System.Drawing.Point(8, 140)
        Me.txtClassName.Name = "txtClassName"
        Me.txtClassName.Size = New System.Drawing.Size(440, 20)
        Me.txtClassName.TabIndex = 5
        Me.txtClassName.Text = ""
        '
        'chkUseCommandlineArguments
        '
        Me.chkUseCommandlineArguments.Location = New System.Drawing.Point(8, 172)
        Me.chkUseCommandlineArguments.Name = "chkUseCommandlineArguments"
        Me.chkUseCommandlineArguments.Size = New System.Drawing.Size(440, 16)
        Me.chkUseCommandlineArguments.TabIndex = 6
        Me.chkUseCommandlineArguments.Text = "Předávat spouštěné assembly argumenty příkazové řádky"
        '
        'lblCommandlineArguments
        '
        Me.lblCommandlineArguments.Location = New System.Drawing.Point(8, 196)
        Me.lblCommandlineArguments.Name = "lblCommandlineArguments"
        Me.lblCommandlineArguments.Size = New System.Drawing.Size(440, 16)
        Me.lblCommandlineArguments.TabIndex = 7
        Me.lblCommandlineArguments.Text = "Parametry spouštěné assembly:"
        '
        'txtCommandlineArguments
        '
        Me.txtCommandlineArguments.Location = New System.Drawing.Point(8, 212)
        Me.txtCommandlineArguments.Name = "txtCommandlineArguments"
        Me.txtCommandlineArguments.Size = New System.Drawing.Size(440, 20)
        Me.txtCommandlineArguments.TabIndex = 8
        Me.txtCommandlineArguments.Text = ""
        '
        'bttOk
        '
        Me.bttOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bttOk.Location = New System.Drawing.Point(8, 328)
        Me.bttOk.Name = "bttOk"
        Me.bttOk.Size = New System.Drawing.Size(72, 24)
        Me.bttOk.TabIndex = 1
        Me.bttOk.Text = "OK"
        '
        'bttSave
        '
        Me.bttSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bttSave.Location = New System.Drawing.Point(86, 328)
        Me.bttSave.Name = "bttSave"
        Me.bttSave.Size = New System.Drawing.Size(72, 24)
        Me.bttSave.TabIndex = 2
        Me.bttSave.Text = "Uložit"
        '
        'bttClose
        '
        Me.bttClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bttClose.Location = New System.Drawing.Point(164, 328)
        Me.bttClose.Name = "bttClose"
        Me.bttClose.Size = New System.Drawing.Size(72, 24)
        Me.bttClose.TabIndex = 3
        Me.bttClose.Text = "Zavřít"
        '
        'bttAbout
        '
        Me.bttAbout.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bttAbout.Location = New System.Drawing.Point(242, 328)
        Me.bttAbout.Name = "bttAbout"
        Me.bttAbout.Size = New System.Drawing.Size(72, 24)
        Me.bttAbout.TabIndex = 4
        Me.bttAbout.Text = "O programu"
        '
        'bttHelpContent
        '
        Me.bttHelpContent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bttHelpContent.Location = New System.Drawing.Point(320, 328)
        Me.bttHelpContent.Name = "bttHelpContent"
        Me.bttHelpContent.Size = New System.Drawing.Size(72, 24)
        Me.bttHelpContent.TabIndex = 5
        Me.bttHelpContent.Text = "Nápověda"
        '
        'bttHelpIndex
        '
        Me.bttHelpIndex.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bttHelpIndex.Location = New System.Drawing.Point(398, 328)
        Me.bttHelpIndex.Name = "bttHelpIndex"
        Me.bttHelpIndex.Size = New System.Drawing.Size(72, 24)
        Me.bttHelpIndex.TabIndex = 6
        Me.bttHelpIndex.Text = "Rejstřík"
        '
        'stbInfo
        '
        Me.stbInfo.Location = New System.Drawing.Point(0, 362)
        Me.stbInfo.Name = "stbInfo"
        Me.stbInfo.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpFile})
        Me.stbInfo.ShowPanels = True
        Me.stbInfo.Size = New System.Drawing.Size(480, 22)
        Me.stbInfo.TabIndex = 7
        '
        'sbpFile
        '
        Me.sbpFile.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.sbpFile.Name = "sbpFile"
        '
        'hlpApplication
        '
        Me.hlpApplication.HelpNamespace = "SDA.chm"
        '
        'DataConfigurationForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(480, 384)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.stbInfo, Me.bttHelpIndex, Me.bttHelpContent, Me.bttAbout, Me.bttClose, Me.bttSave, Me.bttOk, Me.tbcConfiguration})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.hlpApplication.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.hlpApplication.SetShowHelp(Me, True)
        Me.MaximizeBox = False
        Me.Name = "DataConfigurationForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Konfigurace datového a konfiguračního souboru - demo verze"
        CType(Me.dgrFiles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcConfiguration.ResumeLayout(False)
        Me.tbpFiles.ResumeLayout(False)
        Me.tbpConfigurationFile.ResumeLayout(False)
        Me.tbpBasicSettings.ResumeLayout(False)
        Me.grbGlobalKindOfVersionControl.ResumeLayout(False)
        Me.tbpFileList.ResumeLayout(False)
        Me.grbUpdatingFiles.ResumeLayout(False)
        Me.grbCopyToUpdatingFile.ResumeLayout(False)
        Me.tbpAlerts.ResumeLayout(False)
        Me.tbpAssembly.ResumeLayout(False)
        Me.grbKindOfStartAssembly.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


    Friend WithEvents txtNotFoundFileAlert As System.Windows.Forms.TextBox
    Friend WithEvents lblNotFoundFileAlert As System.Windows.Forms.Label
    Friend WithEvents lblNotFoundDirectoryAlert As System.Windows.Forms.Label
    Friend WithEvents txtNotFoundDirectoryAlert As System.Windows.Forms.TextBox
    Friend WithEvents bttFindDataFile As System.Windows.Forms.Button
    Friend WithEvents lblNotCopyAlert As System.Windows.Forms.Label
    Friend WithEvents txtNotCopyAlert As System.Windows.Forms.TextBox
    Friend WithEvents txtStopActualizationAlert As System.Windows.Forms.TextBox
    Friend WithEvents lblNotFoundGAC As System.Windows.Forms.Label
    Friend WithEvents txtNotFoundGAC As System.Windows.Forms.TextBox
    Friend WithEvents lblNotRegistrationGAC As System.Windows.Forms.Label
    Friend WithEvents txtNotRegistrationGAC As System.Windows.Forms.TextBox
    Friend WithEvents lblPictureForSplashWindow As System.Windows.Forms.Label
    Friend WithEvents lblStopActualizationAlert As System.Windows.Forms.Label
    Friend WithEvents txtPictureForSplashWindow As System.Windows.Forms.TextBox
    Friend WithEvents bttFindPictureFile As System.Windows.Forms.Button
    Friend WithEvents grbKindOfStartAssembly As System.Windows.Forms.GroupBox
    Friend WithEvents rbtEXEAssembly As System.Windows.Forms.RadioButton
    Friend WithEvents dgcCopyToGAC As System.Windows.Forms.DataGridBoolColumn
    Friend WithEvents rbtDLLAssembly As System.Windows.Forms.RadioButton
    Friend WithEvents lblAssemblyName As System.Windows.Forms.Label
    Friend WithEvents bttNewDataFile As System.Windows.Forms.Button
    Friend WithEvents txtAssemblyName As System.Windows.Forms.TextBox
    Friend WithEvents bttAssemblyFind As System.Windows.Forms.Button
    Friend WithEvents dgbCopyDirectory As System.Windows.Forms.DataGridBoolColumn
    Friend WithEvents lblClassName As System.Windows.Forms.Label
    Friend WithEvents txtClassName As System.Windows.Forms.TextBox
    Friend WithEvents grbCopyToUpdatingFile As System.Windows.Forms.GroupBox
    Friend WithEvents chkUpdatingAllFiles As System.Windows.Forms.CheckBox
    Friend WithEvents chkUseCommandlineArguments As System.Windows.Forms.CheckBox
    Friend WithEvents dgcModifyDate As System.Windows.Forms.DataGridBoolColumn
    Friend WithEvents lblCommandlineArguments As System.Windows.Forms.Label
    Friend WithEvents txtCommandlineArguments As System.Windows.Forms.TextBox
    Friend WithEvents ofdOpenFile As System.Windows.Forms.OpenFileDialog
    Private WithEvents sfdNewFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents dgcCreateDate As System.Windows.Forms.DataGridBoolColumn
    Friend WithEvents bttHelpContent As System.Windows.Forms.Button
    Friend WithEvents bttHelpIndex As System.Windows.Forms.Button
    Friend WithEvents tlpShortHelp As System.Windows.Forms.ToolTip
    Friend WithEvents bttAbout As System.Windows.Forms.Button
    Friend WithEvents dgcFile As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents txtDataFile As System.Windows.Forms.TextBox
    Friend WithEvents lblNetworkStoragePath As System.Windows.Forms.Label
    Friend WithEvents txtNetworkStorage As System.Windows.Forms.TextBox
    Friend WithEvents lblDataFile As System.Windows.Forms.Label
    Friend WithEvents bttSave As System.Windows.Forms.Button
    Friend WithEvents bttClose As System.Windows.Forms.Button
    Friend WithEvents bttFindConfigurationFile As System.Windows.Forms.Button
    Friend WithEvents dgsFiles As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents rbtGAC As System.Windows.Forms.RadioButton
    Friend WithEvents rbtDirectory As System.Windows.Forms.RadioButton
    Friend WithEvents dgrFiles As System.Windows.Forms.DataGrid
    Friend WithEvents bttNewConfigurationFile As System.Windows.Forms.Button
    Friend WithEvents bttDeleteUpdatingFile As System.Windows.Forms.Button
    Friend WithEvents bttSaveUpdatingFile As System.Windows.Forms.Button
    Friend WithEvents bttNewUpdatingFile As System.Windows.Forms.Button
    Friend WithEvents txtConfigurationFile As System.Windows.Forms.TextBox
    Friend WithEvents rbtModifyDateUpdatingFile As System.Windows.Forms.RadioButton
    Friend WithEvents rbtCreateDateUpdatingFile As System.Windows.Forms.RadioButton
    Friend WithEvents lblUpdatingBy As System.Windows.Forms.Label
    Friend WithEvents lblConfigurationFile As System.Windows.Forms.Label
    Friend WithEvents bttFindUpdatingFile As System.Windows.Forms.Button
    Friend WithEvents txtUpdatingFile As System.Windows.Forms.TextBox
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents sbpFile As System.Windows.Forms.StatusBarPanel
    Friend WithEvents grbUpdatingFiles As System.Windows.Forms.GroupBox
    Friend WithEvents rbtModifyDate As System.Windows.Forms.RadioButton
    Friend WithEvents rbtCreateDate As System.Windows.Forms.RadioButton
    Friend WithEvents stbInfo As System.Windows.Forms.StatusBar
    Friend WithEvents grbGlobalKindOfVersionControl As System.Windows.Forms.GroupBox
    Friend WithEvents chkUpdateDataFile As System.Windows.Forms.CheckBox
    Friend WithEvents bttOk As System.Windows.Forms.Button
    Friend WithEvents chkSeekNetworkStorage As System.Windows.Forms.CheckBox
    Friend WithEvents hlpApplication As System.Windows.Forms.HelpProvider
    Friend WithEvents btnFindNetworkStoragePath As System.Windows.Forms.Button
    Friend WithEvents tbcConfiguration As System.Windows.Forms.TabControl
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents tbpFiles As System.Windows.Forms.TabPage
    Friend WithEvents tbpConfigurationFile As System.Windows.Forms.TabPage
    Friend WithEvents tbpBasicSettings As System.Windows.Forms.TabPage
    Friend WithEvents tbpAssembly As System.Windows.Forms.TabPage
    Friend WithEvents tbpFileList As System.Windows.Forms.TabPage
    Friend WithEvents tbpAlerts As System.Windows.Forms.TabPage
End Class
