Option Strict On
Option Explicit On

Module StartProgram

    ''' <summary>
    ''' Windows Forms dialogs need a single-threaded apartment on the startup thread.
    ''' </summary>
    <STAThread()> _
    Public Sub Main()
        Dim frmDemoProgramInfo As DemoProgramInfo
        Dim frmData As DataConfigurationForm

        frmDemoProgramInfo = New DemoProgramInfo
        ' ShowDialog blocks until this form closes, so the data form opens only afterwards; a
        ' closed modal form is not disposed automatically.
        frmDemoProgramInfo.ShowDialog()
        frmDemoProgramInfo.Dispose()
        frmDemoProgramInfo = Nothing

        frmData = New DataConfigurationForm
        frmData.ShowDialog()
        frmData.Dispose()
        frmData = Nothing
    End Sub

End Module
