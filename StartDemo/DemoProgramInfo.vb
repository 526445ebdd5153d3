''' <summary>
''' Třída pro okno informující o tom že se jedná o demo verzi programu.
''' </summary>
Partial Public Class DemoProgramInfo

    'Konstruktory

    ''' <summary>
    ''' Kontruktor
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'This call is needed for the Windows Form Designer.
        InitializeComponent()
        'Add webiste link
        lnlWeb.Links.Add(0, lnlWeb.Text.Length, "www.demo-vendor.example")
    End Sub

    'VB vytvorene

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    'Viewport Code: Web

    Private Sub lnlWeb_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnlWeb.LinkClicked
        Diagnostics.Process.Start(e.Link.LinkData)
    End Sub

End Class
