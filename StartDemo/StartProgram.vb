Imports System.Diagnostics
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security.AccessControl
Imports System.EnterpriseServices.Internal

''' <summary>
''' Launcher. It reads its settings, optionally refreshes files from a network directory, and then
''' starts the configured target program. Every path is built by plain string concatenation onto a
''' directory that ends in a separator.
''' </summary>
Module StartProgram

    ''' <summary>
    ''' Read from the launcher's own startup directory. CopyFileWithValidation never overwrites this
    ''' file.
    ''' </summary>
    Private Const ConfigurationFileName As String = "start.config"
    ''' <summary>
    ''' Supplies the splash picture, the update rules, the alert texts and the start target.
    ''' CopyExistFile may replace it from network storage, but CopyFileWithValidation never
    ''' overwrites it.
    ''' </summary>
    Private Const DataFileName As String = "start.dat"

    ''' <summary>
    ''' GetGACDirectory appends this folder name to the Windows directory to find where installed
    ''' assemblies are compared.
    ''' </summary>
    Private Const AssemblyDirectory As String = "Assembly"

    ''' <summary>
    ''' ANSI Win32 call. It writes the Windows directory into the caller's preallocated buffer and
    ''' returns the path length, or 0 on failure.
    ''' </summary>
    Private Declare Function GetWindowsDirectory Lib "kernel32" _
        Alias "GetWindowsDirectoryA" (ByVal lpBuffer As String, ByVal uSize As Integer) As Integer

    ''' <summary>
    ''' Buffer length in characters passed to GetWindowsDirectory.
    ''' </summary>
    Private Const MAX_PATH As Int16 = 260

    'Êîä çàïóñêà
    <STAThread()> _
    Public Sub Main()
        Dim oConfigFile As ConfigurationFile
        ' Starts as Nothing so that the Finally block can tell whether a splash window was ever
        ' created.
        Dim oSplash As SplashWindow = Nothing

        'ÏÐÎÃÐÀÌÌÍÀß ÈÍÔÎÐÌÀÖÈß ÎÁ ÄÅÌÎ
        Dim frmProgramInfo As New DemoProgramInfo
        ' The info window is modal, so nothing below runs until the user closes it.
        frmProgramInfo.ShowDialog()                'î÷åâèäíî, ÷òî ïîñêîëüêó ìû äîáðàëèñü äî ýòîé ñòðîêè, òî è îêíî ïðîãðàììíîé èíôîðìàöèè çàêðûëîñü
        frmProgramInfo.Dispose()
        frmProgramInfo = Nothing

        'ÊÎÍÒÐÎËÈÐÓÅÌÛÅ ÏÅÐÅÌÅÍÈÅ
        Dim AssemblyApp As System.Reflection.Assembly
        Dim oObject As Object

        Dim frmConfiguration As ConfigurationForm
        Dim oDataFile As DataFile
        Dim objCommandLineArguments As CommandLineArguments
        Dim strCommandLineArguments As String

        'ÈÍÈÖÈÀËÈÇÀÖÈß ÏÅÐÅÌÅÍÍÛÕ (ÊÎÍÒÐÎËÈÐÓÅÌÛÕ/ÍÅ ÊÎÍÒÐÎËÈÐÓÅÌÛÕ)
        Dim strDemoDirectory As String = FullPath(Application.StartupPath)
        ' Parsed from the raw command string. Its first argument is checked here and again when
        ' the target's arguments are built.
        objCommandLineArguments = New CommandLineArguments(Microsoft.VisualBasic.Command)

        ' A first argument of "-c" or "/c" loads the configuration into an empty object and lets
        ' the user edit it in ConfigurationForm before startup continues. Otherwise the
        ' constructor loads the file directly. In both paths a load failure shows the message and
        ' End terminates the process at once.
        If objCommandLineArguments.ArgumentsCount > 0 AndAlso
            (objCommandLineArguments(0) = "-c" Or objCommandLineArguments(0) = "/c") Then
            oConfigFile = New ConfigurationFile
            Try
                oConfigFile.LoadFile(strDemoDirectory & ConfigurationFileName)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End Try
            frmConfiguration = New ConfigurationForm
            ' The form is handed the loaded configuration before it is shown.
            frmConfiguration.ConfigFile = oConfigFile
            frmConfiguration.ShowDialog()                'îêíî íàñòðîéêè
            frmConfiguration.Dispose()
            frmConfiguration = Nothing
        Else
            Try
                oConfigFile = New ConfigurationFile(strDemoDirectory & ConfigurationFileName)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End Try
        End If

        oDataFile = New DataFile()
        Try
            ' Like the configuration, a data file that cannot be loaded ends the launcher
            ' immediately.
            oDataFile.LoadFile(strDemoDirectory & DataFileName)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End Try

        ' Everything from the splash screen to the launch shares one handler. The first exception,
        ' including those built from the data file's alert texts, stops all remaining steps and is
        ' shown as a message.
        Try
            oSplash = Nothing
            'èíèöèàëèçàöèÿ Splash îáüåêòà, ïðîâåðêà íàëè÷èÿ ðèñóíêà è îòîáðàæåíèå Splash
            If StrComp(oDataFile.PictureFileForSplashWindow, String.Empty) <> 0 AndAlso File.Exists(strDemoDirectory & oDataFile.PictureFileForSplashWindow) Then
                ' The splash window is created only when the data file names a picture and that
                ' picture exists in the startup directory.
                oSplash = New SplashWindow()
                'The picture is read into memory, so its file stays free to be updated
                oSplash.BackgroundImage = Image.FromStream(New MemoryStream(File.ReadAllBytes(strDemoDirectory & oDataFile.PictureFileForSplashWindow)))
                oSplash.Show()
                ' No message loop is running yet, so this lets the splash window paint before the
                ' file copying blocks the thread.
                Application.DoEvents()
            End If

            'Îáíîâëåíèå ôàéëà ïàðàìåòðîâ
            'Åñëè íåîáõîäèìî îáíîâèòü äèðåêòîðèþ
            If oConfigFile.SeekNetworkStorage Then
                ' A trailing separator is added because file names are later appended to this
                ' directory by string concatenation.
                oConfigFile.NetworkStorageDirectory = FullPath(oConfigFile.NetworkStorageDirectory)                 'ïðîâåðêà íà íàëè÷èå
                'Ïðîâåðêà ñóùåñòâîâàíèÿ äèðåêòîðèè îáíîâëåíèÿ!
                If Not Directory.Exists(oConfigFile.NetworkStorageDirectory) Then
                    ' The alert text is used as a format string, and {0} receives the missing
                    ' directory.
                    Throw New Exception(String.Format(oDataFile.AlertForNotExistUpdatingDirectory, oConfigFile.NetworkStorageDirectory))
                Else
                    Dim strFileForNotExist As String
                    Dim strFileForErrorCopy As String
                    Dim strGACDirectory As String

                    'Ïðîâåðêà íåîáõîäèìîñòè îáíîâëåíèÿ ñàìîãî ôàéëà äàííûõ
                    If oDataFile.UpdatingDataFile Then
                        ' The alert texts are saved before the data object is disposed, because
                        ' CopyExistFile needs them after the object is gone. The object is then
                        ' rebuilt from the copied file, so the later update and start settings
                        ' come from the new version.
                        strFileForNotExist = oDataFile.AlertForNotExistFile
                        strFileForErrorCopy = oDataFile.AlertForNotCopyFile
                        oDataFile.Dispose()
                        oDataFile = Nothing
                        CopyExistFile(oConfigFile.NetworkStorageDirectory, strDemoDirectory, DataFileName, strFileForNotExist, strFileForErrorCopy)
                        oDataFile = New DataFile(strDemoDirectory & DataFileName)
                    End If

                    'Êîü, åñëè íàäî îáíîâèòü âñþ äèðåêòîðèþ
                    If oDataFile.UpdatingAllFiles Then
                        ' Whole-tree mode copies every file and subdirectory, using the data
                        ' file's single version-control setting for all of them.
                        CopyFilesFromDirectory(oConfigFile.NetworkStorageDirectory, strDemoDirectory, oDataFile.AlertForNotExistFile, oDataFile.AlertForNotCopyFile, oDataFile.GlobalKindOfVersionControl)
                    Else
                        '...èíà÷å êîï. âûáîðî÷íî ñ ïîëó÷åíèåì ñïèñêà ôàéëîâ
                        strGACDirectory = GetGACDirectory()
                        ' Selective mode processes each listed entry with its own destination and
                        ' timestamp rule. The first failing entry throws, and the entries after it
                        ' are skipped.
                        For i As Integer = 0 To oDataFile.FileListCount - 1
                            CopyFileWithValidation(oConfigFile.NetworkStorageDirectory, _
                            strDemoDirectory, strGACDirectory, oDataFile(i), oDataFile.AlertForNotExistFile, _
                            oDataFile.AlertForNotCopyFile, oDataFile.AlertForNotFindGAC, _
                            oDataFile.AlertForNotGACRegistration)
                        Next
                    End If
                End If
            Else
                ' When network update is off, the warning is shown only if the data file supplies
                ' a non-empty text.
                If StrComp(oDataFile.AlertForStopActualization, String.Empty) <> 0 Then
                    MessageBox.Show(oDataFile.AlertForStopActualization, "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If

            'Ïîëó÷åíèå ñòðîêè êîìàíäíîé ñòðîêè äëÿ çàïóñêàåìîé ïðîãðàììû
            If oDataFile.UsingCommandlineArguments Then
                ' The configuration switch is not passed on. With three arguments and "/c" first,
                ' indexes 1 to 2 are returned; otherwise indexes 0 to 2 are returned.
                If objCommandLineArguments.ArgumentsCount > 0 AndAlso
                    (objCommandLineArguments(0) = "-c" Or objCommandLineArguments(0) = "/c") Then
                    strCommandLineArguments = objCommandLineArguments.ReturnArguments(1, objCommandLineArguments.ArgumentsCount - 1)
                Else
                    strCommandLineArguments = objCommandLineArguments.ReturnArguments(0, objCommandLineArguments.ArgumentsCount - 1)
                End If
            Else
                strCommandLineArguments = String.Empty
            End If

            'Ïðè ïðàâèëüíîñòè óñëîâèé çàêðûòèå îêíà çàñòàâêè
            If Not oSplash Is Nothing Then
                ' The splash window is closed before the target starts so that it does not stay
                ' over the target's window.
                oSplash.Close()
                oSplash.Dispose()
                oSplash = Nothing
            End If

            ' For an application, the command-line string and AssemblyParameters are joined with
            ' no separator added and passed to a new process. A class library is loaded from the
            ' startup directory, its StartingClass is instantiated, and Start is called late-bound
            ' through Object: with no argument when the joined string is empty, otherwise with
            ' that string.
            If (oDataFile.StartAssemblyType = AssemblyType.Application) Then
                'Çàïóñê ïåðâîé òèïîâ êîíñîëüíûõ ïðèëîæåíèé
                System.Diagnostics.Process.Start(strDemoDirectory & oDataFile.StartAssembly, strCommandLineArguments & oDataFile.AssemblyParameters)
            Else
                AssemblyApp = System.Reflection.Assembly.LoadFrom(strDemoDirectory & oDataFile.StartAssembly)
                oObject = AssemblyApp.CreateInstance(oDataFile.StartingClass)
                If StrComp(strCommandLineArguments & oDataFile.AssemblyParameters, String.Empty) = 0 Then
                    oObject.Start()
                Else
                    oObject.Start(strCommandLineArguments & oDataFile.AssemblyParameters)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The splash window is closed here again because an exception may occur before the
            ' normal close above.
            oObject = Nothing
            AssemblyApp = Nothing

            'Îñâîáîæäåíèå ïàìÿòè äëÿ ôàéëîâ è êîìàíäíîé ñòðîêè 
            'è îòîáðàæåíèÿ çàñòàâêè!!!
            If Not oSplash Is Nothing Then
                oSplash.Close()
                oSplash.Dispose()
                oSplash = Nothing
            End If

            ' oDataFile can be Nothing here: it is cleared before the data file is copied, so a
            ' failed copy leaves no object to dispose.
            If Not oDataFile Is Nothing Then
                oDataFile.Dispose()
            End If
            ' This object is assigned before the Try block, so it exists on every path that
            ' reaches the Finally block.
            objCommandLineArguments.Dispose()

            oDataFile = Nothing
            oConfigFile = Nothing

            objCommandLineArguments = Nothing
        End Try

        End
    End Sub

    'Áåçîïàñíîå óêàçàíèå ïîëíîãî ïóòè ê äèðåêòîðèè
    Private Function FullPath(ByVal strWorkDirectory As String) As String
        ' Guarantees a trailing separator. "C:\Demo" becomes "C:\Demo\", a path that already ends
        ' in the separator is returned unchanged, and a blank or whitespace-only input returns an
        ' empty string.
        If strWorkDirectory.Trim.EndsWith(System.IO.Path.DirectorySeparatorChar) Then
            Return strWorkDirectory
        ElseIf StrComp(strWorkDirectory.Trim, String.Empty) <> 0 Then
            Return strWorkDirectory & System.IO.Path.DirectorySeparatorChar
        Else : Return String.Empty
        End If
    End Function

    Private Sub CopyFile(ByVal strSourceDirectory As String, ByVal strFinishDirectory As String, ByVal strFileName As String, ByVal strErrorCopy As String)
        'Îïåðàöèÿ êîïèðîâàíèÿ îäíîãî ôàéëà âûïîëíåíà â áåçîïàñíîì ðåæèìå.
        Try
            ' The target is overwritten if it exists. Any failure is replaced by an exception
            ' formatted from strErrorCopy with the source path, so the original exception's
            ' details are not kept.
            File.Copy(strSourceDirectory & strFileName, strFinishDirectory & strFileName, True)
        Catch : Throw New Exception(String.Format(strErrorCopy, strSourceDirectory & strFileName))
        End Try
    End Sub

    'Ïðîöåäóðà êîïèðîâàíèÿ, ïîäõëàäûâàþùàÿ ïðîâåðêè íà íåîáõîäèìîñòü êîïèðîâàíèÿ
    Private Sub CopyFileWithValidation(ByVal strSourceDirectory As String, ByVal strFinishDirectory As String, _
    ByVal strGACDirectory As String, ByVal oFile As UpdatingFileData, ByVal strErrorFind As String, _
    ByVal strErrorCopy As String, ByVal strErrorGACFind As String, ByVal strErrorGACRegistration As String)
        ' Both flags start as False. The file is copied or installed only when the source is
        ' strictly newer than the existing copy, or when no existing copy can be found. Target
        ' paths equal to the launcher's configuration file, data file or executable, built from
        ' the startup directory, are skipped silently.
        Dim bNeedToCopy As Boolean
        Dim bInGAC As Boolean

        'Çàùèòà îò ïåðåçàïèñè ôàéëîâ íàñòðîåê..
        If (Not StrComp(FullPath(Application.StartupPath) & ConfigurationFileName, _
        strFinishDirectory & oFile.FileName) = 0) And (Not StrComp(FullPath(Application.StartupPath) & _
        DataFileName, strFinishDirectory & oFile.FileName) = 0) And (Not StrComp(Application.ExecutablePath, strFinishDirectory & oFile.FileName) = 0) Then

            Dim ciFileCopy As FileInfo
            Dim ciFileOriginal As FileInfo
            Dim objGACActual As Publish
            Dim strError As String
            'Åñëè ôàéë ñóùåñòâóåò - íåîáõîäèìà ïðîâåðêà
            If File.Exists(strSourceDirectory & oFile.FileName) Then
                ' When CopyToDirectory is True the file goes to the target directory; otherwise it
                ' is installed into the global assembly cache.
                If oFile.CopyToDirectory Then
                    'Êîïèðîâàíèå â äèðåêòîðèþ - òîãäà ñîçäàíèå è êîïèðîâàíèå
                    If File.Exists(strFinishDirectory & oFile.FileName) Then
                        ciFileCopy = New FileInfo(strSourceDirectory & oFile.FileName)
                        ciFileOriginal = New FileInfo(strFinishDirectory & oFile.FileName)
                        ' The timestamp compared is chosen per file. Equal timestamps mean no
                        ' copy, so the source must carry a strictly later time than the target.
                        If oFile.FileVersionControl = FileKindOfVersionControl.ByCreatedDate Then
                            bNeedToCopy = ciFileCopy.CreationTime > ciFileOriginal.CreationTime
                        Else
                            bNeedToCopy = ciFileCopy.LastWriteTime > ciFileOriginal.LastWriteTime
                        End If
                        ciFileCopy = Nothing
                        ciFileOriginal = Nothing
                    Else
                        bNeedToCopy = True
                    End If
                    If bNeedToCopy Then
                        ' The target directory is created when absent, which whole-tree copying
                        ' needs for each subdirectory it reaches.
                        If Not Directory.Exists(strFinishDirectory) Then
                            Directory.CreateDirectory(strFinishDirectory)
                        End If
                        CopyFile(strSourceDirectory, strFinishDirectory, oFile.FileName, strErrorCopy)
                    End If
                Else
                    'Åñëè êîïèðîâàíèå í. â GAC
                    'Íàäî ñîçäàòü, íàëè÷èå êàòàëîãà åñëè èìåòñÿ ïåðåäàí ïóòü
                    'Åñëè íå ïåðåäàí - çíà÷èò ìû âíå êîìïà ÷òî äåëàåò íåâîçìîæíîé ïðîâåðêó ïîïàäàíèÿ â GAC
                    If StrComp(strGACDirectory, String.Empty) <> 0 Then
                        Dim astrInformation As String()
                        ' A file already present at the GAC directory plus the file name is
                        ' compared the same way as a directory copy. bInGAC then records that the
                        ' directory was found.
                        If Directory.Exists(strGACDirectory) Then
                            astrInformation = Directory.GetFileSystemEntries(strGACDirectory)
                            If File.Exists(strGACDirectory & oFile.FileName) Then
                                ciFileCopy = New FileInfo(strSourceDirectory & oFile.FileName)
                                ciFileOriginal = New FileInfo(strGACDirectory & oFile.FileName)
                                If oFile.FileVersionControl = FileKindOfVersionControl.ByCreatedDate Then
                                    bNeedToCopy = ciFileCopy.CreationTime > ciFileOriginal.CreationTime
                                Else
                                    bNeedToCopy = ciFileCopy.LastWriteTime > ciFileOriginal.LastWriteTime
                                End If
                                ciFileOriginal = Nothing
                                ciFileCopy = Nothing
                            Else
                                bNeedToCopy = True
                            End If
                            bInGAC = True
                        Else
                            bInGAC = False
                            ' Without a reachable GAC directory nothing can be compared, so
                            ' installation is attempted unconditionally.
                            bNeedToCopy = True
                        End If
                    Else
                        bNeedToCopy = True
                        bInGAC = False
                    End If
                    'Åñëè íóæíî ïåðåñîçäàòü ôàéë â GAC
                    If bNeedToCopy Then

                        'êîïèðîâàíèå
                        Try
                            objGACActual = New Publish
                            ' Publish.GacInstall from System.EnterpriseServices.Internal installs
                            ' the assembly at the given path into the global assembly cache.
                            objGACActual.GacInstall(strSourceDirectory & oFile.FileName)
                            objGACActual = Nothing
                        Catch
                            objGACActual = Nothing
                            ' bInGAC selects the message. strErrorGACRegistration is formatted
                            ' with the source path, while strErrorGACFind is thrown as it is,
                            ' without formatting.
                            If bInGAC Then
                                strError = strSourceDirectory & oFile.FileName
                                Throw New Exception(String.Format(strErrorGACRegistration, strError))
                            Else : Throw New Exception(strErrorGACFind)
                            End If
                        End Try
                    End If
                End If
            Else
                strError = strSourceDirectory & oFile.FileName
                Throw New Exception(String.Format(strErrorFind, strError))
            End If
        End If
    End Sub

    'Êîïèðîâàíèå ôàéëîâ (íå çàùèùåííîå)
    Private Sub CopyExistFile(ByVal strSourceDirectory As String, ByVal strFinishDirectory As String, ByVal strFileName As String, ByVal strErrorFind As String, ByVal strErrorCopy As String)
        ' Unlike CopyFileWithValidation, there is no timestamp comparison and no protection of
        ' launcher files. An existing source is always copied over the target.
        If File.Exists(strSourceDirectory & strFileName) Then
            CopyFile(strSourceDirectory, strFinishDirectory, strFileName, strErrorCopy)
        Else
            Throw New Exception(String.Format(strErrorFind, strSourceDirectory & strFileName))
        End If
    End Sub

    'Ðåêóðñèâíàÿ ïðîöåäóðà êîïèðîâàíèÿ ôàéëîâ
    Private Sub CopyFilesFromDirectory(ByVal strSourceDirectory As String, ByVal strFinishDirectory As String, ByVal strErrorFind As String, ByVal strErrorCopy As String, ByVal eVersionControl As FileKindOfVersionControl)
        Dim astrFiles As String()
        Dim astrDirectory As String()
        Dim oFile As UpdatingFileData
        Dim ciFileInfo As FileInfo

        ' All files in this level are processed before the recursion into subdirectories. An empty
        ' directory yields two empty arrays, and only its name is carried into the target path.
        astrFiles = Directory.GetFiles(strSourceDirectory)
        astrDirectory = Directory.GetDirectories(strSourceDirectory)

        'Êîáèðàåì ïåðâûé ìàññèâ ñ ôàéëàìè - òåêóùèé îáúåêò êàòàëîãà.
        For i As Integer = 0 To astrFiles.Length - 1
            ciFileInfo = New FileInfo(astrFiles(i))
            If eVersionControl = FileKindOfVersionControl.ByCreatedDate Then
                ' Each file becomes a directory-copy entry with the global timestamp rule. An
                ' empty GAC directory is passed because the entry never takes the GAC branch.
                oFile = New UpdatingFileData(ciFileInfo.Name, True, False, FileKindOfVersionControl.ByCreatedDate)
            Else
                oFile = New UpdatingFileData(ciFileInfo.Name, True, False, FileKindOfVersionControl.ByModifyDate)
            End If
            CopyFileWithValidation(strSourceDirectory, strFinishDirectory, String.Empty, oFile, strErrorFind, strErrorCopy, String.Empty, String.Empty)
            ciFileInfo = Nothing
            oFile = Nothing
        Next

        'Ïîÿâèëàñü äèðåêòîðèÿ - ðåêóðñèâíî êîï ôàéëû èç íåå...
        For i As Integer = 0 To astrDirectory.Length - 1
            ' The target subdirectory reuses the source subdirectory's name. For example, source
            ' "D:\src\img" under target "C:\Demo\" gives "C:\Demo\img\".
            CopyFilesFromDirectory(FullPath(astrDirectory(i)), FullPath(strFinishDirectory & ActualDirectoryName(astrDirectory(i))), strErrorFind, strErrorCopy, eVersionControl)
        Next
    End Sub

    'Ïîëó÷åíèå èìåíè äèðåêòîðèè áåç ïîëíîãî ïóòè.
    Private Function ActualDirectoryName(ByVal strFullPath As String) As String

        ' Inputs of three characters or fewer, such as "C:\", are treated as roots with no name
        ' and return an empty string.
        If strFullPath.Length <= 3 Then
            Return String.Empty
        Else
            Dim diDirectory As New DirectoryInfo(strFullPath)
            Dim strShortPath As String
            ' The name is whatever follows the parent path plus its separator. For "D:\src\img",
            ' the parent is "D:\src\" (length 7), so the result is "img".
            strShortPath = strFullPath.Substring(FullPath(diDirectory.Parent.FullName).Length)
            diDirectory = Nothing
            Return strShortPath
        End If
    End Function

    'Ïîëó÷åíèå äèðåêòîðèè WINDOWS
    Private Function GetWindowsFolder() As String
        Dim strBuff As String
        Dim intResult As Integer

        '260 ýòî ïðî ñëó÷àé ÷òî PATH ïðîñòî î÷åíü äëèííûé òåëëèåòñÿ!
        strBuff = New String(Chr(0), MAX_PATH)
        intResult = GetWindowsDirectory(strBuff, MAX_PATH)

        ' A non-zero length converts to True. A zero means the call failed, and an empty string is
        ' returned.
        If intResult Then
            intResult = InStr(strBuff, vbNullChar)

            If intResult > 0 Then
                ' For "C:\Windows" followed by nulls, the first null is at position 11, so 10
                ' characters are kept; FullPath then gives "C:\Windows\".
                strBuff = Left(strBuff, intResult - 1)
            Else : strBuff = String.Empty
            End If

            Return FullPath(strBuff)
        Else
            Return String.Empty
        End If
    End Function

    'Ïîëó÷åíèå äèðåêòîðèè GAC
    Private Function GetGACDirectory() As String
        Dim strWindowsDir As String
        Dim strGACDir As String

        strWindowsDir = GetWindowsFolder()
        ' For example, "C:\Windows\" becomes "C:\Windows\Assembly\".
        strGACDir = strWindowsDir & AssemblyDirectory & "\"

        Return strGACDir
    End Function

End Module
