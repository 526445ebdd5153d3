Imports RenbeRia

Public Interface IStart
    Sub Start()
    Sub Start(ByVal ParameterString As String)
End Interface

''' <summary>
''' Class for parameters from DLL
''' </summary>
''' <remarks>
''' Class implements IStart interface used by DLL loader
''' </remarks>
Public Class TestStartClass
    Implements IStart
    Public Sub Start() Implements IStart.Start
        ' Without parameters the form opens with an empty parameters box.
        Start(String.Empty)
    End Sub
    Public Sub Start(ByVal ParametersString As String) Implements IStart.Start
        Dim formStart As StartForm

        formStart = New StartForm()
        formStart.txtParameters.Text = ParametersString
        formStart.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here once
        ' the dialog returns.
        formStart.Dispose()
        formStart = Nothing
    End Sub
End Class

''' <summary>
''' Test form
''' </summary>
''' <remarks>
''' Form for displaying parameters and test of directory selecting dialog
''' </remarks>
Partial Public Class StartForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        Dim dirSelect As New Directory.SelectFolder()

        With dirSelect
            .Title = "Výběr adresáře"
            .Owner = Me
            .FolderName = txtDirectory.Text
            ' On any result other than OK the text box keeps its previous path.
            If .ShowSelectFolder() = Windows.Forms.DialogResult.OK Then
                txtDirectory.Text = .FolderName
            End If
        End With
        dirSelect = Nothing
    End Sub

End Class
