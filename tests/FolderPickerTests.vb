Imports RenbeRia.Directory

''' <summary>
''' The folder picker runs with stubs/ as the working directory, whose folder C stands in for
''' drive C:.
''' </summary>
Public Class FolderPickerTests
    Inherits FormTests

    Private Const Title As String = "Výběr adresáře"
    Private ReadOnly strOldDirectory As String = Directory.GetCurrentDirectory()

    Public Sub New()
        ' xUnit makes a new instance for each test, so every test starts in Paths.Stubs, where
        ' relative names such as "C/Data" resolve.
        Directory.SetCurrentDirectory(Paths.Stubs)
    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        ' The directory is restored after the base cleanup, so the next test class starts where it
        ' began.
        Directory.SetCurrentDirectory(strOldDirectory)
    End Sub

    Friend Shared Function Tree(ByVal f As Form) As TreeView
        ' Finds the Directories control named dirDirectories on the dialog and returns its inner
        ' tree.
        Return Answers.Find(Of Directories)(f, "dirDirectories").trvMain
    End Function

    Private Shared Function Node(ByVal oNodes As TreeNodeCollection, ByVal strText As String) As TreeNode
        ' Single throws when no child or more than one child has the text, so every lookup also
        ' asserts the name is unique.
        Return oNodes.Cast(Of TreeNode)().Single(Function(n) n.Text = strText)
    End Function

    ' TestStartClass as StartDemo calls it; Vybrat picks a folder, Zrušit keeps the box.
    <Fact>
    Public Sub TestDLLShowsParametersAndPicksFolder()
        Dim strShown As String = Nothing, strStart As String = Nothing, strAfterCancel As String = Nothing, strResult As String = Nothing
        ' BeginInvoke posts the press to the form's message queue, so it runs after the handler
        ' returns instead of inside it.
        Dim oSelect As Action(Of Form) = Sub(f) f.BeginInvoke(New Action(Sub() Answers.Press(f, "Vybrat")))
        ' The handlers run in this order: the test form shows the arguments and opens the picker
        ' at C/Data, the picker is cancelled, the form is checked and the picker reopened, Windows
        ' is chosen, and the form is closed.
        Dim oAnswers As Answers = New Answers().Add("Testovací formulář", Sub(f)
                strShown = Answers.Find(Of TextBox)(f, "txtParameters").Text
                Answers.Find(Of TextBox)(f, "txtDirectory").Text = "C/Data"
                oSelect(f)
            End Sub).Add(Title, Sub(f)
                strStart = Tree(f).SelectedNode.Text
                Tree(f).SelectedNode = Node(Tree(f).Nodes, "Temp")
                Answers.Press(f, "Zrušit")
            End Sub).Add("Testovací formulář", Sub(f)
                strAfterCancel = Answers.Find(Of TextBox)(f, "txtDirectory").Text
                oSelect(f)
            End Sub).Add(Title, Sub(f)
                Tree(f).SelectedNode = Node(Tree(f).Nodes, "Windows")
                Answers.Press(f, "Vybrat")
            End Sub).Add("Testovací formulář", Sub(f)
                strResult = Answers.Find(Of TextBox)(f, "txtDirectory").Text
                Answers.Press(f, "Zavřít")
            End Sub).Start()
        ' Start returns only once the form has been closed with Zavřít.
        Dim oStart As TestDLL.IStart = New TestDLL.TestStartClass()
        oStart.Start("-x ""a b""")
        Assert.True(oAnswers.Done)
        Assert.Equal("-x ""a b""", strShown)
        Assert.Equal("Data", strStart)
        Assert.Equal("C/Data", strAfterCancel)
        ' The result is the drive "C//", then the folder, then a trailing separator, the same
        ' format Directories.Value returns.
        Assert.Equal("C//Windows/", strResult)

        oAnswers = New Answers().Add("Testovací formulář", Sub(f)
                strShown = Answers.Find(Of TextBox)(f, "txtParameters").Text
                Answers.Press(f, "Zavřít")
            End Sub).Start()
        ' Called with no arguments, the form shows an empty argument text.
        oStart.Start()
        Assert.True(oAnswers.Done)
        Assert.Equal(String.Empty, strShown)
    End Sub

    ' A folder three levels deep is preselected and returned, the dialog opens at
    ' the given place; after a drive change a typed name is created on that drive.
    <Fact>
    Public Sub SelectFolderPresetAndNewFolder()
        ' A GUID name keeps repeated runs from colliding with folders left behind.
        Dim strName As String = Guid.NewGuid().ToString("N")
        Dim strSelected As String = Nothing
        Dim oLocation As Point
        ' The D folder gives the picker a second drive to switch to; the Finally block removes it.
        Directory.CreateDirectory("D")
        Dim oSelect As New SelectFolder()
        Try
            oSelect.FolderName = "C/Data/Reports/2024"
            oSelect.Location = New Point(200, 150)
            oSelect.CreateNewDirectory = True
            Dim oAnswers As Answers = New Answers().Add(Title, Sub(f)
                    strSelected = Tree(f).SelectedNode.FullPath
                    oLocation = f.Location
                    Answers.Press(f, "Vybrat")
                End Sub).Start()
            Assert.Equal(DialogResult.OK, oSelect.ShowSelectFolder())
            ' FullPath joins the node texts with the tree's separator and does not include the
            ' drive.
            Assert.Equal("Data/Reports/2024", strSelected)
            Assert.Equal(New Point(200, 150), oLocation)
            ' The value read back is normalized: "C/Data/Reports/2024" becomes
            ' "C//Data/Reports/2024/".
            Assert.Equal("C//Data/Reports/2024/", oSelect.FolderName)

            oAnswers = New Answers().Add(Title, Sub(f)
                    ' With CreateNewDirectory True, the typed name is created on the drive chosen
                    ' here without any question.
                    Answers.Find(Of Drivers)(f, "drvDrivers").SelectedValue = "D//"
                    Answers.Find(Of TextBox)(f, "txtNewDirectory").Text = strName
                    Answers.Press(f, "Vybrat")
                End Sub).Start()
            Assert.Equal(DialogResult.OK, oSelect.ShowSelectFolder())
            Assert.Equal("D//" & strName, oSelect.FolderName)
            Assert.True(Directory.Exists("D/" & strName))
        Finally
            Directory.Delete("D", True)
        End Try

        ' A missing folder opens with nothing chosen.
        oSelect.FolderName = "C/None"
        ' Setting a folder that does not exist leaves FolderName empty.
        Assert.Equal(String.Empty, oSelect.FolderName)

        ' The minimum size holds for each side on its own.
        oSelect.Size = New Size(100, 400)
        ' The width of 100 is raised to 224 while the height of 400 is kept.
        Assert.Equal(New Size(224, 400), oSelect.Size)
    End Sub

    ' Without CreateNewDirectory the dialog asks; Ano creates, Ne cancels.
    <Fact>
    Public Sub SelectFolderAsksBeforeCreating()
        For Each strAnswer As String In {"Yes", "No"}
            Dim strNew As String = "C/Temp/" & Guid.NewGuid().ToString("N")
            Dim oSelect As New SelectFolder()
            oSelect.FolderName = "C/Temp"
            Dim oAnswers As Answers = New Answers().Add(Title, Sub(f)
                    ' Substring(7) drops "C/Temp/" (7 characters) and leaves only the GUID, typed
                    ' as a name relative to the selected C/Temp.
                    Answers.Find(Of TextBox)(f, "txtNewDirectory").Text = strNew.Substring(7)
                    ' The press is posted with BeginInvoke so the question box it raises opens
                    ' after this handler has returned and can take its queued answer.
                    f.BeginInvoke(New Action(Sub() Answers.Press(f, "Vybrat")))
                End Sub).Message("Otázka", strAnswer).Start()
            Dim eResult As DialogResult = oSelect.ShowSelectFolder()
            Assert.Contains("Chcete jej vytvořit?", oAnswers.Messages.Single())
            ' Yes creates the folder and returns OK; No creates nothing and returns Cancel.
            Assert.Equal(strAnswer = "Yes", Directory.Exists(strNew))
            Assert.Equal(If(strAnswer = "Yes", DialogResult.OK, DialogResult.Cancel), eResult)
            If strAnswer = "Yes" Then Directory.Delete(strNew)
        Next
    End Sub

    ' The drives that exist, selection with its fallback, DriverChange, no drive at all.
    <Fact>
    Public Sub DriversListsStandInDrives()
        ' In the Stubs directory only the C folder is present at first, so binding lists one
        ' drive.
        Dim oDrivers As New Drivers()
        ' Set before the control is placed on a form, as designer code does.
        oDrivers.BackColor = SystemColors.Info
        Assert.Equal(SystemColors.Info, oDrivers.BackColor)
        Dim intChanges As Integer = 0
        ' Counts DriverChange to show that binding selects the first drive and raises the event
        ' once.
        AddHandler oDrivers.DriverChange, Sub() intChanges += 1
        oDrivers.DataBind()
        Assert.Equal(1, oDrivers.ItemsCount)
        ' The display name drops one trailing separator: "C/" against the value "C//".
        Assert.Equal("C/", oDrivers.ItemsOnlyName(0))
        Assert.Equal("C//", oDrivers(0))
        Assert.Equal("C//", oDrivers.SelectedValue)
        Assert.Equal(1, intChanges)
        oDrivers.SelectedValue = "X" & Driver.DriverSeparator & Driver.DirectorySeparator
        ' A drive not in the list is ignored and the selection stays on C//.
        Assert.Equal("C//", oDrivers.SelectedValue)
        ' Binding again keeps the chosen drive.
        Directory.CreateDirectory("D")
        Try
            oDrivers.DataBind()
            oDrivers.SelectedValue = "D//"
            oDrivers.DataBind()
            ' Binding again keeps the chosen drive instead of going back to the first one.
            Assert.Equal("D//", oDrivers.SelectedValue)
        Finally
            Directory.Delete("D")
        End Try

        Assert.True(Driver.Exists("C//"))
        Assert.False(Driver.Exists("C/"))
        ' Exists is true only for the exact drive root form "C//", not for "C/" or a path under
        ' it.
        Assert.False(Driver.Exists("C//Data"))

        ' An empty new folder has no drive folders; Dispose restores the working directory
        ' afterwards.
        Directory.SetCurrentDirectory(Paths.NewFolder())
        Assert.Equal("Nepodařilo se najít logické disky v tomto počítači!", Assert.Throws(Of Exception)(Sub() Call New Drivers().DataBind()).Message)
    End Sub

    ' The folder tree of a drive, lazy or whole, Value, DirectoryChange and the images.
    <Fact>
    Public Sub DirectoriesReadsTheDrive()
        Using f As New frmFolderSelector()
            Dim oDrivers As Drivers = f.drvDrivers
            Dim oDirs As Directories = f.dirDirectories
            f.Show()
            oDirs.DriverControl = Nothing
            ' Setting Value with no DriverControl throws before the tree is touched.
            Assert.Equal("Interní chyba aplikace! Chybí objekt Driver!", Assert.Throws(Of Exception)(Sub() oDirs.Value = "C/Data").Message)
            oDirs.DriverControl = oDrivers
            Dim intChanges As Integer = 0
            AddHandler oDirs.DirectoryChange, Sub() intChanges += 1

            ' The drives are bound first so the tree has a selected drive to read.
            oDrivers.DataBind()
            oDirs.DataBind()
            Dim oTree As TreeView = oDirs.trvMain
            Assert.Equal({"Data", "Temp", "Windows"}, oTree.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
            ' Lazy: one level ahead, counted at the top only, no ExpandAll.
            Dim oData As TreeNode = Node(oTree.Nodes, "Data")
            Assert.Equal({"Projects", "Reports"}, oData.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
            Assert.Equal(0, Node(oData.Nodes, "Reports").Nodes.Count)
            ' Data already holds two loaded children, yet the count is 3.
            Assert.Equal(3, oDirs.GetNodeCount(True))
            oDirs.ExpandAll()
            Assert.False(oData.IsExpanded)
            oData.Expand()
            ' Expanding Data loads the next level, so Reports now has its 2024 child.
            Assert.Equal("2024", Node(oData.Nodes, "Reports").Nodes(0).Text)
            Assert.Equal(1, oData.ImageIndex)
            oData.Collapse()
            ' Image 1 marks an expanded node and image 0 a collapsed one.
            Assert.Equal(0, oData.ImageIndex)

            oDirs.Value = "C/Data/Reports/2024"
            ' Setting Value selects the node three levels down, loading the levels on the way.
            Assert.Equal("2024", oTree.SelectedNode.Text)
            Assert.Equal("C//Data/Reports/2024/", oDirs.Value)
            Assert.True(intChanges > 0)
            oDirs.Value = String.Empty
            ' An empty value leaves the current selection unchanged.
            Assert.Equal("2024", oTree.SelectedNode.Text)
            Assert.Equal("Specifikovaný adresář neexistuje!", Assert.Throws(Of Exception)(Sub() oDirs.Value = "C/None").Message)

            oDirs.ReadAll = True
            oDirs.DataBind()
            ' No folder selected: Value is the drive.
            Assert.Equal("C//", oDirs.Value)
            ' With ReadAll the whole tree is read at once: 7 nodes against 3 in lazy mode.
            Assert.Equal(7, oDirs.GetNodeCount(True))
            oDirs.ExpandAll()
            ' With the whole tree loaded, ExpandAll now expands nodes.
            Assert.True(Node(oTree.Nodes, "Data").IsExpanded)
        End Using
    End Sub
End Class
