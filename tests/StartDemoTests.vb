Imports StartDemo.StartDemo

Public Class StartDemoTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Application.DoEvents()
    End Sub

    ''' <summary>A folder with the launcher and what it starts, as it is installed.</summary>
    Private Shared Function Install() As String
        Dim strDir As String = Paths.NewFolder()
        For Each strFile As String In {"StartDemo.exe", "TestEXE.exe", "TestDLL.dll", "RenbeRia.Directory.dll"}
            File.Copy(Path.Combine(Paths.Bin, strFile), Path.Combine(strDir, strFile))
        Next
        Return strDir
    End Function

    ' Job 19: without start.config the launcher shows its error and ends.
    <Fact>
    Public Sub MissingConfigurationShowsErrorAndEnds()
        Dim strDir As String = Install()
        Using oChild As New Child(Path.Combine(strDir, "StartDemo.exe"), "")
            Child.Click("^Zav.*t$")
            Assert.Contains("Don't exist configuration file!", Child.MessageText("Error"))
            Child.Click("^OK$")
            Assert.True(oChild.Ended())
        End Using
    End Sub

    <Fact>
    Public Sub ConfigurationFileFormat()
        Dim strDir As String = Paths.NewFolder()
        Dim strFile As String = Path.Combine(strDir, "start.config")
        Dim oConfig As New ConfigurationFile()
        Assert.Equal(String.Empty, oConfig.NetworkStorageDirectory)
        Assert.True(oConfig.SeekNetworkStorage)

        File.WriteAllText(strFile, "<?xml version=""1.0""?><Configuration><NetworkStorageDirectory>a</NetworkStorageDirectory><NetworkStorageDirectory>b</NetworkStorageDirectory><SeekNetworkStorage>false</SeekNetworkStorage></Configuration>")
        oConfig = New ConfigurationFile(strFile)
        Assert.Equal("b", oConfig.NetworkStorageDirectory)
        Assert.False(oConfig.SeekNetworkStorage)

        ' A later load starts from the defaults again.
        File.WriteAllText(strFile, "<Configuration />")
        oConfig.LoadFile(strFile)
        Assert.Equal(String.Empty, oConfig.NetworkStorageDirectory)
        Assert.True(oConfig.SeekNetworkStorage)

        For Each strBad As String In {"<!-- c --><Configuration />", "<Configuration><Other /></Configuration>", "<Configuration><SeekNetworkStorage>ano</SeekNetworkStorage></Configuration>", "<Configuration>"}
            File.WriteAllText(strFile, strBad)
            Assert.Equal("Bad format of configuration file!", Assert.Throws(Of Exception)(Sub() oConfig.LoadFile(strFile)).Message)
        Next
        Assert.Equal("Don't exist configuration file!", Assert.Throws(Of Exception)(Sub() oConfig.LoadFile(Path.Combine(strDir, "none"))).Message)
    End Sub

    <Fact>
    Public Sub CommandLineSplitting()
        Dim oArgs As New CommandLineArguments("  -c   a ""b  c"" """" d  ")
        Assert.Equal({"-c", "a", """b  c""", """""", "d"}, Enumerable.Range(0, oArgs.ArgumentsCount).Select(Function(i) oArgs(i)).ToArray())
        Assert.Equal("a ""b  c"" ", oArgs.ReturnArguments(1, 2))
        Assert.Equal(String.Empty, oArgs.ReturnArguments(1, 0))
        Assert.Equal(0, New CommandLineArguments("   ").ArgumentsCount)
        Assert.Equal("Invalid command line arguments!", Assert.Throws(Of Exception)(Function() New CommandLineArguments("a ""b c")).Message)
    End Sub
    ' Job 20: the configuration window shows the values, Najít fills the box, Uložit applies them,
    ' Zavřít discards them.
    <Fact>
    Public Sub ConfigurationFormSavesOrDiscards()
        Dim oConfig As New ConfigurationFile()
        oConfig.NetworkStorageDirectory = "/old"
        oConfig.SeekNetworkStorage = False
        Using f As New ConfigurationForm()
            f.ConfigFile = oConfig
            f.Show()
            Assert.Equal("/old", f.txtNetworkStorage.Text)
            Assert.False(f.chkSeek.Checked)
            Environment.SetEnvironmentVariable("SHELL_BROWSE_FOLDER", "/srv/update")
            Try
                f.btnFind.PerformClick()
            Finally
                Environment.SetEnvironmentVariable("SHELL_BROWSE_FOLDER", Nothing)
            End Try
            Assert.Equal("/srv/update", f.txtNetworkStorage.Text)
            f.chkSeek.Checked = True
            f.bttSave.PerformClick()
            Assert.False(f.Visible)
        End Using
        Assert.Equal("/srv/update", oConfig.NetworkStorageDirectory)
        Assert.True(oConfig.SeekNetworkStorage)

        Using f As New ConfigurationForm()
            f.ConfigFile = oConfig
            f.Show()
            f.txtNetworkStorage.Text = "/other"
            f.chkSeek.Checked = False
            f.bttClose.PerformClick()
            Assert.False(f.Visible)
        End Using
        Assert.Equal("/srv/update", oConfig.NetworkStorageDirectory)
        Assert.True(oConfig.SeekNetworkStorage)
    End Sub
End Class
