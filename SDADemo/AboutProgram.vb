' Shows an about dialog. The constructor points the help component at a help file in the startup
' directory and fills the licence box from a licence file kept there, falling back to a built-in
' shortened licence text when that file is absent. It also shows the product version and turns the
' whole creator label into a link, which the click handler opens through the shell.
Imports System.Windows.Forms
Imports System.IO

Partial Public Class AboutProgram
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        hlpApplication.HelpNamespace = Application.StartupPath & "\" & cstrHelpFile

        ' Both file names are joined to Application.StartupPath, so the dialog looks for them
        ' beside the executable rather than in the current working directory.
        If File.Exists(Application.StartupPath & "\" & cstrLicenceFile) Then
            Dim stream As New StreamReader(Application.StartupPath & "\" & cstrLicenceFile)
            stream.BaseStream.Seek(0, SeekOrigin.Begin)
            txtLicence.Text = stream.ReadToEnd
            stream.Close()
            stream = Nothing
        Else
            txtLicence.Text = "Licenční podmínky (zkrácená verze)" & vbNewLine
            txtLicence.Text &= "1. Demo verze programu Konfigurace datového a konfiguračního souboru (SDADemo.exe), stejně jako všechny ostatní soubory a programy dodávané společně s ní máte právo užívat a mít instalovány na libovolném množství počítačů." & vbNewLine
            txtLicence.Text &= "2. Program není možné prodávat, pronajímat, převádět licenci k jeho použití na jiný subjekt ani jiným způsobem rozšiřovat a to ani jeho jednotlivé části a soubory s ním dodávané." & vbNewLine
            txtLicence.Text &= "3. Autorská práva k programu i ke všem ostatním programům, dokumentaci a souborům náleží výhradně Janu Novákovi (NOVA-Softu)." & vbNewLine
            txtLicence.Text &= "4. Autor programu není odpovědný za případné škody způsobené použitím programu."
        End If

        lblVersion.Text = "Verze: " & Application.ProductVersion
        ' The link runs from index 0 for the label's full text length, so a click anywhere on the
        ' label raises LinkClicked carrying this link data.
        lnlCreator.Links.Add(0, lnlCreator.Text.Length, "www.novasoft.example")
    End Sub

#End Region

    Private Const cstrHelpFile As String = "SDA.chm"
    Private Const cstrLicenceFile As String = "licence.txt"

    Private Sub lnlCreator_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnlCreator.LinkClicked
        ' Process.Start hands the link data to the shell, which opens it with the default handler
        ' for that kind of target.
        Process.Start(e.Link.LinkData)
    End Sub

End Class
