Imports System.IO
Public Class DataConfigurationForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        oSourceConfigurationFile = New ConfigurationFile
        oSourceDataFile = New DataFile

        ' The help file is expected next to the executable. FullPath makes sure the folder ends
        ' with the directory separator before the name is added.
        hlpApplication.HelpNamespace = FullPath(Application.StartupPath()) & cstrHelpFile
    End Sub

#Region " Constants "
    ' ***************************************************************************************
    '
    '       Jméno:              cstrFileName
    '
    '       Typ:                ReadonlyConst
    '
    '       Popis:              Konstanta, obsahující jméno sloupce, který obsahuje
    '                           jméno souboru v gridu, ve kterém jsou vypsány soubory,
    '                           určené k aktualizaci
    '
    ' ***************************************************************************************
    Private Const cstrFileName As String = "FileName"

    ' ***************************************************************************************
    '
    '       Jméno:              cstrCopyToDirectory
    '
    '       Typ:                ReadonlyConst
    '
    '       Popis:              Konstanta, obsahující jméno sloupce, který obsahuje
    '                           informaci o tom, zda se aktualizovaný soubor kopíruje
    '                           do adresáře aplikace, v gridu, ve kterém jsou vypsány
    '                           soubory, určené k aktualizaci
    '
    ' ***************************************************************************************
    Private Const cstrCopyToDirectory As String = "CopyToDirectory"

    ' ***************************************************************************************
    '
    '       Jméno:              cstrCopyToGAC
    '
    '       Typ:                ReadonlyConst
    '
    '       Popis:              Konstanta, obsahující jméno sloupce, který obsahuje
    '                           informaci o tom, zda se aktualizovaný soubor kopíruje
    '                           do GACu, v gridu, ve kterém jsou vypsány
    '                           soubory, určené k aktualizaci
    '
    ' ***************************************************************************************
    Private Const cstrCopyToGAC As String = "CopyToGAC"

    ' ***************************************************************************************
    '
    '       Jméno:              cstrActualizationByModifyDate
    '
    '       Typ:                ReadonlyConst
    '
    '       Popis:              Konstanta, obsahující jméno sloupce, který obsahuje
    '                           informaci o tom, zda je u daného souboru nastavena
    '                           aktualizace podle data modifikace, v gridu, ve kterém
    '                           jsou vypsány soubory, určené k aktualizaci
    '
    ' ***************************************************************************************
    Private Const cstrActualizationByModifyDate As String = "ActualizationByModifyDate"

    ' ***************************************************************************************
    '
    '       Jméno:              cstrActualizationByCreateDate
    '
    '       Typ:                ReadonlyConst
    '
    '       Popis:              Konstanta, obsahující jméno sloupce, který obsahuje
    '                           informaci o tom, zda je u daného souboru nastavena
    '                           aktualizace podle data vytvoření, v gridu, ve kterém
    '                           jsou vypsány soubory, určené k aktualizaci
    '
    ' ***************************************************************************************
    Private Const cstrActualizationByCreateDate As String = "ActualizationByCreateDate"

    ' ***************************************************************************************
    '
    '       Jméno:              cstrHelpFile
    '
    '       Typ:                ReadonlyConst
    '
    '       Popis:              Konstanta, definující jméno Helpovacího souboru
    '
    ' ***************************************************************************************
    Private Const cstrHelpFile As String = "SDA.chm"
#End Region

#Region " API Declarations "
    ''' <summary>
    ''' Field order and field sizes follow the shell's BROWSEINFO structure, which SHBrowseForFolder
    ''' reads by reference. Reordering, removing or retyping fields changes what the shell reads.
    ''' </summary>
    Private Structure BrowseInfo
        Public hWndOwner As Int32
        Public pIDLRoot As Int32
        Public pszDisplayName As Int32
        Public lpszTitle As Int32
        Public ulFlags As Int32
        Public lpfnCallback As Int32
        Public lParam As Int32
        Public iImage As Int32
    End Structure

    Private Const MAX_PATH As Short = 260
    Private Const BIF_RETURNONLYFSDIRS As Short = 1
    Private Declare Function lstrcat Lib "kernel32" Alias _
    "lstrcatA" (ByVal lpString1 As String, ByVal lpString2 As String) As Integer
    Private Declare Function SHBrowseForFolder Lib "shell32" Alias _
    "SHBrowseForFolder" (ByRef lpbi As BrowseInfo) As Integer
    Private Declare Function SHGetPathFromIDList Lib "shell32" Alias _
    "SHGetPathFromIDList" (ByVal pidList As Integer, _
    ByVal lpBuffer As String) As Integer
    Private Declare Sub CoTaskMemFree Lib "ole32.dll" (ByVal hMem As Int32)
#End Region

#Region " Variables "
    ' ***************************************************************************************
    '
    '       Jméno:              oSourceDataFile
    '
    '       Typ:                Private Variable
    '
    '       Popis:              Proměnná typu DataFile, obsahující instanci datového
    '                           souboru, který je editován
    '
    ' ***************************************************************************************
    Private oSourceDataFile As DataFile

    ' ***************************************************************************************
    '
    '       Jméno:              oSourceConfigurationFile
    '
    '       Typ:                Private Variable
    '
    '       Popis:              Proměnná typu ConfigurationFile, obsahující instanci 
    '                           konfiguračního souboru
    '
    ' ***************************************************************************************
    Private oSourceConfigurationFile As ConfigurationFile

    ' ***************************************************************************************
    '
    '       Jméno:              bModifyByUser
    '
    '       Typ:                Private Variable
    '
    '       Popis:              Logická proměnná, která specifikuje, zda je hodnota 
    '                           vyplňovaného prvku formuláře měněna na základě 
    '                           uživatelského zásahu nebo změny zdrojového souboru
    '                           program
    '
    ' ***************************************************************************************
    Private bModifyByUser As Boolean

    ' ***************************************************************************************
    '
    '       Jméno:              oFiles
    '
    '       Typ:                Private Variable
    '
    '       Popis:              Proměnná, obsahující instanci DataTable (tabulky), do něhož
    '                           se ukládá seznam souborů pro aktualizaci
    '
    ' ***************************************************************************************
    Private oFiles As DataTable

    ' ***************************************************************************************
    '
    '       Jméno:              oDS
    '
    '       Typ:                Private Variable
    '
    '       Popis:              Proměnná, obsahující instanci DataSetu (datového skladu),
    '                           do kterého je vložen seznam souborů pro aktualizaci
    '
    ' ***************************************************************************************
    Private oDS As DataSet

    ' ***************************************************************************************
    '
    '       Jméno:              bNewFile
    '
    '       Typ:                Private Variable
    '
    '       Popis:              Logická proměnná definující, zda se aktuálně přidává nový
    '                           soubor pro aktualizaci spolu s vazbami
    '
    ' ***************************************************************************************
    Private bNewFile As Boolean

    ' ***************************************************************************************
    '
    '       Jméno:              strRootDirectory
    '
    '       Typ:                Private Variable
    '
    '       Popis:              Proměnná, obsahuje v sobě adresář, do kterého patří
    '                           datový soubor, jehož data zpracovává tento formulář.
    '                           Soubory, pro které se nastavuje aktualizace, musí ležet
    '                           právě v tomto adresáři nebo jeho podadresáři
    '
    ' ***************************************************************************************
    Private strRootDirectory As String

    ' ***************************************************************************************
    '
    '       Jméno:              intActualGridRow
    '
    '       Typ:                Private Variable
    '
    '       Popis:              Proměnná, obsahující číslo aktuálního ukazovaného
    '                           řádku seznamu souborů pro aktualizaci v gridu
    '
    ' ***************************************************************************************
    Private intActualGridRow As Integer
#End Region

