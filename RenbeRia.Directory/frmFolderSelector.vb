' A modal folder-picking form in which a drive selector, a directory list and a new-name text box
' together build the path shown in txtSelect. When drvDrivers raises DriverChange, dirDirectories
' is rebound, and any change to the directory or to the new-name text rewrites txtSelect. Both
' ShowDialog overloads store the txtSelect text from the moment the form opens. When btnSelect is
' clicked and the path does not exist, the form creates it, either without asking or after a
' yes/no prompt. A refusal or any failure to create it sets DialogResult to Cancel.
Partial Friend Class frmFolderSelector

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

#Region " Code "

	''' <summary>
	''' When True, btnSelect_Click creates a missing directory without asking the user first.
	''' </summary>
	Dim bCreateNewDirectory As Boolean

	''' <summary>
	''' Holds the txtSelect text captured when either ShowDialog overload opens the form.
	''' </summary>
	Dim strStartDirectory As String

	Public Property CreateNewDirectory() As Boolean
		Get
			Return bCreateNewDirectory
		End Get
		Set(ByVal Value As Boolean)
			bCreateNewDirectory = Value
		End Set
	End Property

	''' <summary>
	''' Shadows the base overload so that the starting path is recorded before the modal loop
	''' begins.
	''' </summary>
	Public Overloads Function ShowDialog() As System.Windows.Forms.DialogResult
		strStartDirectory = txtSelect.Text
		Return MyBase.ShowDialog
	End Function

	Public Overloads Function ShowDialog(ByVal Owner As System.Windows.Forms.IWin32Window) As System.Windows.Forms.DialogResult
		strStartDirectory = txtSelect.Text
		Return MyBase.ShowDialog(Owner)
	End Function

	''' <summary>
	''' Rebinding makes the directory list follow the newly chosen drive.
	''' </summary>
	Private Sub drvDrivers_DriverChange() Handles drvDrivers.DriverChange
		dirDirectories.DataBind()
	End Sub

	Private Sub dirDirectories_DirectoryChange() Handles dirDirectories.DirectoryChange
		' No separator is inserted, so the path is correct only if Value already ends with one or
		' the new-name text begins with one.
		txtSelect.Text = dirDirectories.Value & _
					txtNewDirectory.Text
	End Sub

	''' <summary>
	''' An existing path needs no handling here, so only a missing path leads to creation or
	''' cancellation.
	''' </summary>
	Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click

		If Not System.IO.Directory.Exists(txtSelect.Text) Then

			' Jestli se adresář nemá sám vytvořit
			If Not bCreateNewDirectory Then

				' Answering Yes creates the directory and answering No cancels the dialog.
				If MessageBox.Show(Me, _
				  "Adresář " & txtSelect.Text & " neexistuje!" & vbCrLf & _
				  "Chcete jej vytvořit?", "Otázka", MessageBoxButtons.YesNo, _
				  MessageBoxIcon.Question, _
				  MessageBoxDefaultButton.Button1) = DialogResult.Yes Then

					CreateDirectory()

				Else
					' Setting DialogResult on a modal form closes it with this result.
					Me.DialogResult = Windows.Forms.DialogResult.Cancel

				End If ' Message

			Else
				CreateDirectory()

			End If ' No New Directory

		End If ' Exists

	End Sub

	''' <summary>
	''' Uses the same concatenation as dirDirectories_DirectoryChange, so typing a name updates the
	''' target path immediately.
	''' </summary>
	Private Sub txtNewDirectory_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNewDirectory.TextChanged
		txtSelect.Text = dirDirectories.Value & _
					txtNewDirectory.Text
	End Sub

	''' <summary>
	''' Every failure path shows an error and sets Cancel, so the caller never receives OK for a
	''' path that could not be created.
	''' </summary>
	Private Sub CreateDirectory()

		Try
			System.IO.Directory.CreateDirectory(txtSelect.Text)

		Catch PathTooLong As System.IO.PathTooLongException
			MessageBox.Show(Me, "Nový adresář není možné vytvořit, " & _
											 "protože celá cesta do něj je " & _
											 "příliš dlouhá!", "Chyba", _
											 MessageBoxButtons.OK, _
											 MessageBoxIcon.Error)
			Me.DialogResult = Windows.Forms.DialogResult.Cancel

		Catch io As System.IO.IOException When Not (TypeOf io Is System.IO.DirectoryNotFoundException)
			MessageBox.Show(Me, "Nový adrsář se nepodařilo vytvořit, " & _
											 "protože došlo k chybě při" & _
											 " přístupu do něj!", "Chyba", _
											 MessageBoxButtons.OK, _
											 MessageBoxIcon.Error)
			Me.DialogResult = Windows.Forms.DialogResult.Cancel

		Catch security As System.Security.SecurityException
			MessageBox.Show(Me, "Nový adresář se nepodařilo vytvořit, " & _
											 "protože nemáte k tomu " & _
											 "dostatená oprávnění!", _
											 "Chyba", _
											 MessageBoxButtons.OK, _
											 MessageBoxIcon.Error)
			Me.DialogResult = Windows.Forms.DialogResult.Cancel

		Catch argument As System.ArgumentException
			MessageBox.Show(Me, "Nový adresář se nepodařilo vytvořit, " & _
											 "protože jeho jméno obsahuje " & _
											 "nepovolené znaky!", _
											 "Chyba", _
											 MessageBoxButtons.OK, _
											 MessageBoxIcon.Error)
			Me.DialogResult = Windows.Forms.DialogResult.Cancel

		Catch dirNotFound As System.IO.DirectoryNotFoundException
			MessageBox.Show(Me, "Nový adresář se nepodařilo vytvořit, " & _
											 "protože nebyl nalezen " & _
											 "některý z adresářů v cestě!", _
											 "Chyba", _
											 MessageBoxButtons.OK, _
											 MessageBoxIcon.Error)
			Me.DialogResult = Windows.Forms.DialogResult.Cancel

		Catch
			MessageBox.Show(Me, "Nový adresář se nepodařilo vytvořit, " & _
											 "protože nastala blíže " & _
											 "nespecifikovaná chyba!", _
											 "Chyba", _
											 MessageBoxButtons.OK, _
											 MessageBoxIcon.Error)
			Me.DialogResult = Windows.Forms.DialogResult.Cancel

		End Try

	End Sub

#End Region

End Class
