Imports System
Imports System.IO
Imports System.Drawing
Imports System.Windows.Forms
Imports System.ComponentModel

''' <summary>
''' Driver class
''' </summary>
<Description("Driver class")> _
Public NotInheritable Class Driver
	''' <summary>
	''' Drive separator char in path
	''' </summary>
	<Description("Drive separator char in path")> _
	Shared ReadOnly Property DriverSeparator() As String
		Get
			Return System.IO.Path.VolumeSeparatorChar
		End Get
	End Property
	''' <summary>
	''' Directory separator char in path
	''' </summary>
	<Description("Directory separator char in path")> _
	Shared ReadOnly Property DirectorySeparator() As String
		Get
			Return System.IO.Path.DirectorySeparatorChar
		End Get
	End Property
	''' <summary>
	''' Exists specify driver
	''' </summary>
	<Description("Exists specify driver")> _
	Public Shared Function Exists(ByVal strDriverPath As String) As Boolean
		' Only the bare root form passes, three characters such as "C:\". "C:" and "C:\Temp"
		' both return False even when they exist.
		Return ((strDriverPath.Length = 3) AndAlso (strDriverPath.EndsWith(DriverSeparator & DirectorySeparator)) AndAlso (System.IO.Directory.Exists(strDriverPath)))
	End Function
End Class
''' <summary>
''' Show form for folder select
''' </summary>
<Description("Show form for folder select")> _
Public Class SelectFolder
	''' <summary>
	''' One form lives as long as this object, so every property and the last chosen path carry
	''' over between calls to ShowSelectFolder.
	''' </summary>
	Private oForm As New frmFolderSelector()
	''' <summary>
	''' Class constructor
	''' </summary>
	<Description("Class constructor")> _
	Sub New()
	End Sub
	''' <summary>
	''' Form title
	''' </summary>
	<Description("Form title")> _
	Public Property Title() As String
		Get
			Return oForm.Text
		End Get
		Set(ByVal Value As String)
			oForm.Text = Value
		End Set
	End Property
	''' <summary>
	''' Selected folder name 
	''' </summary>
	<Description("Selected folder name")> _
	Public Property FolderName() As String
		Get
			Return oForm.txtSelect.Text
		End Get
		Set(ByVal Value As String)
			' A missing path becomes an empty string, which Directories.Value accepts without
			' touching the tree, so the dialog opens with nothing chosen instead of failing.
			If (Not (System.IO.Directory.Exists(Value))) Then
				Value = String.Empty
			End If
			oForm.txtSelect.Text = Value
			' The text box is filled before the tree, so an exception from the tree setter
			' leaves the text already changed.
			oForm.dirDirectories.Value = Value
		End Set
	End Property
	''' <summary>
	''' Could created new directory
	''' </summary>
	<Description("Could created new directory")> _
	Public Property CreateNewDirectory() As Boolean
		Get
			Return oForm.CreateNewDirectory
		End Get
		Set(ByVal Value As Boolean)
			oForm.CreateNewDirectory = Value
		End Set
	End Property
	''' <summary>
	''' Form that owns this form
	''' </summary>
	<Description("Form that owns this form")> _
	Public Property Owner() As Form
		Get
			Return oForm.Owner
		End Get
		Set(ByVal Value As Form)
			oForm.Owner = Value
		End Set
	End Property
	<Description("The size of the form in pixels")> _
	Public Property Size() As System.Drawing.Size
		Get
			Return oForm.Size
		End Get
		Set(ByVal Value As System.Drawing.Size)
			' Each side is clamped on its own to the form's minimum: with a minimum of 300 by
			' 200, a request of 100 by 400 becomes 300 by 400.
			If (Value.Height < oForm.MinimumSize.Height) Then
				Value.Height = oForm.MinimumSize.Height
			End If
			If (Value.Width < oForm.MinimumSize.Width) Then
				Value.Width = oForm.MinimumSize.Width
			End If
			oForm.Size = Value
		End Set
	End Property
	''' <summary>
	''' Determines whether the form is above all other non-top most forms, even when deactivated
	''' </summary>
	<Description("Determines whether the form is above all other non-top most forms, even when deactivated")> _
	Public Property TopMost() As Boolean
		Get
			Return oForm.TopMost
		End Get
		Set(ByVal Value As Boolean)
			oForm.TopMost = Value
		End Set
	End Property
	''' <summary>
	''' Determines whether the form appears in the Windows Taskbar
	''' </summary>
	<Description("Determines whether the form appears in the Windows Taskbar")> _
	Public Property ShowInTaskbar() As Boolean
		Get
			Return oForm.ShowInTaskbar
		End Get
		Set(ByVal Value As Boolean)
			oForm.ShowInTaskbar = Value
		End Set
	End Property
	''' <summary>
	''' The position of the top-left corner of the form with respect to screen
	''' </summary>
	<Description("The position of the top-left corner of the form with respect to screen")> _
	Public Property Location() As Point
		Get
			Return oForm.Location
		End Get
		Set(ByVal Value As Point)
			oForm.StartPosition = FormStartPosition.Manual
			oForm.Location = Value
		End Set
	End Property
	''' <summary>
	''' Show form for selecting folder
	''' </summary>
	<Description("Show form for selecting folder")> _
	Public Function ShowSelectFolder() As DialogResult
		' Modal; read FolderName after it returns to get the chosen path.
		Return oForm.ShowDialog()
	End Function

End Class
