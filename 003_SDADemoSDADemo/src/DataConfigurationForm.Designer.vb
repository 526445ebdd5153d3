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
