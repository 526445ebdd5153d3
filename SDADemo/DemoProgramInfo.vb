Option Strict On
Option Explicit On 

Imports System.Diagnostics

''' <summary>
''' Information form for demo version.
''' </summary>
''' <remarks>Informační Form pro demo verzi.
''' </remarks>
Public Class DemoProgramInfo

#Region " Constructors "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        lnlWeb.Links.Add(0, lnlWeb.Text.Length, "www.renberia.example")

    End Sub

#End Region

#Region " Event's methods "

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub lnlWeb_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnlWeb.LinkClicked
        Process.Start(CType(e.Link.LinkData, String))
    End Sub

#End Region

End Class
