Imports System.Data
Imports SDADemo.SDADemo

''' <summary>SDADemo's data file jobs, through the form's own controls.</summary>
Public Class DataFileFormTests
    Inherits FormTests

    ''' <summary>
    ''' Every value here is the opposite of what a new data file gets in NewDataFile
    ''' (UpdatingDataFile False against checked, GlobalKindOfVersionControl 0 against modify date,
    ''' UpdatingAllFiles False against checked, StartAssemblyType 1 against EXE), so OpensDataFile
    ''' can tell a loaded value from a default.
    ''' </summary>
    Friend Shared Function Parameters() As Dictionary(Of String, Object)
        Return New Dictionary(Of String, Object) From {
            {"UpdatingDataFile", False}, {"GlobalKindOfVersionControl", 0}, {"UpdatingAllFiles", False},
            {"AlertForStopActualization", "stop"}, {"AlertForNotExistFile", "nofile {0}"},
            {"AlertForNotExistUpdatingDirectory", "nodir {0}"}, {"AlertForNotCopyFile", "nocopy {0}"},
            {"AlertForNotFindGAC", "nogac"}, {"AlertForNotGACRegistration", "noreg {0}"},
            {"PictureFileForSplashWindows", "splash.bmp"}, {"StartAssemblyType", 1},
            {"StartAssembly", "TestDLL.dll"}, {"StartingClass", "TestDLL.TestStartClass"},
            {"UsingCommandlineArguments", True}, {"AssemblyParameters", "-p 1"}}
    End Function

    ''' <summary>A folder with start.config, start.dat listing two files, and those files.</summary>
    Private Shared Function Folder() As String
        Dim strDir As String = Paths.NewFolder()
        Directory.CreateDirectory(Path.Combine(strDir, "lib"))
        ' Each file holds its own name as content; other.txt is kept out of start.dat so
        ' EditsFileList can add it as a third row.
        For Each strFile As String In {"app.exe", "lib/x.dll", "other.txt"}
            File.WriteAllText(Path.Combine(strDir, strFile), strFile)
        Next
        ' start.config sits in the same folder as start.dat, which SaveRules needs because saving
        ' refuses a pair from different folders.
        File.WriteAllText(Path.Combine(strDir, "start.config"), "<Configuration />")
        ' The two entries are written in this order, so the tests can index row 0 as app.exe and
        ' row 1 as lib\x.dll.
        StartDat.Write(Path.Combine(strDir, "start.dat"), Parameters(), {"app.exe", True, False, 0}, {"lib\x.dll", False, True, 1})
        Return strDir
    End Function

    ''' <summary>
    ''' Called afresh after every load instead of being cached, so it always reads the table the
    ''' grid is bound to at that moment, for example the empty one after switching to strEmpty.
    ''' </summary>
    Private Shared Function Rows(ByVal f As DataConfigurationForm) As DataRowCollection
        Return CType(f.dgrFiles.DataSource, DataSet).Tables("UpdatingFiles").Rows
    End Function

    ''' <summary>
    ''' Only the text is set and no button is pressed: the tests rely on the change of
    ''' txtDataFile.Text to load the file.
    ''' </summary>
    Private Shared Function Opened(ByVal strDir As String) As DataConfigurationForm
        Dim f As DataConfigurationForm = SDADemoTests.Open()
        f.txtDataFile.Text = Path.Combine(strDir, "start.dat")
        Return f
    End Function

    ' Every value of start.dat in its field, the file list in the grid; a bad file.
    <Fact>
    Public Sub OpensDataFile()
        Using f As DataConfigurationForm = Opened(Folder())
            Assert.True(f.tbpBasicSettings.Enabled And f.tbpFileList.Enabled And f.tbpAlerts.Enabled And f.tbpAssembly.Enabled)
            Assert.False(f.chkUpdateDataFile.Checked)
            ' GlobalKindOfVersionControl 0 from Parameters shows as the create-date choice.
            Assert.True(f.rbtCreateDate.Checked)
            Assert.False(f.rbtModifyDate.Checked)
            Assert.Equal("splash.bmp", f.txtPictureForSplashWindow.Text)
            Assert.False(f.chkUpdatingAllFiles.Checked)
            Assert.Equal({"stop", "nofile {0}", "nodir {0}", "nocopy {0}", "nogac", "noreg {0}"},
                         {f.txtStopActualizationAlert.Text, f.txtNotFoundFileAlert.Text, f.txtNotFoundDirectoryAlert.Text, f.txtNotCopyAlert.Text, f.txtNotFoundGAC.Text, f.txtNotRegistrationGAC.Text})
            ' StartAssemblyType 1 shows as the DLL choice.
            Assert.True(f.rbtDLLAssembly.Checked)
            Assert.Equal("TestDLL.dll", f.txtAssemblyName.Text)
            Assert.Equal("TestDLL.TestStartClass", f.txtClassName.Text)
            Assert.True(f.chkUseCommandlineArguments.Checked)
            Assert.Equal("-p 1", f.txtCommandlineArguments.Text)
            Assert.Equal(2, Rows(f).Count)
            Assert.Equal({"lib\x.dll", False, True, False, True}, Rows(f)(1).ItemArray)
            ' The edit fields show row 0 after a load, so the current row starts at the first
            ' entry.
            Assert.Equal("app.exe", f.txtUpdatingFile.Text)
            Assert.True(f.rbtCreateDateUpdatingFile.Checked And f.rbtDirectory.Checked)
            ' Nothing has been edited since the load, so saving is off.
            Assert.False(f.bttSave.Enabled)

            ' A file with no files to update leaves nothing to delete.
            Dim strEmpty As String = Path.Combine(Paths.NewFolder(), "start.dat")
            ' Parameters only, no entries.
            StartDat.Write(strEmpty, Parameters())
            f.txtDataFile.Text = strEmpty
            ' The delete button follows the row count: with 0 rows there is nothing to delete.
            Assert.Equal(0, Rows(f).Count)
            Assert.False(f.bttDeleteUpdatingFile.Enabled)
            ' Its fields start a new entry: a name typed and saved is added.
            File.WriteAllText(Path.Combine(Path.GetDirectoryName(strEmpty), "a.txt"), "a")
            f.tbcConfiguration.SelectedTab = f.tbpFileList
            f.txtUpdatingFile.Text = "a.txt"
            f.bttSaveUpdatingFile.PerformClick()
            Assert.Equal("a.txt", Rows(f).Cast(Of DataRow)().Single().Item("FileName"))
            ' Saving here clears the unsaved state, so loading the bad file below raises only its
            ' error and not the unsaved-edits question SaveRules shows.
            f.bttSave.PerformClick()

            Dim strBad As String = Path.Combine(Paths.NewFolder(), "start.dat")
            File.WriteAllText(strBad, "not a data file")
            ' The answer is queued before the assignment, because the error box opens while the
            ' text is being set.
            Dim oAnswers As Answers = New Answers().Message("Chyba", "OK").Start()
            f.txtDataFile.Text = strBad
            Assert.Single(oAnswers.Messages)
            Assert.False(f.tbpBasicSettings.Enabled Or f.tbpFileList.Enabled Or f.tbpAlerts.Enabled Or f.tbpAssembly.Enabled)
        End Using
    End Sub

    ' A new start.dat holds the defaults and an empty list.
    <Fact>
    Public Sub NewDataFile()
        Dim strDir As String = Paths.NewFolder()
        Using f As DataConfigurationForm = SDADemoTests.Open()
            Dim oAnswers As Answers = New Answers().FileName("Nový datový soubor", Path.Combine(strDir, "x.dat")).Start()
            f.bttNewDataFile.PerformClick()
            Assert.True(oAnswers.Done)
            Assert.Equal(Path.Combine(strDir, "start.dat"), f.txtDataFile.Text)
            Assert.True(f.tbpBasicSettings.Enabled And f.tbpAssembly.Enabled)
            Assert.Equal(0, Rows(f).Count)
            ' Each of these is the opposite of the value Parameters gives, so these are the form's
            ' defaults.
            Assert.True(f.chkUpdateDataFile.Checked And f.rbtModifyDate.Checked And f.chkUpdatingAllFiles.Checked And f.rbtEXEAssembly.Checked)
            Assert.StartsWith("Upozornění!", f.txtStopActualizationAlert.Text)
            ' The default start assembly is EXE, and AssemblyAndUpdateAllFields shows EXE disables
            ' the class name.
            Assert.False(f.txtClassName.Enabled)
        End Using
        ' With unsaved edits it asks first; Yes keeps them.
        Using f As DataConfigurationForm = Opened(Folder())
            f.txtCommandlineArguments.Text = "-q"
            ' Both the new-file dialog and the warning about the unsaved edit are answered.
            Dim oAnswers As Answers = New Answers().FileName("Nový datový soubor", Path.Combine(strDir, "x.dat")).Message("Upozornění", "Yes").Start()
            f.bttNewDataFile.PerformClick()
            Assert.True(oAnswers.Done)
            ' With Yes the open file stays: the edit and its two rows remain, and the new file's
            ' defaults are not loaded.
            Assert.Equal("-q", f.txtCommandlineArguments.Text)
            Assert.Equal(2, Rows(f).Count)
        End Using
    End Sub

    ' The list of files to update, edited through the fields below the grid.
    <Fact>
    Public Sub EditsFileList()
        Dim strDir As String = Folder()
        Using f As DataConfigurationForm = Opened(strDir)
            f.tbcConfiguration.SelectedTab = f.tbpFileList
            ' A new entry clears the name field and disables delete, because no row is current.
            f.bttNewUpdatingFile.PerformClick()
            Assert.Equal(String.Empty, f.txtUpdatingFile.Text)
            Assert.False(f.bttDeleteUpdatingFile.Enabled)

            f.rbtGAC.Checked = True
            ' One error per save in the loop, in order: empty name, a name with no file in the
            ' data folder, and app.exe, which is already listed.
            Dim oAnswers As Answers = New Answers().Message("Chyba", "OK").Message("Chyba", "OK").Message("Chyba", "OK").Start()
            For Each strName As String In {"", "missing.txt", "app.exe"}
                f.txtUpdatingFile.Text = strName
                f.bttSaveUpdatingFile.PerformClick()
            Next
            Assert.Contains("Musíte zadat jméno", oAnswers.Messages(0))
            Assert.Contains("Specifikovaný soubor neexistuje!", oAnswers.Messages(1))
            Assert.Contains("již máte v seznamu", oAnswers.Messages(2))
            ' None of the three was added.
            Assert.Equal(2, Rows(f).Count)

            ' Mono's grid moves to the added row while the row is saved, so it asks once more.
            oAnswers = New Answers().FileName("Výběr souboru", Path.Combine(strDir, "other.txt")).Start()
            f.bttFindUpdatingFile.PerformClick()
            ' The dialog returned a full path, but the field holds only the name relative to the
            ' data file's folder.
            Assert.Equal("other.txt", f.txtUpdatingFile.Text)
            oAnswers = New Answers().Message("Otázka", "No").Start()
            f.bttSaveUpdatingFile.PerformClick()
            ' The new row is appended after the two loaded rows, at index 2.
            Assert.Equal({"other.txt", False, True, False, True}, Rows(f)(2).ItemArray)
            ' Adding a row counts as an unsaved change.
            Assert.True(f.bttSave.Enabled)

            ' Editing a row keeps its place; leaving unsaved edits asks first.
            f.dgrFiles.CurrentRowIndex = 0
            Assert.Equal("app.exe", f.txtUpdatingFile.Text)
            f.rbtModifyDateUpdatingFile.Checked = True
            f.bttSaveUpdatingFile.PerformClick()
            ' The row is updated in place at index 0, not appended.
            Assert.Equal({"app.exe", True, False, False, True}, Rows(f)(0).ItemArray)
            ' Yes keeps the edits, which are then saved to their own row.
            File.WriteAllText(Path.Combine(strDir, "new.txt"), "new")
            ' new.txt is typed while row 0 is current; the modify-date choice from the last save
            ' is still in the fields.
            f.txtUpdatingFile.Text = "new.txt"
            oAnswers = New Answers().Message("Otázka", "Yes").Start()
            f.dgrFiles.CurrentRowIndex = 1
            f.bttSaveUpdatingFile.PerformClick()
            Assert.Equal({"new.txt", True, False, False, True}, Rows(f)(0).ItemArray)
            Assert.Equal("lib\x.dll", Rows(f)(1).Item("FileName"))
            f.rbtGAC.Checked = True
            oAnswers = New Answers().Message("Otázka", "No").Start()
            f.dgrFiles.CurrentRowIndex = 2
            ' Only one question is asked, and No drops the GAC choice.
            Assert.Single(oAnswers.Messages)
            Assert.Equal("other.txt", f.txtUpdatingFile.Text)
            ' Row 0 still has CopyToDirectory True, so the discarded GAC change was not written.
            Assert.True(Rows(f)(0).Item("CopyToDirectory"))

            ' Deleting the last row moves to the one before it.
            f.dgrFiles.CurrentRowIndex = 2
            ' With three rows and index 2 current, the delete leaves two rows and moves to index
            ' 1.
            f.bttDeleteUpdatingFile.PerformClick()
            Assert.Equal(2, Rows(f).Count)
            Assert.Equal(1, f.dgrFiles.CurrentRowIndex)
            Assert.Equal("lib\x.dll", f.txtUpdatingFile.Text)
            ' The last of two rows, then the only one; an empty list leaves nothing to delete.
            f.bttDeleteUpdatingFile.PerformClick()
            Assert.Equal("new.txt", f.txtUpdatingFile.Text)
            f.bttDeleteUpdatingFile.PerformClick()
            Assert.Equal(0, Rows(f).Count)
            Assert.False(f.bttDeleteUpdatingFile.Enabled)
            ' With no rows left the fields are cleared, as after bttNewUpdatingFile.
            Assert.Equal(String.Empty, f.txtUpdatingFile.Text)
        End Using
    End Sub

    ' The class name only for a DLL, its file filter, update-all and bttSave.
    <Fact>
    Public Sub AssemblyAndUpdateAllFields()
        Using f As DataConfigurationForm = Opened(Folder())
            ' The loaded file is a DLL, so the class name starts enabled.
            Assert.True(f.txtClassName.Enabled)
            f.tbcConfiguration.SelectedTab = f.tbpAssembly
            f.rbtEXEAssembly.Checked = True
            ' Or reads both values, so neither the text box nor its label may stay enabled.
            Assert.False(f.txtClassName.Enabled Or f.lblClassName.Enabled)
            ' Switching the assembly type counts as an unsaved change.
            Assert.True(f.bttSave.Enabled)
            Dim strFilter As String = Nothing
            ' The handler reads the filter while the file dialog is still open, then cancels so
            ' nothing is chosen.
            Dim oAnswers As Answers = New Answers().Add("Vyber soubor spouštěné assembly", Sub(d)
                    strFilter = f.ofdOpenFile.Filter
                    Answers.Press(d, "Cancel")
                End Sub).Start()
            f.bttAssemblyFind.PerformClick()
            Assert.StartsWith("Exekuční soubor aplikace (*.exe)", strFilter)
            f.chkUpdatingAllFiles.Checked = True
            ' Updating all files disables the whole group of per-file controls.
            Assert.False(f.grbUpdatingFiles.Enabled)
        End Using
    End Sub

    ' Saving needs both files in one folder; OK closes; another load asks first.
    <Fact>
    Public Sub SaveRules()
        Dim strDir As String = Folder()
        Using f As DataConfigurationForm = Opened(strDir)
            f.txtConfigurationFile.Text = Path.Combine(strDir, "start.config")
            f.txtCommandlineArguments.Text = "-q"
            ' Editing the arguments enables saving; saving then turns it off again.
            Assert.True(f.bttSave.Enabled)
            f.bttSave.PerformClick()
            Assert.False(f.bttSave.Enabled)

            ' The configuration now comes from another new folder, so it no longer shares a folder
            ' with start.dat.
            f.txtConfigurationFile.Text = Path.Combine(Folder(), "start.config")
            f.txtCommandlineArguments.Text = "-r"
            Dim oAnswers As Answers = New Answers().Message("Chyba", "OK").Start()
            f.bttSave.PerformClick()
            Assert.Contains("musí ležet ve stejném adresáři", oAnswers.Messages.Single())
            ' The failed save leaves the edits unsaved, so saving stays enabled.
            Assert.True(f.bttSave.Enabled)

            oAnswers = New Answers().Message("Upozornění", "Yes").Start()
            ' Loading another file with unsaved edits raises one warning; Yes keeps the current
            ' edits, as in NewDataFile.
            f.txtDataFile.Text = Path.Combine(Folder(), "start.dat")
            Assert.Single(oAnswers.Messages)
            Assert.Equal("-r", f.txtCommandlineArguments.Text)
            Assert.True(f.bttSave.Enabled)

            oAnswers = New Answers().Message("Chyba", "OK").Start()
            ' OK with the mismatched pair still reports one error, and the form is hidden
            ' afterwards.
            f.bttOk.PerformClick()
            Assert.True(oAnswers.Done)
            Assert.False(f.Visible)
        End Using
    End Sub

    ''' <summary>
    ''' An unknown parameter name makes the DataFile constructor throw; Assert.Throws(Of Exception)
    ''' requires exactly Exception, not a subclass.
    ''' </summary>
    <Fact>
    Public Sub UnknownParameterIsBadFormat()
        Dim strFile As String = Path.Combine(Paths.NewFolder(), "start.dat")
        StartDat.Write(strFile, New Dictionary(Of String, Object) From {{"Colour", "red"}})
        Assert.Equal("Bad format of data file!", Assert.Throws(Of Exception)(Function() New DataFile(strFile)).Message)
    End Sub
End Class
