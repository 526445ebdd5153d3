Imports SDADemo.SDADemo

Public Class SDADemoTests
    Inherits FormTests

    ''' <summary>
    ''' Answers and the in-process tests match this text exactly against Form.Text, so it has to
    ''' equal the form's caption character for character, accents included.
    ''' </summary>
    Private Const FormTitle As String = "Konfigurace datového a konfiguračního souboru - demo verze"

    ''' <summary>The configuration form, shown and loaded as Main shows it.</summary>
    Friend Shared Function Open() As DataConfigurationForm
        ' Show is modeless, so the form is loaded and left open for the test to drive, and
        ' DoEvents lets its queued messages run before any control is read.
        Dim f As New DataConfigurationForm()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' The file is always named start.config, the only name the form accepts, and the body is
    ''' written as given with no XML check, so a broken body can be fed on purpose.
    ''' </summary>
    Private Shared Function WriteConfig(ByVal strDir As String, ByVal strBody As String) As String
        Dim strFile As String = Path.Combine(strDir, "start.config")
        File.WriteAllText(strFile, strBody)
        Return strFile
    End Function

    ' The demo info window, then the configuration form with its six tabs.
    <Fact>
    Public Sub MainShowsDemoInfoThenConfigurationForm()
        ' Stays -1 if the configuration form's step never runs, so a missed window can't pass the
        ' tab count by accident.
        Dim intTabs As Integer = -1
        ' The steps are queued and the timer started before Main, because Main blocks in its modal
        ' windows; the timer ticks inside those modal loops and answers the demo info window
        ' first, then the configuration form once it appears.
        Dim oAnswers As Answers = New Answers().Add("Informace k demo verzi", Sub(f) Answers.Press(f, "Zavřít")) _
            .Add(FormTitle, Sub(f)
                                intTabs = Answers.Find(Of TabControl)(f, "tbcConfiguration").TabCount
                                Answers.Press(f, "Zavřít")
                            End Sub).Start()
        ' Returns only when both windows are closed; if one never shows, the 20-second limit
        ' closes every open form and Done stays False.
        StartProgram.Main()
        Assert.True(oAnswers.Done)
        Assert.Equal(6, intTabs)
    End Sub

    ' A start.config chosen in the open dialog, another name refused, a bad file reported.
    <Fact>
    Public Sub OpensConfigurationFile()
        Dim strDir As String = Paths.NewFolder()
        Dim strFile As String = WriteConfig(strDir, "<Configuration><NetworkStorageDirectory>\\srv\upd</NetworkStorageDirectory><SeekNetworkStorage>False</SeekNetworkStorage></Configuration>")
        ' An existing file beside start.config, so the dialog returns a real file that is refused
        ' only for its name.
        File.WriteAllText(Path.Combine(strDir, "other.config"), "")
        Using f As DataConfigurationForm = Open()
            Assert.False(f.tbpConfigurationFile.Enabled)
            ' The open dialog is answered first, then the error box it raises; Single checks that
            ' exactly one message box was shown.
            Dim oAnswers As Answers = New Answers().FileName("Konfigurační soubor", Path.Combine(strDir, "other.config")).Message("Chyba", "OK").Start()
            f.bttFindConfigurationFile.PerformClick()
            Assert.Contains("musí mít jméno start.config", oAnswers.Messages.Single())
            Assert.Equal(String.Empty, f.txtConfigurationFile.Text)

            ' A new Answers is needed because the earlier one has emptied its queue and stopped
            ' its timer.
            oAnswers = New Answers().FileName("Konfigurační soubor", strFile).Start()
            f.bttFindConfigurationFile.PerformClick()
            Assert.Equal(strFile, f.txtConfigurationFile.Text)
            Assert.True(f.tbpConfigurationFile.Enabled)
            Assert.Equal("\\srv\upd", f.txtNetworkStorage.Text)
            Assert.False(f.chkSeekNetworkStorage.Checked)
            ' Save stays off because nothing has been edited since the load, while OK is already
            ' on.
            Assert.False(f.bttSave.Enabled)
            Assert.True(f.bttOk.Enabled)

            ' Named start.config but in another folder, so only its content can be refused.
            Dim strBad As String = WriteConfig(Paths.NewFolder(), "<Configuration><Other /></Configuration>")
            oAnswers = New Answers().Message("Chyba", "OK").Start()
            ' Setting Text loads the file at once, and its error box is answered by the timer
            ' before this assignment returns.
            f.txtConfigurationFile.Text = strBad
            Assert.Equal({"Bad format of configuration file!"}, oAnswers.Messages)
            Assert.False(f.tbpConfigurationFile.Enabled)
            Assert.Equal(String.Empty, f.txtConfigurationFile.Text)
        End Using
    End Sub

    ' A new start.config, always named so, in the folder chosen in the save dialog.
    <Fact>
    Public Sub NewConfigurationFile()
        Dim strDir As String = Paths.NewFolder()
        Using f As DataConfigurationForm = Open()
            ' mine.xml is typed in, yet only its folder is kept and the file is named
            ' start.config.
            Dim oAnswers As Answers = New Answers().FileName("Nový konfigurační soubor", Path.Combine(strDir, "mine.xml")).Start()
            f.bttNewConfigurationFile.PerformClick()
            Assert.True(oAnswers.Done)
            Assert.Equal(Path.Combine(strDir, "start.config"), f.txtConfigurationFile.Text)
            Assert.True(f.tbpConfigurationFile.Enabled)
            ' A new file starts from the defaults: no storage path and searching on.
            Assert.Equal(String.Empty, f.txtNetworkStorage.Text)
            Assert.True(f.chkSeekNetworkStorage.Checked)
        End Using
    End Sub

    ' The loaded file's name in the status bar, shortened past 100 characters.
    <Fact>
    Public Sub StatusBarShowsShortenedFileName()
        ' The path is well over 100 characters, for example 160, and the status text is then its
        ' first 3 characters, "...", and its last 94, which makes exactly 100.
        Dim strDir As String = Path.Combine(Paths.NewFolder(), New String("d"c, 90) & "end")
        Directory.CreateDirectory(strDir)
        Dim strFile As String = WriteConfig(strDir, "<Configuration />")
        Using f As DataConfigurationForm = Open()
            f.txtConfigurationFile.Text = strFile
            ' Only the second tab shows the file name; the first and third leave the panel empty.
            f.tbcConfiguration.SelectedIndex = 1
            Assert.Equal(strFile.Substring(0, 3) & "..." & strFile.Substring(strFile.Length - 94), f.sbpFile.Text)
            f.tbcConfiguration.SelectedIndex = 2
            Assert.Equal(String.Empty, f.sbpFile.Text)
            f.tbcConfiguration.SelectedIndex = 0
            Assert.Equal(String.Empty, f.sbpFile.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ConfigurationFileFormat()
        ' SeekNetworkStorage is read regardless of case here, so FALSE loads as False.
        Dim strFile As String = WriteConfig(Paths.NewFolder(), "<?xml version=""1.0""?><Configuration><NetworkStorageDirectory>x</NetworkStorageDirectory><SeekNetworkStorage>FALSE</SeekNetworkStorage></Configuration>")
        Dim oConfig As New ConfigurationFile(strFile)
        Assert.Equal("x", oConfig.NetworkStorageDirectory)
        Assert.False(oConfig.SeekNetworkStorage)

        ' A new file only takes the name and keeps the values.
        oConfig.LoadFile("new\start.config", True)
        Assert.Equal("new\start.config", oConfig.FileName)
        Assert.Equal("x", oConfig.NetworkStorageDirectory)

        ' Rejected are a comment before the root, an element not in the format, and a value that
        ' isn't a boolean word.
        For Each strBad As String In {"<?xml version=""1.0""?><!-- c --><Configuration />", "<Configuration><Seek /></Configuration>", "<Configuration><SeekNetworkStorage>1</SeekNetworkStorage></Configuration>"}
            File.WriteAllText(strFile, strBad)
            ' xUnit's Throws matches the exact type, so these errors have to be thrown as plain
            ' Exception, not as a subclass.
            Assert.Equal("Bad format of configuration file!", Assert.Throws(Of Exception)(Sub() oConfig.LoadFile(strFile)).Message)
            ' The failed load leaves the defaults under the new name.
            Assert.Equal(String.Empty, oConfig.NetworkStorageDirectory)
        Next
        ' With False a missing path is an error instead of the start of a new file.
        Assert.Equal("Don't exist configuration file!", Assert.Throws(Of Exception)(Sub() oConfig.LoadFile(strFile & ".none", False)).Message)
    End Sub
    ' The version and the licence from licence.txt beside the program, else the built-in terms.
    <Fact>
    Public Sub AboutShowsVersionAndLicence()
        ' licence.txt is written beside the test runner, and Finally deletes it so later tests see
        ' the built-in terms again.
        Dim strLicence As String = Path.Combine(Application.StartupPath, "licence.txt")
        Using f As New AboutProgram()
            Assert.Equal("Verze: 1.0.0", f.lblVersion.Text)
            Assert.StartsWith("Licenční podmínky (zkrácená verze)", f.txtLicence.Text)
        End Using
        File.WriteAllText(strLicence, "Vlastní licence")
        Try
            Using f As New AboutProgram()
                Assert.Equal("Vlastní licence", f.txtLicence.Text)
            End Using
        Finally
            File.Delete(strLicence)
        End Try
    End Sub
    ' The shell's folder browser (its stand-in) fills the network storage box.
    <Fact>
    Public Sub FindNetworkStoragePathUsesFolderBrowser()
        Using f As DataConfigurationForm = Open()
            f.txtConfigurationFile.Text = WriteConfig(Paths.NewFolder(), "<Configuration />")
            f.tbcConfiguration.SelectedTab = f.tbpConfigurationFile
            ' The variable is process-wide and sets what the folder browser returns, so it is
            ' cleared in Finally.
            Environment.SetEnvironmentVariable("SHELL_BROWSE_FOLDER", "/srv/update")
            Try
                f.btnFindNetworkStoragePath.PerformClick()
                Assert.Equal("/srv/update", f.txtNetworkStorage.Text)
                Assert.True(f.bttSave.Enabled)
            Finally
                Environment.SetEnvironmentVariable("SHELL_BROWSE_FOLDER", Nothing)
            End Try
            ' With the variable cleared the browser returns nothing, and the box keeps the path it
            ' already had.
            f.btnFindNetworkStoragePath.PerformClick()
            Assert.Equal("/srv/update", f.txtNetworkStorage.Text)
        End Using
    End Sub
End Class
