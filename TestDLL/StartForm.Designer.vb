Partial Public Class StartForm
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
        Me.lblParameterLabel = New System.Windows.Forms.Label()
        Me.txtParameters = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblDirectory = New System.Windows.Forms.Label()
        Me.txtDirectory = New System.Windows.Forms.TextBox()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblParameterLabel
        '
        Me.lblParameterLabel.Location = New System.Drawing.Point(16, 8)
        Me.lblParameterLabel.Name = "lblParameterLabel"
        Me.lblParameterLabel.Size = New System.Drawing.Size(256, 16)
        Me.lblParameterLabel.TabIndex = 0
        Me.lblParameterLabel.Text = "Předané parametry:"
        '
        'txtParameters
        '
        Me.txtParameters.Location = New System.Drawing.Point(16, 24)
        Me.txtParameters.Multiline = True
        Me.txtParameters.Name = "txtParameters"
        Me.txtParameters.ReadOnly = True
        Me.txtParameters.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtParameters.Size = New System.Drawing.Size(264, 48)
        Me.txtParameters.TabIndex = 1
        Me.txtParameters.Text = ""
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(104, 136)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 24)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "Zavřít"
        '
        'lblDirectory
        '
        Me.lblDirectory.Location = New System.Drawing.Point(16, 80)
        Me.lblDirectory.Name = "lblDirectory"
        Me.lblDirectory.Size = New System.Drawing.Size(264, 16)
        Me.lblDirectory.TabIndex = 2
        Me.lblDirectory.Text = "Vybraný adresář:"
        '
        'txtDirectory
        '
        Me.txtDirectory.Location = New System.Drawing.Point(16, 96)
        Me.txtDirectory.Name = "txtDirectory"
        Me.txtDirectory.Size = New System.Drawing.Size(208, 20)
        Me.txtDirectory.TabIndex = 3
        Me.txtDirectory.Text = ""
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(232, 96)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(48, 20)
        Me.btnSelect.TabIndex = 4
        Me.btnSelect.Text = "Vybrat"
        '
        'StartForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(292, 175)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnSelect, Me.txtDirectory, Me.lblDirectory, Me.btnClose, Me.txtParameters, Me.lblParameterLabel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "StartForm"
        Me.Text = "Testovací formulář"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents lblParameterLabel As System.Windows.Forms.Label
    Friend WithEvents txtParameters As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblDirectory As System.Windows.Forms.Label
    Friend WithEvents txtDirectory As System.Windows.Forms.TextBox

End Class
