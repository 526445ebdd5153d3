Partial Class Drivers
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
        Me.cboMain = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'cboMain
        '
        Me.cboMain.Anchor = ((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.cboMain.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMain.Name = "cboMain"
        Me.cboMain.Size = New System.Drawing.Size(104, 21)
        Me.cboMain.TabIndex = 0
        '
        'Drivers
        '
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cboMain})
        Me.Name = "Drivers"
        Me.Size = New System.Drawing.Size(104, 21)
        Me.ResumeLayout(False)

    End Sub

    '* Object component
    Friend WithEvents cboMain As System.Windows.Forms.ComboBox

End Class
