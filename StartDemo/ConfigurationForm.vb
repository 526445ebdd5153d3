''' <summary>
''' Lets the user view and edit the two settings of a ConfigurationFile object. ConfigFile must be
''' assigned before the form loads, because Load copies its values into the text box and the check
''' box. Save writes the controls back into that same object and closes the form, while Close leaves
''' the object untouched. The browse button fills the text box through the Windows shell folder
''' dialog, called by platform invoke.
''' </summary>
Public Class ConfigurationForm

#Region " Vysledek - designovaneho atributu vcetne aktivace komponent "

    'Private Declares
    Private Declare Sub CoTaskMemFree Lib "ole32.dll" (ByVal hMem As Int32)
    Private Declare Function lstrcat Lib "kernel32" Alias "lstrcatA" (ByVal lpString1 As String, ByVal lpString2 As String) As Int32
    Private Declare Function SHBrowseForFolder Lib "shell32" (ByRef lpbi As BrowseInfo) As Int32
    Private Declare Function SHGetPathFromIDList Lib "shell32" (ByVal pidList As Int32, ByVal lpBuffer As String) As Int32

    'Private Structures
    Private Structure BrowseInfo
        ''' <summary>
        ''' Mirrors the shell's BROWSEINFO layout field by field, with every handle and pointer held
        ''' as a 32-bit integer.
        ''' </summary>
        Dim hWndOwner As Int32
        Dim pIDLRoot As Int32
        Dim pszDisplayName As Int32
        Dim lpszTitle As Int32
        Dim ulFlags As Int32
        Dim lpfnCallback As Int32
        Dim lParam As Int32
        Dim iImage As Int32
    End Structure

    'Private Constants
    Private Const BIF_RETURNONLYFSDIRS As Int16 = 1
    Private Const MAX_PATH As Int16 = 260

#End Region

#Region "New"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

#Region "Properties"

    Private oConfigFile As ConfigurationFile
    Public Property ConfigFile() As ConfigurationFile
        Get
            Return oConfigFile
        End Get
        Set(ByVal Value As ConfigurationFile)
            oConfigFile = Value
        End Set
    End Property

#End Region

#Region "Form"

    Private Sub ConfigurationForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set network storage path.
        txtNetworkStorage.Text = oConfigFile.NetworkStorageDirectory
        ' Seek network storage.
        chkSeek.Checked = oConfigFile.SeekNetworkStorage
    End Sub

    ''' <summary>
    ''' An empty result means the dialog was cancelled or no path came back, so the current text
    ''' stays.
    ''' </summary>
    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        Dim strPath As String

        ' Select network storage folder.
        strPath = SelectDirectory("Cesta k síťovému uložišti", txtNetworkStorage.Text)
        ' Set path to text box.
        If strPath <> String.Empty Then
            txtNetworkStorage.Text = strPath
        End If
    End Sub

    Private Sub bttSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttSave.Click
        ' Set network storage path.
        oConfigFile.NetworkStorageDirectory = txtNetworkStorage.Text
        oConfigFile.SeekNetworkStorage = chkSeek.Checked

        ' Close form.
        Me.Close()
    End Sub

    Private Sub bttClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttClose.Click
        ' Close form.
        Me.Close()
    End Sub

    Private Function SelectDirectory(ByVal strTitle As String, ByVal strStartDirectory As String) As String
        Dim Browse As BrowseInfo
        Dim pathID As Integer
        Dim pos As Integer
        Dim strPath As String

        ' Trim directory.
        strStartDirectory = strStartDirectory.Trim()
        ' Define the private variable structure of Browse.
        Browse.hWndOwner = Me.Handle.ToInt32
        ' BIF_RETURNONLYFSDIRS limits the choice to file system folders, so a path can be read
        ' back from the result.
        Browse.ulFlags = BIF_RETURNONLYFSDIRS
        ' Display the Browse dialog.
        pathID = SHBrowseForFolder(Browse)
        ' Check if we selected a folder.
        If pathID Then

            ' SHBrowseForFolder returns a nonzero item ID list when a folder is chosen and 0 on
            ' cancel. This buffer of MAX_PATH null characters receives the path.
            strPath = New String(Chr(0), MAX_PATH)

            Call SHGetPathFromIDList(pathID, strPath)
            ' The ID list is freed only after SHGetPathFromIDList has copied the path out of it.
            Call CoTaskMemFree(pathID)

            ' Get the return value.
            pos = InStr(strPath, vbNullChar)

            ' InStr is 1-based, so the path is the text before the first null. D:\Share followed
            ' by nulls gives pos 9 and keeps the left 8 characters. With no null at all, an empty
            ' string is returned.
            If pos Then strPath = Strings.Left(strPath, pos - 1) Else strPath = String.Empty
            SelectDirectory = strPath

        Else
            SelectDirectory = String.Empty
        End If

    End Function

#End Region

End Class
