Imports System.ComponentModel

Partial Public Class DemoProgramInfo
    Inherits System.Windows.Forms.Form

    'Hlavni promenne

    Friend WithEvents lnlWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents lblDemoInfo As System.Windows.Forms.Label
    'Promenne child controlu
    Private components As IContainer

    'Destruktory

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If (Not (components Is Nothing)) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form Designer code

    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblInfo = New System.Windows.Forms.Label
        Me.lnlWeb = New System.Windows.Forms.LinkLabel
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblDemoInfo = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblInfo
        '
        Me.lblInfo.Location = New System.Drawing.Point(16, 8)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(264, 88)
        Me.lblInfo.TabIndex = 0
        Me.lblInfo.Text = "Toto je demo verze Spouštěcího programu. Je určena k seznámení se systémem a k je" & _
            "ho vyzkoušení. Není možné ji používat ke komerčním účelům (viz. licenční podmínk" & _
            "y). Pokud jste zakoupili aplikaci s tímto programem, okamžitě to ohlaste na níže" & _
            " uvedeném webu. Ostrou verzi si můžete objednat na webu:"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lnlWeb
        '
        Me.lnlWeb.Location = New System.Drawing.Point(16, 104)
        Me.lnlWeb.Name = "lnlWeb"
        Me.lnlWeb.Size = New System.Drawing.Size(264, 16)
        Me.lnlWeb.TabIndex = 1
        Me.lnlWeb.TabStop = True
        Me.lnlWeb.Text = "www.demo-vendor.example"
        Me.lnlWeb.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(104, 128)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 24)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Zavřít"
        '
        'lblDemoInfo
        '
        Me.lblDemoInfo.Location = New System.Drawing.Point(16, 160)
        Me.lblDemoInfo.Name = "lblDemoInfo"
        Me.lblDemoInfo.Size = New System.Drawing.Size(264, 16)
        Me.lblDemoInfo.TabIndex = 3
        Me.lblDemoInfo.Text = "(Toto okno není součástí ostré verze programu.)"
        Me.lblDemoInfo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DemoProgramInfo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(292, 186)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblDemoInfo, Me.btnClose, Me.lnlWeb, Me.lblInfo})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "DemoProgramInfo"
        Me.Text = "Informace k demo verzi"
        Me.ResumeLayout(False)

    End Sub

End Class
