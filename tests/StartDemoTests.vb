Imports StartDemo.StartDemo

''' <summary>
''' Each launcher test runs StartDemo.exe as its own Mono process in a fresh folder and reads its
''' windows through xdotool, whose patterns must stay ASCII; that is why captions are matched as
''' Zav.*t or Testovac with the accented letters left out.
''' </summary>
Public Class StartDemoTests
    Inherits FormTests

    ''' <summary>A folder with the launcher and what it starts, as it is installed.</summary>
    Private Shared Function Install() As String
        ' Every test gets its own copy of the built files from bin, so one test's start.config,
        ' start.dat and updated files can't reach another.
        Dim strDir As String = Paths.NewFolder()
        For Each strFile As String In {"StartDemo.exe", "TestEXE.exe", "TestDLL.dll", "RenbeRia.Directory.dll", "libkernel32.so"}
            File.Copy(Path.Combine(Paths.Bin, strFile), Path.Combine(strDir, strFile))
        Next
        Return strDir
    End Function

    ''' <summary>An installed launcher with its start.config and start.dat.</summary>
    Private Shared Function Install(ByVal strStorage As String, ByVal oParameters As Dictionary(Of String, Object), ParamArray aFiles As Object()()) As String
        Dim strDir As String = Install()
        ' SeekNetworkStorage is True only for a non-empty storage path, written as True or False
        ' by Boolean.ToString; "" therefore turns searching off.
        File.WriteAllText(Path.Combine(strDir, "start.config"), "<Configuration><NetworkStorageDirectory>" & strStorage & "</NetworkStorageDirectory><SeekNetworkStorage>" & (strStorage <> String.Empty).ToString() & "</SeekNetworkStorage></Configuration>")
        StartDat.Write(Path.Combine(strDir, "start.dat"), oParameters, aFiles)
        Return strDir
    End Function

    ''' <summary>start.dat values that start TestEXE with the arguments and "/p".</summary>
    Private Shared Function Exe(ParamArray aMore As Object()) As Dictionary(Of String, Object)
        ' The {0} in the two alerts is filled in by the launcher, so the tests expect text such as
        ' nodir /none/storage or noreg followed by the storage folder.
        Dim oParameters As New Dictionary(Of String, Object) From {
            {"StartAssembly", "TestEXE.exe"}, {"UsingCommandlineArguments", True}, {"AssemblyParameters", "/p"},
            {"AlertForStopActualization", ""}, {"AlertForNotExistUpdatingDirectory", "nodir {0}"}, {"AlertForNotGACRegistration", "noreg {0}"}}
        ' aMore holds name and value pairs that add or override keys; Exe("AssemblyParameters",
        ' "/fromstorage", "UpdatingAllFiles", False) runs the loop with i = 0 and i = 2.
        For i As Integer = 0 To aMore.Length - 1 Step 2
            oParameters(CStr(aMore(i))) = aMore(i + 1)
        Next
        Return oParameters
    End Function

    ''' <summary>Runs the launcher past its demo window.</summary>
    Private Shared Function Run(ByVal strDir As String, ByVal strArguments As String, Optional ByVal strWindir As String = Nothing) As Child
        Dim oChild As New Child(Path.Combine(strDir, "StartDemo.exe"), strArguments, strWindir)
        ' Every launch first shows the demo info window, and it must be closed before any later
        ' window can be looked for.
        Child.WaitWindow("^Informace k demo verzi$")
        Child.Click("^Zav.*t$")
        Return oChild
    End Function

    ''' <summary>Checks that TestEXE or TestDLL shows these parameters, then closes it.</summary>
    Private Shared Sub Shows(ByVal strParameters As String)
        ' Waits for the test program's window, then for one whose name starts with the parameters;
        ' Equal then demands the whole name, so extra text after them fails.
        Child.WaitWindow("^Testovac")
        Assert.Equal(strParameters, Child.Name(Child.WaitWindow("^" & strParameters)))
        Child.Click("^Zav.*t$")
    End Sub

    Private Shared Sub Fails(ByVal oChild As Child, ByVal strCaption As String, ByVal strText As String)
        ' The box belongs to another process, so its text is read by focusing it and copying it
        ' with Ctrl+C rather than through its fields.
        Dim strMsg As String = Child.MessageText(strCaption)
        Assert.Contains(strText, strMsg)
        Child.Click("^OK$")
        ' After OK the launcher has to exit on its own within 30 seconds.
        Assert.True(oChild.Ended())
    End Sub

    ' Without start.config, or with a start.dat that can't be read, the launcher shows
    ' its error and ends.
    <Fact>
    Public Sub MissingOrBadFilesShowErrorAndEnd()
        ' A plain Install has neither start.config nor start.dat, so the missing configuration is
        ' reported first.
        Dim strDir As String = Install()
        Using oChild As Child = Run(strDir, "")
            Fails(oChild, "Error", "Don't exist configuration file!")
        End Using
        ' The test expects a start.dat that carries the unknown Colour parameter to be reported as
        ' a bad data file.
        strDir = Install("", Exe("Colour", "red"))
        Using oChild As Child = Run(strDir, "")
            Fails(oChild, "Error", "Bad format of data file!")
        End Using
        ' With start.config present and start.dat gone, the message only has to name the data
        ' file.
        File.Delete(Path.Combine(strDir, "start.dat"))
        Using oChild As Child = Run(strDir, "")
            Fails(oChild, "Error", "start.dat")
        End Using
    End Sub

    ' The splash window takes the size of its picture.
    <Fact>
    Public Sub SplashTakesPictureSize()
        Using f As New SplashWindow()
            ' Setting BackgroundImage resizes the form to the bitmap's 120 by 90.
            f.BackgroundImage = New Bitmap(120, 90)
            Assert.Equal(New Size(120, 90), f.Size)
        End Using
    End Sub

    ' With a picture beside the launcher the splash is shown, then the program starts.
    <Fact>
    Public Sub SplashThenLaunch()
        ' The picture is named without a folder and saved beside the launcher.
        Dim strDir As String = Install("", Exe("PictureFileForSplashWindows", "splash.png"))
        Using oPicture As New Bitmap(400, 300)
            oPicture.Save(Path.Combine(strDir, "splash.png"), Imaging.ImageFormat.Png)
        End Using
        Using oChild As Child = Run(strDir, "")
            Shows("/p")
        End Using
    End Sub

    ' A missing storage folder; start.dat updated from the storage and read again.
    <Fact>
    Public Sub UpdatesDataFileFromStorage()
        ' The storage folder does not exist, so the storage alert names it and the launcher ends.
        Using oChild As Child = Run(Install("/none/storage", Exe()), "")
            Fails(oChild, "Error", "nodir /none/storage")
        End Using
        Dim strStorage As String = Paths.NewFolder()
        ' The storage copy differs from the local one only in AssemblyParameters, so /fromstorage
        ' in the program's window proves that start.dat was replaced and read again.
        StartDat.Write(Path.Combine(strStorage, "start.dat"), Exe("AssemblyParameters", "/fromstorage", "UpdatingAllFiles", False))
        Dim strDir As String = Install(strStorage, Exe("UpdatingAllFiles", False))
        Using oChild As Child = Run(strDir, "")
            Shows("/fromstorage")
        End Using
        ' The local start.dat ends as a byte-for-byte copy of the storage one.
        Assert.Equal(File.ReadAllBytes(Path.Combine(strStorage, "start.dat")), File.ReadAllBytes(Path.Combine(strDir, "start.dat")))
    End Sub

    ' The whole storage tree, a file only when newer, never start.config, start.dat or the
    ' launcher itself.
    <Fact>
    Public Sub UpdatesAllFilesFromStorage()
        Dim strStorage As String = Paths.NewFolder()
        Directory.CreateDirectory(Path.Combine(strStorage, "sub"))
        ' Every storage file holds the same text, so a copied file shows up by its content.
        For Each strFile As String In {"new.txt", "old.txt", "sub/deep.txt", "start.config", "start.dat", "StartDemo.exe"}
            File.WriteAllText(Path.Combine(strStorage, strFile), "storage")
        Next
        ' The storage old.txt is a day older than the local one written after Install, so it must
        ' not be copied; StartDemo.exe is a day newer but must still be left alone.
        File.SetLastWriteTime(Path.Combine(strStorage, "old.txt"), DateTime.Now.AddDays(-1))
        File.SetLastWriteTime(Path.Combine(strStorage, "StartDemo.exe"), DateTime.Now.AddDays(1))
        ' With UpdatingDataFile off, start.dat stays as installed and only the folder tree is
        ' updated, under GlobalKindOfVersionControl 1.
        Dim strDir As String = Install(strStorage, Exe("UpdatingDataFile", False, "GlobalKindOfVersionControl", 1))
        File.WriteAllText(Path.Combine(strDir, "old.txt"), "local")
        ' Read before the launch, so the comparison shows that the storage start.config was not
        ' copied over it.
        Dim strConfig As String = File.ReadAllText(Path.Combine(strDir, "start.config"))
        Using oChild As Child = Run(strDir, "")
            Shows("/p")
        End Using
        Assert.Equal("storage", File.ReadAllText(Path.Combine(strDir, "new.txt")))
        Assert.Equal("storage", File.ReadAllText(Path.Combine(strDir, "sub", "deep.txt")))
        Assert.Equal("local", File.ReadAllText(Path.Combine(strDir, "old.txt")))
        Assert.Equal(strConfig, File.ReadAllText(Path.Combine(strDir, "start.config")))
        ' start.dat is still the encrypted file from Install, not the storage's plain text.
        Assert.NotEqual("storage", File.ReadAllText(Path.Combine(strDir, "start.dat")))
        ' The launcher still matches the build in bin, despite the newer storage copy.
        Assert.Equal(File.ReadAllBytes(Path.Combine(Paths.Bin, "StartDemo.exe")), File.ReadAllBytes(Path.Combine(strDir, "StartDemo.exe")))
    End Sub

    ' The listed files, copied to the folder or installed into the GAC.
    <Fact>
    Public Sub UpdatesListedFiles()
        Dim strStorage As String = Paths.NewFolder()
        File.WriteAllText(Path.Combine(strStorage, "lib.txt"), "storage")
        File.WriteAllText(Path.Combine(strStorage, "gac.dll"), "storage")
        ' This folder, with an Assembly subfolder, is given to the child as WINDIR.
        Dim strWindows As String = Paths.NewFolder()
        Directory.CreateDirectory(Path.Combine(strWindows, "Assembly"))
        ' Rows follow the columns FileName, CopyToDirectory, CopyToGAC and FileVersionControl:
        ' lib.txt is copied to the folder, and gac.dll, which holds only text, is meant for the
        ' GAC.
        Dim strDir As String = Install(strStorage, Exe("UpdatingDataFile", False, "UpdatingAllFiles", False), {"lib.txt", True, False, 1}, {"gac.dll", False, True, 1})
        Using oChild As Child = Run(strDir, "", strWindows)
            ' The test expects the GAC step for gac.dll to fail with the noreg alert naming the
            ' storage folder, while lib.txt has been copied by then.
            Fails(oChild, "Error", "noreg " & strStorage)
        End Using
        Assert.Equal("storage", File.ReadAllText(Path.Combine(strDir, "lib.txt")))
    End Sub

    ' With searching off the launcher warns, then starts the program.
    <Fact>
    Public Sub SearchingOffWarns()
        ' An empty storage path turns searching off, so the AlertForStopActualization text shows
        ' as a warning before the program starts.
        Using oChild As Child = Run(Install("", Exe("AlertForStopActualization", "stop")), "")
            Assert.Contains("stop", Child.MessageText("Warning"))
            Child.Click("^OK$")
            Shows("/p")
        End Using
    End Sub

    ' TestEXE gets the launcher's arguments less -c, then AssemblyParameters.
    <Fact>
    Public Sub LaunchesExeWithArguments()
        ' -c first opens the launcher's own configuration window; after it closes, TestEXE gets
        ' the other arguments followed by /p.
        Using oChild As Child = Run(Install("", Exe()), "-c one two")
            Child.WaitWindow("^Konfigurace spu")
            Child.Click("^Zav.*t$")
            Shows("one two /p")
        End Using
    End Sub

    ' TestDLL's class is created and Start(arguments) or Start() called.
    <Fact>
    Public Sub LaunchesDllClass()
        ' StartAssemblyType 1 starts TestDLL.dll through StartingClass, and AssemblyParameters is
        ' emptied so only the launcher's arguments reach it.
        Dim strDir As String = Install("", Exe("StartAssemblyType", 1, "StartAssembly", "TestDLL.dll", "StartingClass", "TestDLL.TestStartClass", "AssemblyParameters", ""))
        Using oChild As Child = Run(strDir, "x y")
            ' The expected name keeps a space after x y, where the empty AssemblyParameters would
            ' follow.
            Shows("x y ")
            Assert.True(oChild.Ended())
        End Using
        ' Without arguments only the window and the launcher's exit are checked, not the window's
        ' name.
        Using oChild As Child = Run(strDir, "")
            Child.WaitWindow("^Testovac")
            Child.Click("^Zav.*t$")
            Assert.True(oChild.Ended())
        End Using
    End Sub

    <Fact>
    Public Sub ConfigurationFileFormat()
        Dim strDir As String = Paths.NewFolder()
        Dim strFile As String = Path.Combine(strDir, "start.config")
        ' Before any load the defaults are an empty path and searching on.
        Dim oConfig As New ConfigurationFile()
        Assert.Equal(String.Empty, oConfig.NetworkStorageDirectory)
        Assert.True(oConfig.SeekNetworkStorage)

        ' NetworkStorageDirectory is given twice and the last value, b, is the one kept.
        File.WriteAllText(strFile, "<?xml version=""1.0""?><Configuration><NetworkStorageDirectory>a</NetworkStorageDirectory><NetworkStorageDirectory>b</NetworkStorageDirectory><SeekNetworkStorage>false</SeekNetworkStorage></Configuration>")
        oConfig = New ConfigurationFile(strFile)
        Assert.Equal("b", oConfig.NetworkStorageDirectory)
        Assert.False(oConfig.SeekNetworkStorage)

        ' A later load starts from the defaults again.
        File.WriteAllText(strFile, "<Configuration />")
        oConfig.LoadFile(strFile)
        Assert.Equal(String.Empty, oConfig.NetworkStorageDirectory)
        Assert.True(oConfig.SeekNetworkStorage)

        ' A root that is never closed is also rejected, along with the comment, the unknown
        ' element and the non-boolean value.
        For Each strBad As String In {"<!-- c --><Configuration />", "<Configuration><Other /></Configuration>", "<Configuration><SeekNetworkStorage>ano</SeekNetworkStorage></Configuration>", "<Configuration>"}
            File.WriteAllText(strFile, strBad)
            Assert.Equal("Bad format of configuration file!", Assert.Throws(Of Exception)(Sub() oConfig.LoadFile(strFile)).Message)
        Next
        ' The one-argument LoadFile reports a missing path as an error.
        Assert.Equal("Don't exist configuration file!", Assert.Throws(Of Exception)(Sub() oConfig.LoadFile(Path.Combine(strDir, "none"))).Message)
    End Sub

    <Fact>
    Public Sub CommandLineSplitting()
        ' Runs of spaces split the arguments, quotes stay inside them, and a quoted pair keeps its
        ' spaces.
        Dim oArgs As New CommandLineArguments("  -c   a ""b  c"" """" d  ")
        Assert.Equal({"-c", "a", """b  c""", """""", "d"}, Enumerable.Range(0, oArgs.ArgumentsCount).Select(Function(i) oArgs(i)).ToArray())
        ' ReturnArguments(1, 2) takes two arguments from index 1, each followed by a space, giving
        ' a and "b  c"; a count of 0 gives an empty string.
        Assert.Equal("a ""b  c"" ", oArgs.ReturnArguments(1, 2))
        Assert.Equal(String.Empty, oArgs.ReturnArguments(1, 0))
        Assert.Equal(0, New CommandLineArguments("   ").ArgumentsCount)
        ' An unclosed quote makes the whole line invalid.
        Assert.Equal("Invalid command line arguments!", Assert.Throws(Of Exception)(Function() New CommandLineArguments("a ""b c")).Message)
    End Sub
    ' The configuration window shows the values, Najít fills the box, Uložit applies them,
    ' Zavřít discards them.
    <Fact>
    Public Sub ConfigurationFormSavesOrDiscards()
        ' The form edits the ConfigFile object it is given, so the checks after each Using read
        ' that same object.
        Dim oConfig As New ConfigurationFile()
        oConfig.NetworkStorageDirectory = "/old"
        oConfig.SeekNetworkStorage = False
        Using f As New ConfigurationForm()
            f.ConfigFile = oConfig
            f.Show()
            Assert.Equal("/old", f.txtNetworkStorage.Text)
            Assert.False(f.chkSeek.Checked)
            ' The variable is process-wide, so it is cleared in Finally even if the click throws.
            Environment.SetEnvironmentVariable("SHELL_BROWSE_FOLDER", "/srv/update")
            Try
                f.btnFind.PerformClick()
            Finally
                Environment.SetEnvironmentVariable("SHELL_BROWSE_FOLDER", Nothing)
            End Try
            Assert.Equal("/srv/update", f.txtNetworkStorage.Text)
            f.chkSeek.Checked = True
            ' Save copies the box and the check box into ConfigFile and hides the form.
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
            ' Close hides the form without copying, so the edits to /other and the check box are
            ' lost.
            f.bttClose.PerformClick()
            Assert.False(f.Visible)
        End Using
        Assert.Equal("/srv/update", oConfig.NetworkStorageDirectory)
        Assert.True(oConfig.SeekNetworkStorage)
    End Sub
End Class
