Imports System.ComponentModel

Partial Class ConfigurationForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents bttClose As System.Windows.Forms.Button
    Friend WithEvents lblNetworkStoragePath As System.Windows.Forms.Label
    Friend WithEvents bttSave As System.Windows.Forms.Button
    Friend WithEvents txtNetworkStorage As System.Windows.Forms.TextBox
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents chkSeek As System.Windows.Forms.CheckBox

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        oConfigFile = Nothing
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblNetworkStoragePath = New System.Windows.Forms.Label
        Me.txtNetworkStorage = New System.Windows.Forms.TextBox
        Me.btnFind = New System.Windows.Forms.Button
        Me.chkSeek = New System.Windows.Forms.CheckBox
        Me.bttSave = New System.Windows.Forms.Button
        Me.bttClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblNetworkStoragePath
        '
        Me.lblNetworkStoragePath.Location = New System.Drawing.Point(16, 8)
        Me.lblNetworkStoragePath.Name = "lblNetworkStoragePath"
        Me.lblNetworkStoragePath.Size = New System.Drawing.Size(232, 16)
        Me.lblNetworkStoragePath.TabIndex = 0
        Me.lblNetworkStoragePath.Text = "Cesta k síťovému uložišti aktualizace aplikace:"
        '
        'txtNetworkStorage
        '
        Me.txtNetworkStorage.Location = New System.Drawing.Point(16, 24)
        Me.txtNetworkStorage.Name = "txtNetworkStorage"
        Me.txtNetworkStorage.Size = New System.Drawing.Size(352, 20)
        Me.txtNetworkStorage.TabIndex = 1
        Me.txtNetworkStorage.Text = ""
        '
        'btnFind
        '
        Me.btnFind.Location = New System.Drawing.Point(376, 24)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(48, 20)
        Me.btnFind.TabIndex = 2
        Me.btnFind.Text = "Najít ..."
        '
        'chkSeek
        '
        Me.chkSeek.Location = New System.Drawing.Point(16, 56)
        Me.chkSeek.Name = "chkSeek"
        Me.chkSeek.Size = New System.Drawing.Size(352, 16)
        Me.chkSeek.TabIndex = 3
        Me.chkSeek.Text = "Vyhledávat síťové uložiště aktualizace aplikace"
        '
        'bttSave
        '
        Me.bttSave.Location = New System.Drawing.Point(96, 88)
        Me.bttSave.Name = "bttSave"
        Me.bttSave.Size = New System.Drawing.Size(72, 24)
        Me.bttSave.TabIndex = 4
        Me.bttSave.Text = "Uložit"
        '
        'bttClose
        '
        Me.bttClose.Location = New System.Drawing.Point(264, 88)
        Me.bttClose.Name = "bttClose"
        Me.bttClose.Size = New System.Drawing.Size(72, 24)
        Me.bttClose.TabIndex = 5
        Me.bttClose.Text = "Zavřít"
        '
        'ConfigurationForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(442, 119)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.bttClose, Me.bttSave, Me.chkSeek, Me.btnFind, Me.txtNetworkStorage, Me.lblNetworkStoragePath})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ConfigurationForm"
        Me.Text = "Konfigurace spuštění aplikace - demo verze"
        Me.ResumeLayout(False)

    End Sub

End Class