#Region " Handles "
    Private Sub DataConfigurationForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Nastavení proměnných na výchozí hodnoty
        bModifyByUser = True
        ' bttSave is disabled before the loads below, so neither load asks about unsaved data at
        ' start-up.
        bNewFile = False
        bttSave.Enabled = False
        bttOk.Enabled = False
        strRootDirectory = String.Empty
        intActualGridRow = -1

        'Vytvoření podkladové tabulky pro datagrid
        CreateFilesTable()
        'Načtení nastavení konfiguračního souboru
        LoadConfigurationFile()

        'Načtení a zobrazení informací o datovém souboru
        LoadDataFile()
    End Sub

    Private Sub bttOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttOk.Click
        'Uložení informací.
        SaveFiles()

        'Zavření formuláře
        Me.Close()
    End Sub

    Private Sub bttClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttClose.Click
        Me.Close()
    End Sub

    Private Sub bttSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttSave.Click
        SaveFiles()
    End Sub

    Private Sub bttNewConfigurationFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttNewConfigurationFile.Click
        'Vybrání cesty pro uložení nového konfiguračního souboru
        ' Answering Yes to keep unsaved edits leaves the page enabled, and the form as it is.
        If PlacedNewFile(oSourceConfigurationFile, txtConfigurationFile, "Nový konfigurační soubor", _
                         "start.config|start.config", "start.config") = True AndAlso _
                         tbpConfigurationFile.Enabled = False Then
            'Soubor je uživatelem určen, takže je vytvořen a nastaveny jeho vlastnosti
            LoadConfigFileToForm(True)
        End If
    End Sub


    Private Sub bttFindConfigurationFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttFindConfigurationFile.Click
        'Výběr existujícího konfiguračního souboru
        SelectDataFile(txtConfigurationFile, "Konfigurační soubor", "start.config|start.config", _
                       "start.config", "Konfigurační soubor, který se snažíte otevřít pro editaci, musí mít jméno start.config !")
    End Sub

    Private Sub bttNewDataFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttNewDataFile.Click
        'Vybrání cesty určení souboru, do kterého se mají ukládat nově vyplněné datové soubory
        ' Answering Yes to keep unsaved edits leaves the pages enabled, and the form as it is.
        If PlacedNewFile(oSourceDataFile, txtDataFile, "Nový datový soubor", "start.dat|start.dat", _
                         "start.dat") = True AndAlso tbpBasicSettings.Enabled = False Then
            'Soubor je uživatelem určen, takže je vytvořen a nastaveny jeho vlastnosti
            'Nutné stvořit nový seznam souborů
            CreateFilesTable()
            ' True is passed on as bNew to LoadFile. The TextChanged handler may already have
            ' tried a load with False.
            LoadDataFileToForm(True)
        End If
    End Sub

    Private Sub bttFindDataFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttFindDataFile.Click
        'Načtení nastavení datového souboru
        SelectDataFile(txtDataFile, "Datový soubor", "start.dat|start.dat", "start.dat", _
                       "Datový soubor, který se snažíte otevřít pro editaci, musí mít jméno start.dat !")
    End Sub

    Private Sub bttFindPictureFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttFindPictureFile.Click
        'Vybrání obrázkového souboru, který se bude zobrazovat jako úvodní obrázek při spuštění programu.
        SelectAnyFile(txtPictureForSplashWindow, "Výběr obrázku", _
                      "Obrázky formátu JPEG (*.jpg)|*.jpg|" & _
                      "Obrázky formátu GIF (*.gif)|*.gif|" & _
                      "Obrázky formátu bitmapy (*.bmp)|*.bmp|" & _
                      "Všechny soubory (*.*)|*.*")
    End Sub

    Private Sub bttFindUpdatingFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttFindUpdatingFile.Click
        'Výběr souboru pro aktualizaci
        SelectAnyFile(txtUpdatingFile, "Výběr souboru", "Všechny soubory (*.*)|*.*")
    End Sub

    Private Sub bttNewUpdatingFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttNewUpdatingFile.Click
        Dim bFinality As Boolean
        'Vytvoření nového souboru pro aktualizaci
        If bttSaveUpdatingFile.Enabled = True And bNewFile = False Then
            'Uživatel nemá uloženy údaje, které dosud nastavil. Upozornění.
            bFinality = (MessageBox.Show(Me, "Nemáte uloženy pozměněné údaje o způsobu aktualizace zvoleného souboru!" & _
                        vbCrLf & "Chcete mít možnost údaje uložit?", "Otázka", MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No)
        Else
            'Uživatel je buď nemá uloženy, nebo došlo k chybě programu a hlášení by zde nedávalo smysl
            bFinality = True
        End If
        'Vyprázdnění položek
        If bFinality = True Then
            StartNewUpdatingFile()
        End If
    End Sub

    Private Sub bttSaveUpdatingFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttSaveUpdatingFile.Click
        'Uložení a kontrola vyplnění
        Dim drCurrent As DataRow
        If txtUpdatingFile.Text.Trim() <> String.Empty Then
            ' strRootDirectory always ends with the directory separator (see FullPath), and the text
            ' box holds a path relative to it. Root "C:\App\" with "bin\a.dll" checks "C:\App\bin\a.dll".
            If System.IO.File.Exists(strRootDirectory & txtUpdatingFile.Text.Trim()) = True Then
                Dim bNotContained As Boolean
                If bNewFile = True Then
                    ' With -1 every row is compared, because no existing row is being edited.
                    bNotContained = (ContainsUpdatingFile(-1) = False)
                Else
                    ' When an existing row is edited, its own index is skipped, so keeping the
                    ' same file name is not reported as a duplicate. That row is the one shown in
                    ' the fields, which stays when the grid moved on and the user kept the edits.
                    bNotContained = (ContainsUpdatingFile(intActualGridRow) = False)
                End If
                If bNotContained = True Then
                    If bNewFile = True Then
                        drCurrent = oFiles.NewRow()
                    Else
                        drCurrent = oFiles.Rows(intActualGridRow)
                    End If
                    drCurrent.Item(cstrFileName) = txtUpdatingFile.Text.Trim()
                    ' Create date and modify date are stored as two separate Boolean columns taken
                    ' from the two radio buttons. Copy to folder and copy to GAC are stored the
                    ' same way.
                    drCurrent.Item(cstrActualizationByCreateDate) = rbtCreateDateUpdatingFile.Checked
                    drCurrent.Item(cstrActualizationByModifyDate) = rbtModifyDateUpdatingFile.Checked
                    drCurrent.Item(cstrCopyToDirectory) = rbtDirectory.Checked
                    drCurrent.Item(cstrCopyToGAC) = rbtGAC.Checked
                    If bNewFile = True Then
                        oFiles.Rows.Add(drCurrent)
                    End If
                    ' AcceptChanges commits the row, so the table never keeps rows in the Added or
                    ' Modified state.
                    oFiles.AcceptChanges()
                    bttSave.Enabled = True
                    ' The per-file save button is disabled before the grid row is moved below.
                    ' Moving the row fires CurrentCellChanged, and with the button still enabled
                    ' the user would be asked about unsaved changes that were just saved.
                    bttSaveUpdatingFile.Enabled = False
                    If bNewFile = True Then
                        ' A new row is always appended, so it is the last row of the table, and
                        ' the fields now show it.
                        dgrFiles.CurrentRowIndex = oFiles.Rows.Count - 1
                        intActualGridRow = dgrFiles.CurrentRowIndex
                    End If
                    bttDeleteUpdatingFile.Enabled = (dgrFiles.CurrentRowIndex >= 0)
                    bNewFile = False
                Else
                    'Upozornění, že soubor už ve zdroji je
                    MessageBox.Show(Me, _
                                    "Zvolený soubor již máte v seznamu souborů určených k aktualizaci!", _
                                    "Chyba", _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)
                End If
            Else
                'Upozornění, že soubor neexistuje
                MessageBox.Show(Me, "Specifikovaný soubor neexistuje!" & vbCrLf & _
                    "Zvolený soubor musí ležet ve stejném adresáři jako datový soubor nebo v jeho podadresáři.", "Chyba", MessageBoxButtons.OK, _
                        MessageBoxIcon.Error)
            End If
        Else
            'Vypsání chybové hlášky
            MessageBox.Show(Me, "Musíte zadat jméno a relativní cestu k souboru, " & _
                            "jehož aktualizaci nastavujete!", "Chyba", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub bttDeleteUpdatingFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttDeleteUpdatingFile.Click
        ' Mazaní specifikace aktualizace pro soubor zadaný jako smazaný
        Dim intPosition As Integer
        ' This relies on the grid having a current row. The delete button is enabled only through
        ' CurrentRowIndex >= 0 or a row selection.
        intPosition = dgrFiles.CurrentRowIndex
        ' Delete followed by AcceptChanges removes the row from the table for good, so the indexes
        ' of all later rows drop by one.
        oFiles.Rows(intPosition).Delete()
        oFiles.AcceptChanges()
        If (oFiles.Rows.Count > 0) Then
            ' When the last row was deleted, the previous row becomes current. For example,
            ' deleting row 4 of 5 leaves 4 rows, and row 3 is selected.
            If (oFiles.Rows.Count <= intPosition) Then
                ' Mono's DataGrid may keep its current row past the end of the table and ignore
                ' the move; binding it again brings the current row back into the table.
                If (dgrFiles.CurrentRowIndex >= oFiles.Rows.Count) Then
                    dgrFiles.SetDataBinding(oDS, "UpdatingFiles")
                End If
                dgrFiles.CurrentRowIndex = (oFiles.Rows.Count - 1)
            Else
                dgrFiles.CurrentRowIndex = intPosition
            End If
            ' True is passed so bModifyByUser is True again after the fields are refilled.
            ShowActualFilesRow(True)
            intActualGridRow = dgrFiles.CurrentRowIndex
        Else
            ' With the last row gone the fields start a new entry, as after bttNewUpdatingFile.
            StartNewUpdatingFile()
        End If
        ' With the last row gone there is no current row left to delete.
        bttDeleteUpdatingFile.Enabled = (oFiles.Rows.Count > 0)
        bttSave.Enabled = True
        bttSaveUpdatingFile.Enabled = False
    End Sub

    Private Sub bttAssemblyFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttAssemblyFind.Click
        Dim strFilter As String
        If rbtDLLAssembly.Checked = True Then
            ' The filter for the selected assembly type comes first, so it is the default in the
            ' dialog.
            strFilter = "Knihovna DLL (*.dll)|*.dll|Exekuční soubor aplikace (*.exe)|*.exe"
        Else
            strFilter = "Exekuční soubor aplikace (*.exe)|*.exe|Knihovna DLL (*.dll)|*.dll"
        End If
        SelectAnyFile(txtAssemblyName, "Vyber soubor spouštěné assembly", strFilter)
    End Sub

    Private Sub txtNetworkStorage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNetworkStorage.TextChanged
        ModifyValues()
    End Sub

    Private Sub chkSeekNetworkStorage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSeekNetworkStorage.CheckedChanged
        ModifyValues()
    End Sub

    Private Sub chkUpdateDataFile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUpdateDataFile.CheckedChanged
        ModifyValues()
    End Sub

    Private Sub rbtCreateDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtCreateDate.CheckedChanged
        ModifyValues()
    End Sub

    Private Sub rbtModifyDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtModifyDate.CheckedChanged
        ModifyValues()
    End Sub

    Private Sub rbtIndividual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ModifyValues()
    End Sub

    Private Sub txtStopActualizationAlert_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStopActualizationAlert.TextChanged
        ModifyValues()
    End Sub

    Private Sub txtNotFoundFileAlert_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNotFoundFileAlert.TextChanged
        ModifyValues()
    End Sub

    Private Sub txtNotFoundDirectoryAlert_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNotFoundDirectoryAlert.TextChanged
        ModifyValues()
    End Sub

    Private Sub txtNotCopyAlert_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNotCopyAlert.TextChanged
        ModifyValues()
    End Sub


    Private Sub txtNotFoundGAC_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNotFoundGAC.TextChanged
        ModifyValues()
    End Sub

    Private Sub txtNotRegistrationGAC_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNotRegistrationGAC.TextChanged
        ModifyValues()
    End Sub

    Private Sub txtPictureForSplashWindow_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPictureForSplashWindow.TextChanged
        ModifyValues()
    End Sub

    Private Sub rbtEXEAssembly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtEXEAssembly.CheckedChanged
        ModifyValues()
        SetStatClassEnabled()
    End Sub

    Private Sub rbtDLLAssembly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtDLLAssembly.CheckedChanged
        ModifyValues()
        SetStatClassEnabled()
    End Sub

    Private Sub txtAssemblyName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAssemblyName.TextChanged
        ModifyValues()
    End Sub

    Private Sub txtClassName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtClassName.TextChanged
        ModifyValues()
    End Sub

    Private Sub chkUpdatingAllFiles_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUpdatingAllFiles.CheckedChanged
        ModifyValues()
        ' When all files are updated, the per-file list is not used and its group is disabled.
        grbUpdatingFiles.Enabled = (chkUpdatingAllFiles.Checked = False)
    End Sub

    Private Sub chkUseCommandlineArguments_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseCommandlineArguments.CheckedChanged
        ModifyValues()
    End Sub

    Private Sub txtCommandlineArguments_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCommandlineArguments.TextChanged
        ModifyValues()
    End Sub

    Private Sub txtConfigurationFile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtConfigurationFile.TextChanged
        ' Every change to the text while bModifyByUser is True tries a load. This includes each
        ' keystroke and paths set by code such as PlacedNewFile or SelectDataFile.
        If bModifyByUser = True Then
            LoadConfigurationFile()
        End If
    End Sub

    Private Sub txtDataFile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDataFile.TextChanged
        If bModifyByUser = True Then
            LoadDataFile()
        End If
    End Sub

    Private Sub tbcConfiguration_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbcConfiguration.SelectedIndexChanged
        Select Case tbcConfiguration.SelectedIndex
            Case 0
                'Nejmenší šířka okna je moc malá pro zobrazení názvu konfiguračního
                'souboru, takže pole je vynulováno
                sbpFile.Text = ""
            Case 1
                'Je námi editován konfigurační soubor
                If (tbpConfigurationFile.Enabled = True) Then
                    ' Long paths are shortened for the status bar to the first 3 characters, "..."
                    ' and the end of the path.
                    sbpFile.Text = CutOutOfString(oSourceConfigurationFile.FileName.Trim(), _
                                                   "...", 100, 4)
                Else
                    sbpFile.Text = ""
                End If
            Case Else
                'Je námi editován datový soubor
                If (tbpBasicSettings.Enabled = True) Then
                    sbpFile.Text = CutOutOfString(oSourceDataFile.FileName.Trim(), _
                                                   "...", 100, 4)
                Else
                    sbpFile.Text = ""
                End If
        End Select
    End Sub

    Private Sub txtUpdatingFile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUpdatingFile.TextChanged
        ModifyFileValues()
    End Sub

    Private Sub rbtCreateDateUpdatingFile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtCreateDateUpdatingFile.CheckedChanged
        ModifyFileValues()
    End Sub

    Private Sub rbtModifyDateUpdatingFile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtModifyDateUpdatingFile.CheckedChanged
        ModifyFileValues()
    End Sub

    Private Sub rbtDirectory_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtDirectory.CheckedChanged
        ModifyFileValues()
    End Sub

    Private Sub rbtGAC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtGAC.CheckedChanged
        ModifyFileValues()
    End Sub

    Private Sub dgrFiles_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgrFiles.CurrentCellChanged
        Dim bFinality As Boolean, bModifyByUserAfter As Boolean

        ' CurrentCellChanged also fires when the user moves between cells of the same row.
        ' Comparing against intActualGridRow reacts only to a change of row.
        If intActualGridRow <> dgrFiles.CurrentRowIndex Then
            ' The unsaved-changes question is asked only for user actions. Row changes caused by
            ' code while bModifyByUser is False pass through without a prompt.
            If bttSaveUpdatingFile.Enabled = True And bModifyByUser = True Then
                ' Button2 (No) is the default, and No means discard the edits and show the new
                ' row. Yes keeps the edited values in the fields.
                bFinality = (MessageBox.Show(Me, "Nemáte uloženy pozměněné údaje o způsobu aktualizace zvoleného souboru!" & _
                            vbCrLf & "Chcete mít možnost údaje uložit?", "Otázka", MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No)
                ' After a user-answered prompt the fields are refilled as a user action, so
                ' bModifyByUser ends as True.
                bModifyByUserAfter = True
            Else
                bFinality = True
                ' Without a prompt the current flag is kept. A row change caused by SetDataBinding
                ' during loading therefore leaves bModifyByUser False.
                bModifyByUserAfter = bModifyByUser
            End If

            If (bFinality = True) Then
                ShowActualFilesRow(bModifyByUserAfter)
                bNewFile = False
                bttSaveUpdatingFile.Enabled = False
                bttDeleteUpdatingFile.Enabled = True

                ' intActualGridRow is updated only when the row was actually shown. After
                ' answering Yes it still holds the old row, so the next row change asks again.
                intActualGridRow = dgrFiles.CurrentRowIndex
            End If
        End If
    End Sub

    Private Sub bttHelpIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttHelpIndex.Click
        Help.ShowHelp(Me, FullPath(Application.StartupPath) & cstrHelpFile, HelpNavigator.Index)
    End Sub

    Private Sub bttHelpContent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttHelpContent.Click
        Help.ShowHelp(Me, FullPath(Application.StartupPath) & cstrHelpFile, HelpNavigator.TableOfContents)
    End Sub

    Private Sub bttAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttAbout.Click
        Dim frmAbout As AboutProgram
        frmAbout = New AboutProgram
        frmAbout.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frmAbout.Dispose()
        frmAbout = Nothing
    End Sub

    Private Sub btnFindNetworkStoragePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindNetworkStoragePath.Click
        Dim strDirectory As String

        strDirectory = SelectDirectory("Cesta k síťovému uložišti", txtNetworkStorage.Text)
        ' An empty result means the dialog was cancelled, and the previous path is kept.
        If strDirectory <> String.Empty Then
            txtNetworkStorage.Text = strDirectory
        End If
    End Sub

#End Region

#Region " Procedure "
    ' ***************************************************************************************
    '
    '       Jméno:              ModifyValues
    '
    '       Popis:              Procedura, která zajistí označení faktu, že došlo ke 
    '                           změně dat v některém z polí slouícího k editaci vlastností
    '                           datového souboru. Přichází-li tato událost od zdroje 
    '                           dat, bez uživatelova zásahu (nebo spouštěním systém-
    '                           ovým programem), tato změna zůstane skryta.
    '
    ' ***************************************************************************************
    Private Sub ModifyValues()
        ' Changes made by code while bModifyByUser is False do not enable saving.
        If bModifyByUser = True Then
            bttSave.Enabled = True
        End If
    End Sub

    ' ***************************************************************************************
    '
    '       Jméno:              ModifyFileValues
    '
    '       Popis:              Procedura, která zajistí označení faktu, že došlo ke 
    '                           změně dat v některém z polí slouícího k editaci vlastností
    '                           aktualizovaných souborů. Přichází-li tato událost od zdroje 
    '                           dat, bez uživatelova zásahu (nebo spouštěním systém-
    '                           ovým programem), tato změna zůstane skryta.
    '
    ' ***************************************************************************************
    Private Sub ModifyFileValues()
        ' Only user edits enable the per-file save button. Programmatic filling keeps it disabled.
        If bModifyByUser = True Then
            bttSaveUpdatingFile.Enabled = True
        End If
    End Sub

    ' ***************************************************************************************
    '
    '       Jméno:              SaveFiles
    '
    '       Popis:              Procedura, která provede kontroly omezení ukládání
    '                           (oba zdrojové soubory musí být ve stejném adresáři)
    '                           a po jejich splnění označí údaje jako uložené
    '
    ' ***************************************************************************************
    Private Sub SaveFiles()
        Dim bFinality As Boolean

        'Kontrola, zda soubory existují a jsou ve stejném adresáři
        If System.IO.File.Exists(txtConfigurationFile.Text) = True And System.IO.File.Exists(txtDataFile.Text) = True Then
            Dim fiCfg As FileInfo
            Dim fiDta As FileInfo

            fiCfg = New FileInfo(txtConfigurationFile.Text)
            fiDta = New FileInfo(txtDataFile.Text)
            ' Both files must be in the same folder. Otherwise bttSave stays enabled and the data
            ' counts as unsaved.
            If fiCfg.DirectoryName = fiDta.DirectoryName Then
                bFinality = True
            Else
                'Adresáře a soubory je nutné upravit na tutéž cestu a stejná výjimka, jako v případě
                'zvoleného souboru
                MessageBox.Show(Me, "Datový a konfigurační soubor musí ležet ve stejném adresáři!" & vbCrLf & _
                                "Údaje nastavené ve formuláři nebudou uloženy!", "Chyba", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                bFinality = False
            End If
        Else
            bFinality = True
        End If

        If bFinality = True Then
            ' Only the save button state changes here. Nothing is written to either file.
            bttSave.Enabled = False
        End If
    End Sub

    ' ***************************************************************************************
    '
    '       Jméno:              LoadConfigurationFile
    '
    '       Popis:              Procedura, která načte nastavení konfiguračního souboru, 
    '                           a to pokud je volba provedena uživatelem. Pokud programátor
    '                           zdrojové soubory mění, je jeho každá změna zachována a
    '                           neovlivňuje hodnoty vyplňované ve formuláři
    '
    ' ***************************************************************************************
    Private Sub LoadConfigurationFile()
        Dim bFinality As Boolean

        'Pokud není možné data ukládat, je nejhorší případ provést rekonstrukci starých
        'údajů a neuložit je
        If bttSave.Enabled = True Then
            ' bttSave is shared by both files, so an unsaved change on any page brings up this
            ' question. Button2 (No) is the default and means load anyway. Yes keeps the form as
            ' it is and loads nothing.
            bFinality = (MessageBox.Show(Me, "Údaje zobrazené ve formuláři nemáte uloženy!" & _
                        vbCrLf & _
                        "Chcete mít možnost si je uložit před výběrem nového konfiguračního souboru?", _
                        "Upozornění", _
                        MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Warning, _
                        MessageBoxDefaultButton.Button2) = DialogResult.No)
        Else
            bFinality = True
        End If

        If bFinality = True Then
            If (System.IO.File.Exists(txtConfigurationFile.Text.Trim())) Then
                LoadConfigFileToForm(False)
            Else
                tbpConfigurationFile.Enabled = False
                ' OK needs at least one usable file. With the configuration file missing, only the
                ' data file can enable it.
                bttOk.Enabled = (oSourceDataFile.FileName <> String.Empty AndAlso _
                                 System.IO.File.Exists(oSourceDataFile.FileName))
            End If
        End If
    End Sub

    ' ***************************************************************************************
    '
    '       Jméno:              LoadDataFile
    '
    '       Popis:              Procedura, která načte nastavení datového souboru, 
    '                           a to pokud je volba provedena uživatelem. Pokud programátor
    '                           zdrojové soubory mění, je jeho každá změna zachována a
    '                           neovlivňuje hodnoty vyplňované ve formuláři
    '
    ' ***************************************************************************************
    Private Sub LoadDataFile()
        Dim bFinality As Boolean

        'Pokud není možné data ukládat, je nejhorší případ provést rekonstrukci starých
        'údajů a neuložit je
        If bttSave.Enabled = True Then
            ' Same question as for the configuration file. Answering Yes loads nothing, even
            ' though the path text has already changed.
            bFinality = (MessageBox.Show(Me, "Údaje zobrazené ve formuláři nemáte uloženy!" & _
                        vbCrLf & _
                        "Chcete mít možnost si je uložit před výběrem nového datového souboru?", _
                        "Upozornění", _
                        MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Warning, _
                        MessageBoxDefaultButton.Button2) = DialogResult.No)
        Else
            bFinality = True
        End If

        If bFinality = True Then
            If (System.IO.File.Exists(txtDataFile.Text.Trim())) Then
                'Vytvoření nového seznamu souborů v gridu
                CreateFilesTable()

                LoadDataFileToForm(False)
            Else
                SetEnabledDataFilePanels(False)
                ' Same rule as for the configuration file: OK stays enabled when the configuration
                ' file exists.
                bttOk.Enabled = (oSourceConfigurationFile.FileName <> String.Empty AndAlso _
                                 System.IO.File.Exists(oSourceConfigurationFile.FileName))
            End If
        End If
    End Sub

    ' ***************************************************************************************
    '
    '       Jméno:              ClearConfigurationFileData
    '
    '       Popis:              Procedura, která vynuluje veškeré vyplňovací pole použitá
    '                           při editaci konfiguračního souboru
    '
    ' ***************************************************************************************
    Private Sub ClearConfigurationFileData()
        ' Reset values are not user changes, so tracking is off while they are set.
        bModifyByUser = False
        txtNetworkStorage.Text = String.Empty
        chkSeekNetworkStorage.Checked = True
        bModifyByUser = True
    End Sub

    ' ***************************************************************************************
    '
    '       Jméno:              ClearDataFileData
    '
    '       Popis:              Procedura, která vynuluje veškeré vyplňovací pole použitá
    '                           při editaci datového souboru
    '
    ' ***************************************************************************************
    Private Sub ClearDataFileData()
        ' Tracking stays off through the whole reset so no handler marks the form as changed.
        bModifyByUser = False
        chkUpdateDataFile.Checked = True
        rbtCreateDate.Checked = False
        rbtModifyDate.Checked = True

        txtPictureForSplashWindow.Text = String.Empty

        chkUpdatingAllFiles.Checked = True

        ' The grid is unbound before its table is replaced and filled again.
        dgrFiles.DataSource = Nothing
        ClearUpdatingFileData()

        txtStopActualizationAlert.Text = String.Empty
        txtNotFoundFileAlert.Text = String.Empty
        txtNotFoundDirectoryAlert.Text = String.Empty
        txtNotCopyAlert.Text = String.Empty
        txtNotFoundGAC.Text = String.Empty
        txtNotRegistrationGAC.Text = String.Empty

        rbtEXEAssembly.Checked = True
        rbtDLLAssembly.Checked = False
        txtAssemblyName.Text = String.Empty
        txtClassName.Text = String.Empty
        chkUseCommandlineArguments.Checked = False
        txtCommandlineArguments.Text = String.Empty
        bModifyByUser = True
    End Sub

    ' ***************************************************************************************
    '
    '       Jméno:              ClearUpdatingFileData
    '
    '       Popis:              Procedura, která vynuluje vyplňovací pole použitá
    '                           při editaci souboru pro aktualizaci
    '
    ' ***************************************************************************************
    Private Sub ClearUpdatingFileData()
        ' Callers must set bModifyByUser to False first. Otherwise these assignments enable the
        ' per-file save button through ModifyFileValues.
        txtUpdatingFile.Text = String.Empty
        rbtModifyDateUpdatingFile.Checked = True
        rbtDirectory.Checked = True
    End Sub

    ' ***************************************************************************************
    '
    '       Jméno:              StartNewUpdatingFile
    '
    '       Popis:              Procedura, která vyprázdní pole souboru pro aktualizaci
    '                           a začne v nich zadávat nový soubor
    '
    ' ***************************************************************************************
    Private Sub StartNewUpdatingFile()
        ' ClearUpdatingFileData sets the fields without its own guard, so the flag must be
        ' False around it. Otherwise the per-file save button would be enabled.
        bModifyByUser = False
        ClearUpdatingFileData()
        bttDeleteUpdatingFile.Enabled = False
        bNewFile = True
        ' -1 matches no grid row, so choosing any row afterwards, even the previous one,
        ' counts as a change of row.
        intActualGridRow = -1
        bModifyByUser = True
    End Sub

    ' ***************************************************************************************
    '
    '       Jméno:              SetEnabledDataFilePanels
    '
    '       Popis:              Procedura, která nastaví, zda jsou povolena datová pole
    '                           v datovém souboru nebo jsou s ohledem na ne připustitelné.
    '                           Toto funguje pro stejné sekce, ale nestejné panely, proto
    '                           je samostatná funkce
    '
    ' ***************************************************************************************
    Private Sub SetEnabledDataFilePanels(ByVal bEnabled As Boolean)
        ' The four data file pages are always enabled or disabled together.
        tbpBasicSettings.Enabled = bEnabled
        tbpFileList.Enabled = bEnabled
        tbpAlerts.Enabled = bEnabled
        tbpAssembly.Enabled = bEnabled
    End Sub
#End Region

#Region " Functions "
    ' ***************************************************************************************
    '
    '       Jméno:              SelectDirectory
    '
    '       Popis:              Funkce, která vrací jméno adresáře, které uživatel zadal, 
    '                           a to pomocí standardního okna pro výběr adresáře.
    '
    '       Jméno parametrů:    strTitle, strStartDirectory
    '
    '       Typy parametrů:     strTitle ... String
    '                           strStartDirectory ... String
    '
    '       Popis parametrů:    strTitle ... Text, který se použije v titulku okna pro výběr
    '                                        adresáře.
    '                           strStartDirectory ... Adresář, který je aktuálně vybrán,
    '                                                 a tedy první ukáže okno při zobrazení
    '                                                 výběru
    '
    '       Návratová hodnota:  Vybraný adresář nebo prázdný řetězec, pokud nebyl adresář
    '                           zvolen
    '
    ' ***************************************************************************************
    Private Function SelectDirectory(ByVal strTitle As String, ByVal strStartDirectory As String) As String
        Dim intIDList As Integer
        Dim intNullPosition As Integer
        Dim uBrowseInfo As BrowseInfo
        Dim strFile As String
        Dim strDirectory As String

        strStartDirectory = strStartDirectory.Trim()
        uBrowseInfo.hWndOwner = Me.Handle.ToInt32
        ' BIF_RETURNONLYFSDIRS limits the choice to file system folders, so SHGetPathFromIDList
        ' can return a path for the chosen item.
        uBrowseInfo.ulFlags = BIF_RETURNONLYFSDIRS
        ' SHBrowseForFolder returns a pointer to an item ID list, or zero when the user cancels.
        ' Only a non-zero value is turned into a path and freed.
        intIDList = SHBrowseForFolder(uBrowseInfo)
        If intIDList Then
            ' The buffer is MAX_PATH (260) null characters, so SHGetPathFromIDList has room to
            ' write a full path into it.
            strFile = New String(Chr(0), MAX_PATH)
            SHGetPathFromIDList(intIDList, strFile)
            ' The ID list is freed with CoTaskMemFree only after SHGetPathFromIDList has read it.
            ' Freeing it earlier would hand a released pointer to the shell.
            CoTaskMemFree(intIDList)
            ' The returned path ends at the first null character. Everything after it is unused
            ' buffer and is cut off. A buffer with no null at all is treated as no selection.
            intNullPosition = InStr(strFile, vbNullChar)
            If intNullPosition Then
                strFile = Strings.Left(strFile, intNullPosition - 1)
            Else
                strFile = String.Empty
            End If
            strDirectory = strFile
        Else
            strDirectory = String.Empty
        End If

        SelectDirectory = strDirectory
    End Function

    ' ***************************************************************************************
    '
    '       Jméno:              PlacedNewFile
    '
    '       Popis:              Procedura, která vrátí true, pokud se uživatel rozhodl
    '                           vytvořit nový soubor, a buď soubor existuje, nebo musí 
    '                           uživatel jeho vytvoření potvrdit. Pokud je soubor vytvořen,
    '                           nastaví správně datovou proměnnou. Pokud ne, vrací false
    '                           a nijak datovou proměnnou neovlivňuje.
    '
    '       Jméno parametrů:    oCreatedFile, txtFile, strTitle, strFilter, strStartName
    '
    '       Typy parametrů:     oCreatedFile ... IConfigFile
    '                           txtFile ... Textové pole
    '                           strTitle ... String
    '                           strFilter ... String
    '                           strStartName ... String
    '
    '       Popis parametrů:    oCreatedFile ... Typ vytvářeného souboru
    '                           txtFile ... Název pole, do kterého se cesta k souboru
    '                                       zapisuje
    '                           strTitle ... Titulek okna, který je zobrazován ve vyjíždějícím
    '                                        rámečku spolu s dialogem
    '                           strFilter ... Filtr, podle kterého se při zobrazování dialogu
    '                                         určují soubory, které se mají ukazovat
    '                           strStartName ... Jméno souboru, pokud není nastavena zdrojová
    '                                            proměnná, do které by se cesta ukládala
    '
    '       Návratová hodnota:  Logická proměnná určující, zda buď je vytvoření nového 
    '                           souboru uživatelem potvrzeno nebo buď je již soubor
    '                           vytvořen, takže dialogové okno není nutné ani zobrazovat
    '
    ' ***************************************************************************************
    Private Function PlacedNewFile(ByVal oCreatedFile As IConfigFile, ByRef txtFile As TextBox, _
                                  ByVal strTitle As String, ByVal strFilter As String, _
                                  ByVal strStartName As String) As Boolean
        Dim bFinality As Boolean = False
        With sfdNewFile
            .Title = strTitle
            .Filter = strFilter
            ' An empty text box offers the default name. Otherwise the current path is offered
            ' again.
            If txtFile.Text.Trim() = String.Empty Then
                .FileName = strStartName
            Else
                .FileName = txtFile.Text.Trim()
            End If
            If .ShowDialog(Me) = DialogResult.OK Then
                Dim fi As FileInfo
                fi = New FileInfo(.FileName)
                ' The chosen file name is always replaced by strStartName in the chosen folder.
                ' Choosing "C:\App\x.config" gives "C:\App\start.config".
                If fi.Name <> strStartName Then
                    ' FullPath keeps a root folder such as "C:\" from getting a second separator.
                    .FileName = FullPath(fi.DirectoryName()) & strStartName
                End If
                fi = Nothing
                ' Setting the text fires txtConfigurationFile_TextChanged or
                ' txtDataFile_TextChanged while bModifyByUser is True. That handler already loads
                ' the file if it exists, or disables the pages if it does not, before the caller
                ' runs its own load with bNew = True.
                txtFile.Text = .FileName
                bFinality = True
            End If
        End With
        Return bFinality
    End Function

    ' ***************************************************************************************
    '
    '       Jméno:              SelectDataFile
    '
    '       Popis:              Procedura, která splňuje funkci vybrání správného a 
    '                           existujocího datového souboru, do kterého je uložen 
    '                           konfigurační soubor. Z hlediska uživatele je situace
    '                           závazná, ačkoli od vývojáře není limitována, pokud vyvolá
    '                           uložení se standardním programem (čislo nutností je značně
    '                           redukováno, proto je věc složitější)
    '
    '       Jméno parametrů:    txtFile, strTitle, strFilter, strFileName, strBadFileName
    '
    '       Typy parametrů:     txtFile ... TextBox
    '                           strTitle ... String
    '                           strFilter ... String
    '                           strFileName ... String
    '                           strBadFileName ... String
    '
    '       Popis parametrů:    txtFile ... Jméno pole, kam se zapisuje cesta k souboru
    '                           strTitle ... Název okna v titulku
    '                           strFilter ... Příponový filtr podle souborů, které se 
    '                                         mají vypsat
    '                           strFileName ... Hledaný jméno souboru
    '                           strBadFileName ... Text, který je vypsán v příspěvku 
    '                                              o špatném zvoleném souboru
    '
    ' ***************************************************************************************
    Private Sub SelectDataFile(ByRef txtFile As TextBox, ByVal strTitle As String, ByVal strFilter As String, ByVal strFileName As String, _
                      ByVal strBadFileName As String)
        With ofdOpenFile
            .Title = strTitle
            .Filter = strFilter
            If txtFile.Text.Trim() = String.Empty Then
                .FileName = strFileName
            Else
                .FileName = txtFile.Text.Trim()
            End If
            If .ShowDialog(Me) = DialogResult.OK Then
                Dim fi As FileInfo
                fi = New FileInfo(.FileName)
                ' A file that does not exist is never accepted here, even when its name is
                ' correct.
                If fi.Exists = True Then
                    ' Only the exact file name strFileName is accepted; the folder can be
                    ' anything.
                    If fi.Name = strFileName Then
                        ' Writing the path into the text box is what triggers the load, through
                        ' the TextChanged handler of that box.
                        txtFile.Text = .FileName
                    Else
                        MessageBox.Show(Me, strBadFileName, "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Else
                    MessageBox.Show(Me, "Soubor " & .FileName & " neexistuje!", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                fi = Nothing
            End If
        End With
    End Sub

    ' ***************************************************************************************
    '
    '       Jméno:              FullPath
    '
    '       Popis:              Funkce, která ověří, zda řetězec obsahuje na konci
    '                           oddělovač adresářů (System.IO.Path.DirectorySeparatorChar),
    '                           a pokud ne, tak jej přidá
    '
    '       Jméno parametrů:    strPath
    '
    '       Typy parametrů:     strPath ... String
    '
    '       Popis parametrů:    strPath ... Jméno adresáře, které se kontroluje
    '
    '       Návratová hodnota:  Jméno adresáře, který na konci již obsahuje oddělovač adresářů
    '
    ' ***************************************************************************************
    Private Function FullPath(ByVal strPath As String) As String
        ' The directory separator ("\" on Windows) is appended only when it is missing. "C:\App"
        ' and "C:\App\" both give "C:\App\".
        If strPath.EndsWith(System.IO.Path.DirectorySeparatorChar) = True Then
            FullPath = strPath
        Else
            FullPath = strPath & System.IO.Path.DirectorySeparatorChar
        End If
    End Function

    ' ***************************************************************************************
    '
    '       Jméno:              SetStatClassEnabled
    '
    '       Popis:              Procedura, která zajistí dekativaci polí úvodní statické
    '                           třídy, jestliže není zvolen typ spouštěného souboru jako 
    '                           Class Library (tedy program je EXE-soubor)
    '
    ' ***************************************************************************************
    Private Sub SetStatClassEnabled()
        ' The class name is used only for a DLL start assembly, so its fields are enabled only for
        ' that choice.
        lblClassName.Enabled = rbtDLLAssembly.Checked
        txtClassName.Enabled = rbtDLLAssembly.Checked
    End Sub

    ' ***************************************************************************************
    '
    '       Jméno:              SelectAnyFile
    '
    '       Popis:              Procedura, která vybere z nabízeného adresáře libovolný 
    '                           soubor (který již nemůže být datový, konfigurační soubor 
    '                           nebo již dříve vybraný soubor, který je editován v rámci
    '                           daného formuláře).
    '
    '       Jméno parametrů:    txtActual, strTitle, strFilter
    '
    '       Typy parametrů:     txtActual ... TextBox
    '                           strTitle ... String
    '                           strFilter ... String
    '
    '       Popis parametrů:    txtActual ... Jméno pole, do kterého se cesta k souboru nastaví
    '                           strTitle ... Jméno okna hlášeného v titulku
    '                           strFilter ... Filtr, který omezuje sadu souborů, které
    '                                         zobrazuje
    '
    ' ***************************************************************************************
    Private Sub SelectAnyFile(ByRef txtActual As TextBox, ByVal strTitle As String, ByVal strFilter As String)
        With ofdOpenFile
            .Title = strTitle
            .Filter = strFilter

            If txtActual.Text.Trim() <> String.Empty Then
                ' A stored relative path whose file no longer exists opens the dialog with no file
                ' name instead of a path the dialog cannot find.
                If System.IO.File.Exists(strRootDirectory & txtActual.Text.Trim()) = True Then
                    .FileName = strRootDirectory & txtActual.Text.Trim()
                Else
                    .FileName = String.Empty
                End If
            Else
                .FileName = String.Empty
            End If
            If .ShowDialog(Me) = DialogResult.OK Then
                ' The chosen file must lie under strRootDirectory and must not be the data file or
                ' the configuration file itself. While strRootDirectory is empty, StartsWith is
                ' true for every path and the full path is kept.
                If .FileName.StartsWith(strRootDirectory) And _
                    .FileName.Trim() <> txtDataFile.Text.Trim() And _
                    .FileName.Trim() <> txtConfigurationFile.Text.Trim() Then
                    ' Only the part after the root folder is stored. Root "C:\App\" with
                    ' "C:\App\bin\a.dll" gives "bin\a.dll".
                    txtActual.Text = .FileName.Substring(strRootDirectory.Length)
                Else
                    If .FileName.StartsWith(strRootDirectory) Then
                        MessageBox.Show(Me, "Vybraný soubor nemůže být totožný z datovým " & _
                                        "nebo konfiguračním souborem!", "Chyba", MessageBoxButtons.OK, _
                                        MessageBoxIcon.Error)
                    Else
                        MessageBox.Show(Me, "Vybraný soubor musí být v adresáři datového " & _
                                        "souboru nebo v některém jeho podadresáři!", "Chyba", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            End If
        End With
    End Sub

    ' ***************************************************************************************
    '
    '       Jméno:              CreateFilesTable
    '
    '       Popis:              Procedura, která vytvoří DataTable z daného DataSetu a nastaví
    '                           jeho sloupce
    '
    ' ***************************************************************************************
    Private Sub CreateFilesTable()
        ' The old table and data set are disposed and replaced. Code that still references the
        ' previous oFiles must not use it after this.
        If Not (oFiles Is Nothing) Then
            oFiles.Dispose()
            oFiles = Nothing
        End If
        If Not (oDS Is Nothing) Then
            oDS.Dispose()
            oDS = Nothing
        End If

        oDS = New DataSet
        ' The table name must match the data member used in SetDataBinding. The column names must
        ' match the constants used for reading and writing rows.
        oFiles = New DataTable("UpdatingFiles")
        With oFiles.Columns
            .Add(cstrFileName, GetType(String))
            .Add(cstrCopyToDirectory, GetType(Boolean))
            .Add(cstrCopyToGAC, GetType(Boolean))
            .Add(cstrActualizationByCreateDate, GetType(Boolean))
            .Add(cstrActualizationByModifyDate, GetType(Boolean))
        End With
        oDS.Tables.Add(oFiles)
    End Sub

    ' ***************************************************************************************
    '
    '       Jméno:              ContainsUpdatingFile
    '
    '       Popis:              Funkce, která kontroluje, zda v seznamu souborů pro 
    '                           aktualizaci není přítomen ten, který se zde právě zadává
    '
    '       Jméno parametrů:    intActualRow
    '
    '       Typy parametrů:     intActualRow ... Integer
    '
    '       Popis parametrů:    intActualRow ... Číslo aktuálního řádku (kvůli tomu, aby se
    '                                            neporovnával se stejným)
    '
    '       Návratová hodnota:  true, pokud je v seznamu zadávaný soubor už přítomen
    '
    ' ***************************************************************************************
    Private Function ContainsUpdatingFile(ByVal intActualRow As Integer) As Boolean
        Dim bFinality As Boolean = False
        Dim intIndex As Integer

        ' Returns True at the first row, other than intActualRow, whose file name equals the
        ' trimmed text.
        For intIndex = 0 To oFiles.Rows.Count - 1 Step 1
            If intIndex <> intActualRow Then
                If oFiles.Rows(intIndex).Item(cstrFileName) = txtUpdatingFile.Text.Trim() Then
                    bFinality = True
                    Exit For
                End If
            End If
        Next

        Return bFinality
    End Function

    ' ***************************************************************************************
    '
    '       Jméno:              ShowActualFilesRow
    '
    '       Popis:              Procedura, která nastaví vypsání jednoho řádku z DataSetu
    '                           do datového gridu
    '
    '       Jméno parametrů:    bOldModifyByUser
    '
    '       Typy parametrů:     bOldModifyByUser ... Boolean
    '
    '       Popis parametrů:    bOldModifyByUser ... Hodnota proměnné, kterou je programátor
    '                                                bezprostředně před voláním měl
    '                                                nastavenou proměnnou bModifyByUse
    '
    ' ***************************************************************************************
    Private Sub ShowActualFilesRow(ByVal bOldModifyByUser As Boolean)
        ' Filling the fields must not enable the per-file save button, so change tracking is off
        ' while they are set.
        bModifyByUser = False
        With oFiles.Rows
            ' All five values come from the row at dgrFiles.CurrentRowIndex, so a current row must
            ' exist (index >= 0) before this is called.
            txtUpdatingFile.Text = .Item(dgrFiles.CurrentRowIndex).Item(cstrFileName)
            rbtCreateDateUpdatingFile.Checked = .Item(dgrFiles.CurrentRowIndex).Item(cstrActualizationByCreateDate)
            rbtModifyDateUpdatingFile.Checked = .Item(dgrFiles.CurrentRowIndex).Item(cstrActualizationByModifyDate)
            rbtDirectory.Checked = .Item(dgrFiles.CurrentRowIndex).Item(cstrCopyToDirectory)
            rbtGAC.Checked = .Item(dgrFiles.CurrentRowIndex).Item(cstrCopyToGAC)
        End With
        ' The flag is restored to the value passed in, not forced to True. Callers that run with
        ' bModifyByUser False, such as loading, keep it False.
        bModifyByUser = bOldModifyByUser
    End Sub

    ' ***************************************************************************************
    '
    '       Jméno:              CutOutOfString
    '
    '       Popis:              Funkce, která vyřízne z řetězce daný podřetězec ve tvaru
    '                           STARTSTRING + VYPUSTENÝ ŘETĚZEC + ENDSTRING. Může ale řezat
    '                           bez vypuštěného řetězce. Pak se řetězec řeže na konci
    '
    '       Jméno parametrů:    strSource, strMark, intMaxLength, intMarkStartedFrom
    '
    '       Typy parametrů:     strSource ... String
    '                           strMark ... String
    '                           intMaxLength ... Integer 
    '                           intMarkStartedFrom ... Integer
    '          
    '       Popis parametrů:    strSource ... Výchozí řetězec
    '                           strMark ... Vypouštející řetězec (význam "...")
    '                           intMaxLength ... Maximální délka výstupního řetězce
    '                           intMarkStartedFrom ... Pozice, od které se tato značka
    '                                                  vkládá (uvedena pozice od 1)
    '
    '       Návratová hodnota:  Vypočítávaný a vracený řetězec
    '
    ' ***************************************************************************************
    Private Function CutOutOfString(ByVal strSource As String, ByVal strMark As String, ByVal intMaxLength As Integer, _
                                    ByVal intMarkStartedFrom As Integer) As String
        Dim intStartOfEnd As Integer

        ' A source no longer than intMaxLength is returned unchanged. For a 100-character name
        ' with limit 100 nothing is cut.
        If (intMaxLength >= strSource.Length) Then
            CutOutOfString = strSource
        Else
            ' Worked example with intMaxLength 100, intMarkStartedFrom 4 and mark "..." on a
            ' 150-character path: intStartOfEnd = 150 - (100 - 3 - 3) = 56. The result is the
            ' first 3 characters, then "...", then the last 94 characters, 100 characters in all.
            intStartOfEnd = strSource.Length - (intMaxLength - (intMarkStartedFrom - 1) - strMark.Length)
            ' intMarkStartedFrom counts from 1, so Substring(0, intMarkStartedFrom - 1) keeps the
            ' characters before that position. A value below 1 gives a negative length here.
            CutOutOfString = strSource.Substring(0, intMarkStartedFrom - 1) & strMark & _
                             strSource.Substring(intStartOfEnd)
        End If
    End Function

    ' ***************************************************************************************
    '
    '       Jméno:              LoadConfigFileToForm
    '
    '       Popis:              Procedura, která načte data z konfiguračního souboru a
    '                           přenese je na formulář
    '
    '       Jméno parametrů:    bNew
    '
    '       Typy parametrů:     bNew ... Boolean
    '
    '       Popis parametrů:    bNew ... Logická proměnná definující, zda se má soubor
    '                                    načítat do souboru, který je otevíraný již z editoru,
    '                                    nebo se načítá při otvírání již existujícího
    '                                    souboru
    '
    ' ***************************************************************************************
    Private Sub LoadConfigFileToForm(ByVal bNew As Boolean)
        ClearConfigurationFileData()

        Try
            ' The form's own flag bNew is passed on as LoadFile's second argument.
            oSourceConfigurationFile.LoadFile(txtConfigurationFile.Text.Trim(), bNew)
            bModifyByUser = False
            With oSourceConfigurationFile
                txtNetworkStorage.Text = .NetworkStorageDirectory
                chkSeekNetworkStorage.Checked = .SeekNetworkStorage
            End With
            bModifyByUser = True
            tbpConfigurationFile.Enabled = True
            bttSave.Enabled = False
            bttOk.Enabled = True
        Catch exeActual As Exception
            MessageBox.Show(Me, exeActual.Message, "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Clearing the path fires txtConfigurationFile_TextChanged, which finds no file and
            ' disables the configuration page.
            txtConfigurationFile.Text = String.Empty
            ClearConfigurationFileData()
            tbpConfigurationFile.Enabled = False
            ' OK needs at least one of the two files to be loaded and existing. Here that can only
            ' be the data file.
            bttOk.Enabled = (oSourceDataFile.FileName <> String.Empty AndAlso _
                System.IO.File.Exists(oSourceDataFile.FileName))
        End Try
    End Sub

    ' ***************************************************************************************
    '
    '       Jméno:              LoadDataFileToForm
    '
    '       Popis:              Procedura, která načte data z datového souboru a
    '                           přenese je na formulář
    '
    '       Jméno parametrů:    bNew
    '
    '       Typy parametrů:     bNew ... Boolean
    '
    '       Popis parametrů:    bNew ... Logická proměnná definující, zda se má soubor
    '                                    načítat do souboru, který je otevíraný již z editoru,
    '                                    nebo se načítá při otvírání již existujícího
    '                                    souboru
    '
    ' ***************************************************************************************
    Private Sub LoadDataFileToForm(ByVal bNew As Boolean)
        Dim intIndex As Integer
        Dim fiDta As FileInfo
        Dim drAdd As DataRow

        ' ClearDataFileData unbinds the grid before rows are added again. Callers must create an
        ' empty table with CreateFilesTable first, because rows are only appended here.
        ClearDataFileData()

        Try
            ' If LoadFile throws, nothing below runs and the Catch block resets the data part of
            ' the form.
            oSourceDataFile.LoadFile(txtDataFile.Text.Trim(), bNew)
            bModifyByUser = False
            With oSourceDataFile
                chkUpdateDataFile.Checked = .UpdatingDataFile
                ' Each radio button is set from its own comparison. A version-control value that
                ' is neither kind leaves both unchecked.
                rbtCreateDate.Checked = (.GlobalKindOfVersionControl = FileKindOfVersionControl.ByCreatedDate)
                rbtModifyDate.Checked = (.GlobalKindOfVersionControl = FileKindOfVersionControl.ByModifyDate)
                txtPictureForSplashWindow.Text = .PictureFileForSplashWindow

                chkUpdatingAllFiles.Checked = .UpdatingAllFiles

                'Načtení aktualizačních souborů
                For intIndex = 0 To oSourceDataFile.FileListCount - 1 Step 1
                    drAdd = oFiles.NewRow()
                    drAdd.Item(cstrFileName) = oSourceDataFile(intIndex).FileName
                    drAdd.Item(cstrCopyToDirectory) = oSourceDataFile(intIndex).CopyToDirectory
                    drAdd.Item(cstrCopyToGAC) = oSourceDataFile(intIndex).CopyToGAC
                    drAdd.Item(cstrActualizationByCreateDate) = (oSourceDataFile(intIndex).FileVersionControl = FileKindOfVersionControl.ByCreatedDate)
                    drAdd.Item(cstrActualizationByModifyDate) = (oSourceDataFile(intIndex).FileVersionControl = FileKindOfVersionControl.ByModifyDate)
                    oFiles.Rows.Add(drAdd)
                Next
                oFiles.AcceptChanges()
                ' Binding happens only after all rows are added and accepted. The table name
                ' "UpdatingFiles" given here must match the name set in CreateFilesTable.
                dgrFiles.SetDataBinding(oDS, "UpdatingFiles")
                ' A current row exists only when the table has rows; Mono's DataGrid reports
                ' row 0 for an empty table, where .NET reports -1.
                intActualGridRow = -1
                If (oFiles.Rows.Count > 0) Then
                    ' bModifyByUser is False at this point, so the row is shown without being
                    ' marked as changed.
                    ShowActualFilesRow(bModifyByUser)
                    intActualGridRow = dgrFiles.CurrentRowIndex
                End If

                txtStopActualizationAlert.Text = .AlertForStopActualization
                txtNotFoundFileAlert.Text = .AlertForNotExistFile
                txtNotFoundDirectoryAlert.Text = .AlertForNotExistUpdatingDirectory
                txtNotCopyAlert.Text = .AlertForNotCopyFile
                txtNotFoundGAC.Text = .AlertForNotFindGAC
                txtNotRegistrationGAC.Text = .AlertForNotGACRegistration

                rbtEXEAssembly.Checked = (.StartAssemblyType = AssemblyType.Application)
                rbtDLLAssembly.Checked = (.StartAssemblyType = AssemblyType.ClassLibrary)
                txtAssemblyName.Text = .StartAssembly
                txtClassName.Text = .StartingClass
                chkUseCommandlineArguments.Checked = .UsingCommandlineArguments
                txtCommandlineArguments.Text = .AssemblyParameters
            End With
            bModifyByUser = True
            ' With no files listed the fields start a new entry, which saving adds.
            bNewFile = (oFiles.Rows.Count = 0)

            'Zjištění adresáře datového souboru
            fiDta = New FileInfo(oSourceDataFile.FileName)
            ' The root folder is taken from the loaded data file and always ends with the directory
            ' separator.
            ' Every file in the update list is stored relative to it.
            strRootDirectory = FullPath(fiDta.DirectoryName)
            fiDta = Nothing

            SetEnabledDataFilePanels(True)
            bttSaveUpdatingFile.Enabled = False
            bttDeleteUpdatingFile.Enabled = (oFiles.Rows.Count > 0)
            ' Saving is disabled last, after all fields are set, so the form starts out unchanged.
            bttSave.Enabled = False
            bttOk.Enabled = True
        Catch exeActual As Exception
            MessageBox.Show(Me, exeActual.Message, "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Clearing the path fires txtDataFile_TextChanged. Because the file "" does not exist,
            ' that handler disables the data pages.
            txtDataFile.Text = String.Empty
            ClearDataFileData()
            SetEnabledDataFilePanels(False)
            ' OK stays available when the configuration file is still usable. The same rule is
            ' applied in LoadDataFile.
            bttOk.Enabled = (oSourceConfigurationFile.FileName <> String.Empty AndAlso _
                System.IO.File.Exists(oSourceConfigurationFile.FileName))
        End Try
    End Sub

#End Region


End Class
