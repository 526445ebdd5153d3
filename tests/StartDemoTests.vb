Imports StartDemo.StartDemo

Public Class StartDemoTests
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
End Class
