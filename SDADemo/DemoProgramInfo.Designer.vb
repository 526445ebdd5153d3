Option Strict On
Option Explicit On 

Partial Class DemoProgramInfo
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents lnlWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents lblDemoInfo As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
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
        Me.lblInfo.Size = New System.Drawing.Size(264, 80)
        Me.lblInfo.TabIndex = 0
        Me.lblInfo.Text = "Toto je demo verze programu Konfigurace datového a konfiguračního souboru. Je urče" & _
        "na k seznámení se systémem a k jeho vyzkoušení. Není možné ji používat ke komerč" & _
        "ním účelům (viz. licenční podmínky). Ostrou verzi si můžete objednat na webu:"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lnlWeb
        '
        Me.lnlWeb.Location = New System.Drawing.Point(16, 88)
        Me.lnlWeb.Name = "lnlWeb"
        Me.lnlWeb.Size = New System.Drawing.Size(264, 16)
        Me.lnlWeb.TabIndex = 1
        Me.lnlWeb.TabStop = True
        Me.lnlWeb.Text = "www.renberia.example"
        Me.lnlWeb.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(104, 112)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 24)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Zavřít"
        '
        'lblDemoInfo
        '
        Me.lblDemoInfo.Location = New System.Drawing.Point(16, 144)
        Me.lblDemoInfo.Name = "lblDemoInfo"
        Me.lblDemoInfo.Size = New System.Drawing.Size(264, 16)
        Me.lblDemoInfo.TabIndex = 3
        Me.lblDemoInfo.Text = "(Toto okno není součástí ostré verze programu.)"
        Me.lblDemoInfo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DemoProgramInfo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(292, 170)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblDemoInfo, Me.btnClose, Me.lnlWeb, Me.lblInfo})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "DemoProgramInfo"
        Me.Text = "Informace k demo verzi"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
