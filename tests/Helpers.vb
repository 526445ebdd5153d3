Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Folders of the checkout: the programs' shared output folder and the stand-ins.
''' </summary>
Friend Module Paths
    Public ReadOnly Root As String = FindRoot()
    Public ReadOnly Bin As String = Path.Combine(Root, "bin")
    Public ReadOnly Stubs As String = Path.Combine(Root, "stubs")

    Private Function FindRoot() As String
        Dim strDir As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(strDir, "StartDemo.sln"))
            strDir = Path.GetDirectoryName(strDir.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return strDir
    End Function

    ''' <summary>A new empty folder for one test.</summary>
    Public Function NewFolder() As String
        Dim strDir As String = Path.Combine(Path.GetTempPath(), "sda-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strDir)
        Return strDir
    End Function
End Module

''' <summary>
''' Tests that show forms in this process: after each test Mono is let destroy the windows of
''' the forms it disposed, so that they don't cover the windows of a later test.
''' </summary>
Public MustInherit Class FormTests
    Implements IDisposable

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        Application.DoEvents()
    End Sub
End Class

''' <summary>
''' Answers the windows that a modal call opens in this process: each step waits for a visible
''' form with the given caption and acts on it. Forms still open after the time limit are closed,
''' so that a missing window fails the test instead of hanging it.
''' </summary>
Friend Class Answers
    Private ReadOnly oSteps As New Queue(Of KeyValuePair(Of String, Action(Of Form)))
    Private WithEvents oTimer As New System.Windows.Forms.Timer With {.Interval = 50}
    Private dtEnd As DateTime
    Public ReadOnly Messages As New List(Of String)

    Public Function Add(ByVal strCaption As String, ByVal oAction As Action(Of Form)) As Answers
        oSteps.Enqueue(New KeyValuePair(Of String, Action(Of Form))(strCaption, oAction))
        Return Me
    End Function

    ''' <summary>Presses the button with this text on a message box and keeps its text.</summary>
    Public Function Message(ByVal strCaption As String, ByVal strButton As String) As Answers
        Return Add(strCaption, Sub(f)
                                   Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)))
                                   Press(f, strButton)
                               End Sub)
    End Function

    ''' <summary>Types a file name into a file dialog and accepts it.</summary>
    Public Function FileName(ByVal strCaption As String, ByVal strFile As String) As Answers
        Return Add(strCaption, Sub(f)
                                   For Each c As Control In AllControls(f)
                                       If c.GetType() Is GetType(ComboBox) AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then c.Text = strFile
                                   Next
                                   For Each c As Control In AllControls(f)
                                       If TypeOf c Is Button AndAlso (c.Text.Contains("Open") OrElse c.Text.Contains("Save")) Then CType(c, Button).PerformClick()
                                   Next
                               End Sub)
    End Function

    Public Function Start() As Answers
        dtEnd = DateTime.Now.AddSeconds(20)
        oTimer.Start()
        Return Me
    End Function

    Public ReadOnly Property Done() As Boolean
        Get
            Return oSteps.Count = 0
        End Get
    End Property

    Private Sub oTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles oTimer.Tick
        If oSteps.Count = 0 Then
            oTimer.Stop()
        ElseIf DateTime.Now > dtEnd Then
            oTimer.Stop()
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                f.Close()
            Next
        Else
            For Each f As Form In Application.OpenForms
                If f.Visible AndAlso f.Text = oSteps.Peek().Key Then
                    oSteps.Dequeue().Value.Invoke(f)
                    Exit For
                End If
            Next
        End If
    End Sub

    Public Shared Sub Press(ByVal f As Control, ByVal strText As String)
        For Each c As Control In AllControls(f)
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = strText Then
                CType(c, Button).PerformClick()
                Exit Sub
            End If
        Next
        Throw New InvalidOperationException("No button " & strText)
    End Sub

    Public Shared Function Find(Of T As Control)(ByVal f As Control, ByVal strName As String) As T
        Return CType(f.Controls.Find(strName, True)(0), T)
    End Function

    Public Shared Iterator Function AllControls(ByVal f As Control) As IEnumerable(Of Control)
        For Each c As Control In f.Controls
            Yield c
            For Each d As Control In AllControls(c)
                Yield d
            Next
        Next
    End Function
End Class

''' <summary>
''' A program run as its users run it: a child process on Mono with MONO_IOMAP=all, its windows
''' found and answered through xdotool, a message box's text read through its Ctrl+C copy.
''' </summary>
Friend Class Child
    Implements IDisposable

    Public ReadOnly Process As Process

    Public Sub New(ByVal strExe As String, ByVal strArguments As String, Optional ByVal strWindir As String = Nothing)
        Dim oInfo As New ProcessStartInfo("mono", """" & strExe & """ " & strArguments)
        oInfo.UseShellExecute = False
        oInfo.WorkingDirectory = Path.GetDirectoryName(strExe)
        oInfo.Environment("MONO_IOMAP") = "all"
        If strWindir IsNot Nothing Then oInfo.Environment("WINDIR") = strWindir
        Process = Process.Start(oInfo)
    End Sub

    Public Shared Function Tool(ByVal strFile As String, ByVal strArguments As String) As String
        Dim oInfo As New ProcessStartInfo(strFile, strArguments)
        oInfo.UseShellExecute = False
        oInfo.RedirectStandardOutput = True
        Using p As Process = Process.Start(oInfo)
            Dim strOut As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return strOut
        End Using
    End Function

    ''' <summary>Waits for a visible window whose name matches the pattern (ASCII only).</summary>
    Public Shared Function WaitWindow(ByVal strPattern As String, Optional ByVal intSeconds As Integer = 30) As String
        Dim dtEnd As DateTime = DateTime.Now.AddSeconds(intSeconds)
        Do
            Dim strIds As String = Tool("xdotool", "search --onlyvisible --name """ & strPattern & """").Trim()
            If strIds <> String.Empty Then Return strIds.Split(CChar(vbLf))(0)
            Thread.Sleep(200)
        Loop While DateTime.Now < dtEnd
        Throw New TimeoutException("No window " & strPattern)
    End Function

    Public Shared Function Name(ByVal strId As String) As String
        Return Tool("xdotool", "getwindowname " & strId).TrimEnd(CChar(vbLf))
    End Function

    Public Shared Sub Click(ByVal strPattern As String)
        Tool("xdotool", "mousemove --window " & WaitWindow(strPattern) & " 3 3 click 1")
    End Sub

    ''' <summary>The text of the message box with this caption.</summary>
    Public Shared Function MessageText(ByVal strCaption As String) As String
        Tool("xdotool", "windowfocus --sync " & WaitWindow("^" & strCaption & "$"))
        Tool("xdotool", "key ctrl+c")
        Thread.Sleep(300)
        Return Tool("timeout", "5 xclip -o -selection clipboard")
    End Function

    Public Function Ended(Optional ByVal intSeconds As Integer = 30) As Boolean
        Return Process.WaitForExit(intSeconds * 1000)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Process.HasExited Then Process.Kill()
    End Sub
End Class
