Imports System
Imports System.IO
Imports System.ComponentModel
Imports System.Windows.Forms

''' <summary>
''' Control for a select directory
''' </summary>
<Description("Control for a select directory")> _
Public Class Directories

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	''' <summary>
	''' Driver control ID
	''' </summary>
	Private oDriverControl As Drivers
	''' <summary>
	''' Read whole directory tree
	''' </summary>
	Private bReadAll As Boolean
	''' <summary>
	''' Driver control ID
	''' </summary>
	<Description("Driver control binding for driver specification"), Browsable(True)> Public Property DriverControl() As Drivers
		Get
			Return oDriverControl
		End Get
		Set(ByVal Value As Drivers)
			oDriverControl = Value
		End Set
	End Property
	''' <summary>
	''' Read whole tree of directories at a time
	''' </summary>
	<Description("Read whole tree of directories at a time"), Browsable(True)> Public Property ReadAll() As Boolean
		Get
			Return bReadAll
		End Get
		Set(ByVal Value As Boolean)
			bReadAll = Value
		End Set
	End Property

	''' <summary>
	''' The background color used to display text and graphic in the control
	''' </summary>
	<Description("The background color used to display text and graphic in the control"), Browsable(True)> Public Overrides Property BackColor() As Color
		Get
			Return trvMain.BackColor
		End Get
		Set(ByVal Value As Color)
			trvMain.BackColor = Value
		End Set
	End Property
	''' <summary>
	''' Background image used for the control 
	''' </summary>
	<Description("Background image used for the control"), Browsable(True)> Public Overrides Property BackgroundImage() As Image
		Get
			Return trvMain.BackgroundImage
		End Get
		Set(ByVal Value As Image)
			trvMain.BackgroundImage = Value
		End Set
	End Property
	''' <summary>
	''' The border style of the control 
	''' </summary>
	<Description("The border style of the control"), Browsable(True)> Public Property BorderStyle() As BorderStyle
		Get
			Return trvMain.BorderStyle
		End Get
		Set(ByVal Value As BorderStyle)
			trvMain.BorderStyle = Value
		End Set
	End Property
	''' <summary>
	''' The foreground color used to display text and graphics in the control
	''' </summary>
	<Description("The foreground color used to display text and graphics in the control"), Browsable(True)> Public Overrides Property ForeColor() As Color
		Get
			Return trvMain.ForeColor
		End Get
		Set(ByVal Value As Color)
			trvMain.ForeColor = Value
		End Set
	End Property
	''' <summary>
	''' Indicate whether highlight spans the width of the treeview 
	''' </summary>
	<Description("Indicate whether highlight spans the width of the treeview"), Browsable(True)> Public Property FullRowSelect() As Boolean
		Get
			Return trvMain.FullRowSelect
		End Get
		Set(ByVal Value As Boolean)
			trvMain.FullRowSelect = Value
		End Set
	End Property
	''' <summary>
	''' Removes highlight from the selected node when control doesn't have focus
	''' </summary>
	<Description("Removes highlight from the selected node when control doesn't have focus"), Browsable(True)> Public Property HideSelection() As Boolean
		Get
			Return trvMain.HideSelection
		End Get
		Set(ByVal Value As Boolean)
			trvMain.HideSelection = Value
		End Set
	End Property
	''' <summary>
	''' Indicates whether nodes give feedback when the mouse is moved over them
	''' </summary>
	<Description("Indicates whether nodes give feedback when the mouse is moved over them"), Browsable(True)> Public Property HotTracking() As Boolean
		Get
			Return trvMain.HotTracking
		End Get
		Set(ByVal Value As Boolean)
			trvMain.HotTracking = Value
		End Set
	End Property
	''' <summary>
	''' The indentation width of child nodes in pixels
	''' </summary>
	<Description("The indentation width of child nodes in pixels"), Browsable(True)> Public Property Indent() As Integer
		Get
			Return trvMain.Indent
		End Get
		Set(ByVal Value As Integer)
			trvMain.Indent = Value
		End Set
	End Property
	''' <summary>
	''' The height of every item in the tree view 
	''' </summary>
	<Description("The height of every item in the tree view"), Browsable(True)> Public Property ItemHeight() As Integer
		Get
			Return trvMain.ItemHeight
		End Get
		Set(ByVal Value As Integer)
			trvMain.ItemHeight = Value
		End Set
	End Property
	''' <summary>
	''' The string delimiter used for the path returned by a node's FullPath property
	''' </summary>
	<Description("The string delimiter used for the path returned by a node's FullPath property"), Browsable(True)> Public Property PathSeparator() As String
		Get
			Return trvMain.PathSeparator
		End Get
		Set(ByVal Value As String)
			trvMain.PathSeparator = Value
		End Set
	End Property
	''' <summary>
	''' Indicates whether the control will display scroll bars if it contains more nodes then can fit in the visible area 
	''' </summary>
	<Description("Indicates whether the control will display scroll bars if it contains more nodes then can fit in the visible area"), Browsable(True)> Public Property Scrollable() As Boolean
		Get
			Return trvMain.Scrollable
		End Get
		Set(ByVal Value As Boolean)
			trvMain.Scrollable = Value
		End Set
	End Property
	''' <summary>
	''' Indicates whether lines are displayed between sibling nodes and between parent and child nodes
	''' </summary>
	<Description("Indicates whether lines are displayed between sibling nodes and between parent and child nodes"), Browsable(True)> Public Property ShowLines() As Boolean
		Get
			Return trvMain.ShowLines
		End Get
		Set(ByVal Value As Boolean)
			trvMain.ShowLines = Value
		End Set
	End Property
	''' <summary>
	''' Indicates if plus / minus buttons are show next to parent nodes 
	''' </summary>
	<Description("Indicates if plus / minus buttons are show next to parent nodes"), Browsable(True)> Public Property ShowPlusMinus() As Boolean
		Get
			Return trvMain.ShowPlusMinus
		End Get
		Set(ByVal Value As Boolean)
			trvMain.ShowPlusMinus = Value
		End Set
	End Property
	''' <summary>
	''' Indicates whether lines are displayed between root nodes 
	''' </summary>
	<Description("Indicates whether lines are displayed between root nodes"), Browsable(True)> Public Property ShowRootLines() As Boolean
		Get
			Return trvMain.ShowRootLines
		End Get
		Set(ByVal Value As Boolean)
			trvMain.ShowRootLines = Value
		End Set
	End Property
	''' <summary>
	''' How many nodes are visibled in the control 
	''' </summary>
	<Description("How many nodes are visibled in the control"), Browsable(False)> Public ReadOnly Property VisibleCount() As Integer
		Get
			Return trvMain.VisibleCount
		End Get
	End Property

	''' <summary>
	''' Selected directory path
	''' </summary>
	Public Property Value() As String
		Get
			If (oDriverControl Is Nothing) Then
				Return String.Empty
			ElseIf (trvMain.SelectedNode Is Nothing) OrElse (trvMain.SelectedNode.TreeView Is Nothing) Then
				' With no folder selected, or one no longer in the tree because DataBind read
				' the drive again (after a drive change), this is the drive itself.
				Return oDriverControl.SelectedValue
			Else
				' FullPath joins node texts with PathSeparator; with SelectedValue "C:\" and
				' FullPath "Windows\System32" this returns "C:\Windows\System32\". A different
				' PathSeparator changes the returned path.
				Return (oDriverControl.SelectedValue & trvMain.SelectedNode.FullPath & Driver.DirectorySeparator)
			End If
		End Get
		Set(ByVal Value As String)
			If (Not (oDriverControl Is Nothing)) Then
				If (System.IO.Directory.Exists(Value)) Then
					' The drive is selected and the tree rebuilt first, because the walk below
					' starts from that drive's top-level nodes. GetDirectoryRoot gives the
					' root with its trailing separator, such as "C:\".
					oDriverControl.SelectedValue = System.IO.Directory.GetDirectoryRoot(Value)
					DataBind()
					Dim oChildNode As TreeNode
					' "C:\Windows\System32" splits into "C:", "Windows" and "System32". The
					' drive part at index 0 is skipped, and empty entries from a trailing or
					' doubled separator are ignored.
					Dim arrFolders() As String = Value.Split(CChar(Driver.DirectorySeparator))
					Dim i As Integer
					For i = 1 To arrFolders.Length - 1
						If (arrFolders(i) <> String.Empty) Then
							If (oChildNode Is Nothing) Then
								oChildNode = GetNode(trvMain.Nodes, arrFolders(i))
							Else
								' In lazy mode the node is expanded before its children are
								' looked up, so that expanding it later, when the found node is
								' selected, does not read its children again.
								If (Not (Me.bReadAll)) Then
									oChildNode.Expand()
								End If
								oChildNode = GetNode(oChildNode.Nodes, arrFolders(i))
								' In lazy mode a node below the first level may not have been
								' read yet, so it is read one level on the way down for the
								' next segment to be found.
								If (Not (Me.bReadAll)) AndAlso (oChildNode.GetNodeCount(False) = 0) AndAlso (Not (ReadChild(oDriverControl.SelectedValue & oChildNode.FullPath, oChildNode, Me.bReadAll))) Then
									Throw New Exception("Specifikovaný adresář se nepodařilo načíst!")
								End If
							End If
						End If
					Next
					' For a drive root no segment exists, so the selection is left as it is.
					If (Not (oChildNode Is Nothing)) Then
						trvMain.SelectedNode = oChildNode
					End If
				Else
					' An empty string is accepted and changes nothing; any other missing path
					' throws.
					If (Value <> String.Empty) Then
						Throw New Exception("Specifikovaný adresář neexistuje!")
					End If
				End If
			Else
				' DriverControl must be set before Value is assigned, although reading Value
				' without it returns an empty string.
				Throw New Exception("Interní chyba aplikace! Chybí objekt Driver!")
			End If
		End Set
	End Property
	''' <summary>
	''' Collapse all tree
	''' </summary>
	<Description("Collapse all tree")> _
	Public Sub CollapseAll()
		trvMain.CollapseAll()
	End Sub
	''' <summary>
	''' Clear data from control
	''' </summary>
	<Description("Clear data from control")> _
	Public Overloads Sub Dispose()
		trvMain.Nodes.Clear()
		trvMain.Dispose()
		MyBase.Dispose()
	End Sub
	''' <summary>
	''' Expand all tree and node
	''' </summary>
	<Description("Expand all tree and node")> _
	Public Sub ExpandAll()
		' Only acts when the whole tree was read; in lazy mode the call does nothing.
		If (Me.bReadAll) Then
			trvMain.ExpandAll()
		End If
	End Sub
	''' <summary>
	''' Return count of whole nodes
	''' </summary>
	<Description("Return count of whole nodes")> _
	Public Function GetNodeCount(ByVal bIncludeSubTrees As Boolean) As Integer
		' In lazy mode deeper levels are incomplete, so only top-level nodes are counted
		' whatever the argument says.
		If (Me.bReadAll) Then
			Return (trvMain.GetNodeCount(bIncludeSubTrees))
		Else
			Return (trvMain.GetNodeCount(False))
		End If
	End Function
	''' <summary>
	''' Bind data to control
	''' </summary>
	<Description("Method binding data to the control")> _
	Public Sub DataBind()
		trvMain.Nodes.Clear()
		' Without a driver control the tree is just left empty.
		If (Not (oDriverControl Is Nothing)) Then
			Dim arrDirectories() As String = System.IO.Directory.GetDirectories(oDriverControl.SelectedValue)
			System.Array.Sort(arrDirectories)
			Dim bReadTreeOK As Boolean = True
			Dim i As Integer
			Dim oNode As TreeNode
			For i = 0 To arrDirectories.Length - 1
				' The name is the text after the last separator: "C:\Windows" gives "Windows".
				oNode = New TreeNode(arrDirectories(i).Substring(arrDirectories(i).LastIndexOf(Driver.DirectorySeparator) + Driver.DirectorySeparator.Length))
				' SelectedValue already ends with a separator, so "C:\" & "Windows" forms the
				' path. And, rather than AndAlso, keeps reading the remaining folders after
				' one fails.
				bReadTreeOK = bReadTreeOK And (ReadChild(oDriverControl.SelectedValue & oNode.Text, oNode, Me.bReadAll))
				trvMain.Nodes.Add(oNode)
			Next
			If (Not (bReadTreeOK)) Then
				' The tree is emptied before throwing so no partial drive is left on screen.
				trvMain.Nodes.Clear()
				Throw New Exception("Nastala neočekávaná chyba během čtení adresářové struktury disku!")
			End If
		End If
	End Sub
	''' <summary>
	''' Read files in the folder specified
	''' </summary>
	Private Function ReadChild(ByVal strParentFolder As String, ByRef oParentNode As TreeNode, ByVal bRecurseRead As Boolean) As Boolean
		Try
			Dim arrDirectories() As String = System.IO.Directory.GetDirectories(strParentFolder)
			System.Array.Sort(arrDirectories)
			Dim bReadTreeOK As Boolean = True
			' Existing children are dropped first, because lazy expansion rereads the same
			' nodes every time their parent opens and would otherwise duplicate them.
			oParentNode.Nodes.Clear()
			Dim i As Integer
			Dim oNode As TreeNode
			For i = 0 To arrDirectories.Length - 1
				oNode = New TreeNode(arrDirectories(i).Substring(arrDirectories(i).LastIndexOf(Driver.DirectorySeparator) + Driver.DirectorySeparator.Length))
				If (bRecurseRead) Then
					' Below the root strParentFolder has no trailing separator, so one is
					' added: "C:\Windows" becomes "C:\Windows\System32".
					bReadTreeOK = bReadTreeOK And (ReadChild(strParentFolder & Driver.DirectorySeparator & oNode.Text, oNode, True))
				End If
				oParentNode.Nodes.Add(oNode)
			Next
			Return (bReadTreeOK)
		Catch
			' A folder that cannot be listed, for example because access is denied, is shown
			' with no children and still counts as read.
			Return (True)
		End Try
	End Function
	''' <summary>
	''' Lazy population of sub-directories of a parent directory
	''' </summary>
	Private Sub trvMain_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trvMain.BeforeExpand
		If (Not (bReadAll)) Then
			Dim bReadChildOK As Boolean = True
			Dim iCntr As Integer
			For iCntr = 0 To e.Node.GetNodeCount(False) - 1
				With e.Node.Nodes
					' Expanding a node reads one level below each of its children, so they
					' show a plus sign only when they have subfolders. GetNodeByPath splits
					' FullPath on the directory separator, so PathSeparator must stay equal to
					' it.
					bReadChildOK = bReadChildOK And (ReadChild(oDriverControl.SelectedValue & .Item(iCntr).FullPath, GetNodeByPath(.Item(iCntr).FullPath), False))
				End With
			Next
			If (Not (bReadChildOK)) Then
				Throw New Exception("Nastala neočekávaná chyba během čtení adresářové struktury disku!")
			End If
		End If
	End Sub
	''' <summary>
	''' Set image of the node to the folder closed state
	''' </summary>
	Private Sub trvMain_AfterCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvMain.AfterCollapse
		e.Node.ImageIndex = 0
	End Sub
	''' <summary>
	''' Set image of the node to the folder open state
	''' </summary>
	Private Sub trvMain_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvMain.AfterExpand
		e.Node.ImageIndex = 1
	End Sub
	''' <summary>
	''' Raised when the selected directory changes
	''' </summary>
	Public Event DirectoryChange()
	''' <summary>
	''' The current folder specified has been changed.
	''' </summary>
	Private Sub trvMain_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvMain.AfterSelect
		' Raised for programmatic selection as well, including the one made by the Value
		' setter; handlers read Value for the new path.
		RaiseEvent DirectoryChange()
	End Sub
	''' <summary>
	''' Find and return node specified by Text property
	''' </summary>
	Private Function GetNode(ByVal oNodes As TreeNodeCollection, ByVal strText As String) As TreeNode
		Dim oRet As TreeNode = Nothing
		Try
			Dim i As Integer = 0
			' Matching ignores case and takes the first hit. When nothing matches, indexing
			' past the end throws and Nothing is returned.
			While (oNodes.Item(i).Text.ToUpper <> strText.ToUpper)
				i = i + 1
			End While
			oRet = oNodes.Item(i)
		Catch
		End Try
		Return (oRet)
	End Function
	''' <summary>
	''' Find and return node specified by path
	''' </summary>
	Private Function GetNodeByPath(ByVal strPath As String) As TreeNode
		Dim oParentNode As TreeNode = Nothing
		Dim arrNames() As String = strPath.Split(CChar(Driver.DirectorySeparator))
		Dim i As Integer
		For i = 0 To arrNames.Length - 1
			If (arrNames(i) <> String.Empty) Then
				If (oParentNode Is Nothing) Then
					oParentNode = GetNode(trvMain.Nodes, arrNames(i))
				Else
					oParentNode = GetNode(oParentNode.Nodes, arrNames(i))
				End If
			End If
		Next
		Return (oParentNode)
	End Function

End Class
