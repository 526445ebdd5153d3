' Wraps a combo box in a user control that lists drive roots and lets the user pick one. DataBind
' fills the list in one of two ways: from the drives the system reports, or by probing the letters
' A to Z through Driver.Exists. It then keeps the old selection or picks a new one. The
' DriversShowType and SelectedValue setters call DataBind, and SelectedValue binds on first use.
' The bBind flag records that a bind has already run, which decides whether the old selection is
' restored, and each selection change of the inner combo box surfaces as DriverChange.
Imports System.ComponentModel

''' <summary>
''' Control for view and select drivers
''' </summary>
<Description("Control for view and select drivers")> _
Public Class Drivers

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Properties "

    ''' <summary>
    '''   Type of showing drivers in the control list
    ''' </summary>
    <Description("Type of showing drivers in the control list"), Browsable(True)> _
    Public Property DriversShowType() As DriversShowType
        Get
            Return dstDriversShowType
        End Get

        Set(ByVal Value As DriversShowType)
            ' Rebinds only when the mode really changes, so assigning the same value keeps the
            ' list and selection untouched and raises no DriverChange.
            If dstDriversShowType <> Value Then
                dstDriversShowType = Value
                DataBind()
            End If
        End Set
    End Property

    ''' <summary>
    '''   Count of viewing drivers
    ''' </summary>
    <Description("Count of viewing drivers"), Browsable(False)> _
    Public ReadOnly Property ItemsCount() As Integer
        Get
            ' Counts only the drives the last DataBind added, which can differ from the 26 letters
            ' probed.
            Return cboMain.Items.Count
        End Get
    End Property

    ''' <summary>
    '''   Driver items
    ''' </summary>
    <Description("Driver items"), Browsable(False)> _
    Default Public ReadOnly Property Items(ByVal intIndex As Integer) As String
        Get
            ' Appends Driver.DirectorySeparator so the caller gets a root path rather than the
            ' stored drive name; an index outside 0 to ItemsCount - 1 throws from the combo box's
            ' item collection.
            Return CStr(cboMain.Items(intIndex) & Driver.DirectorySeparator)
        End Get
    End Property

    <Description("Driver items"), Browsable(False)> _
    Public ReadOnly Property [ItemsOnlyName](ByVal intIndex As Integer) As String
        Get
            ' Returns the stored entry as is, without the separator that Items adds.
            Return CStr(cboMain.Items(intIndex))
        End Get
    End Property

    <Description("The background color used to display text and graphics in the control"), _
                   Browsable(True)> Overrides Property BackColor() As Drawing.Color
        Get
            Return cboMain.BackColor
        End Get
        Set(ByVal Value As Drawing.Color)
            cboMain.BackColor = Value
            ' Before the control is placed on a form, as in designer code, there is no form to
            ' take the colour from.
            If Not (Me.ParentForm Is Nothing) Then
                ' The outer control takes the form's colour while the combo box takes the
                ' requested one, so any area of the user control around the box blends with the
                ' form.
                MyBase.BackColor = Me.ParentForm.BackColor
            End If
        End Set
    End Property

    ''' <summary>
    '''   The width, in pixcels, of the drop down box in combo box. 
    ''' </summary>
    <Description("The width, in pixcels, of the drop down box in combo box"), Browsable(True)> _
    Public Property DropDownWidth() As Integer
        Get
            Return cboMain.DropDownWidth
        End Get

        Set(ByVal Value As Integer)
            cboMain.DropDownWidth = Value
        End Set
    End Property

    ''' <summary>
    '''   Value indicating whether the combo box is displaying its drop-down portion. 
    ''' </summary>
    <Description("Value indicating whether the combo box is displaying its drop-down portion"), _
                   Browsable(True)> Public Property DroppedDown() As Boolean
        Get
            Return cboMain.DroppedDown
        End Get

        Set(ByVal Value As Boolean)
            cboMain.DroppedDown = Value
        End Set
    End Property

    ''' <summary>
    '''   Indicate whether the control has input focus.
    ''' </summary>
    <Description("Indicate whether the control has input focus"), Browsable(False)> _
    Public Overrides ReadOnly Property Focused() As Boolean
        Get
            Return cboMain.Focused
        End Get
    End Property

    <Description("The foreground color used to display and graphics in the control"), _
                     Browsable(True)> Public Overrides Property ForeColor() As Drawing.Color
        Get
            Return cboMain.ForeColor
        End Get
        Set(ByVal Value As Drawing.Color)
            cboMain.ForeColor = Value
        End Set
    End Property

    <Description("Indicates whether the list portion can contain only complete items"), _
            Browsable(True)> Public Property IntegralHeight() As Boolean
        Get
            Return cboMain.IntegralHeight
        End Get
        Set(ByVal Value As Boolean)
            cboMain.IntegralHeight = Value
        End Set
    End Property

    ''' <summary>
    '''   The height, in pixcels of items in an owner-draw combo box
    ''' </summary>
    <Description("The height, in pixcels of items in an owner-draw combo box"), Browsable(True)> _
    Public Property ItemHeight() As Integer
        Get
            Return cboMain.ItemHeight
        End Get

        Set(ByVal Value As Integer)
            cboMain.ItemHeight = Value
        End Set
    End Property

    ''' <summary>
    '''   The maximum number of entries to display in the drop down list.
    ''' </summary>
    <Description("The maximum number of entries to display in the drop down list"), _
                   Browsable(False)> Public Property MaxDropDownItems() As Integer
        Get
            Return cboMain.MaxDropDownItems
        End Get

        Set(ByVal Value As Integer)
            cboMain.MaxDropDownItems = Value
        End Set
    End Property

    ''' <summary>
    '''   Preferred height of combo box.
    ''' </summary>
    <Description("Preferred height of combo box"), Browsable(False)> _
    Public ReadOnly Property PreferredHeight() As Integer
        Get
            Return cboMain.PreferredHeight
        End Get
    End Property

    ''' <summary>
    '''   The index specifying the currently selected item
    ''' </summary>
    <Description("The index specifying the currently selected item"), Browsable(False)> _
    Public ReadOnly Property SelectedIndex() As Integer
        Get
            ' Is -1 when nothing is selected, for example after a bind that found no drives.
            Return cboMain.SelectedIndex
        End Get
    End Property

    ''' <summary>
    '''   Value of the select member property
    ''' </summary>
    <Description("Value of the select member property"), Browsable(False)> _
    Public Property SelectedValue() As String
        Get
            ' With an empty list this returns an empty string rather than a lone separator.
            If cboMain.Items.Count > 0 Then
                Return CStr(cboMain.SelectedItem & Driver.DirectorySeparator)
            Else
                Return String.Empty
            End If
        End Get

        Set(ByVal Value As String)
            ' Binds first when no bind has run yet, so a value set before any other use still has
            ' a list to match against.
            If Not bBind Then
                DataBind()
            End If

            ' Strips one trailing separator so a value in the form Items returns maps back to the
            ' stored entry, which has no separator.
            If Value.EndsWith(Driver.DirectorySeparator) Then
                Value = Value.Substring(0, Value.Length - Driver.DirectorySeparator.Length)
            End If

            If cboMain.Items.Contains(Value) Then
                cboMain.SelectedIndex = cboMain.Items.IndexOf(Value)
            Else
                ' An unknown value does not raise an error here; the default choice is made
                ' instead, which may itself throw when no drive is found.
                FirstSelectExistDrive()
            End If
        End Set
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    '''   Binds data to the control
    ''' </summary>
    <Description("Binds data to the control")> _
    Public Sub DataBind()
        Dim strDrives() As String
        Dim intIndex As Integer
        Dim strOldDriver As String

        ' Remembers the current selection only after a real bind, so the first bind always goes
        ' through the default choice below; a missing selection gives an empty string here and is
        ' treated the same way.
        If bBind Then
            strOldDriver = CStr(cboMain.SelectedItem)
        Else
            strOldDriver = String.Empty
        End If

        cboMain.Items.Clear()

        If dstDriversShowType = RenbeRia.Directory.DriversShowType.CurrentConnectDriversOnly Then
            ' GetLogicalDrives returns roots such as "C:\", which are sorted and then cut to their
            ' first two characters so they match the entries AddDriver produces.
            strDrives = System.IO.Directory.GetLogicalDrives()
            Array.Sort(strDrives)
            For intIndex = 0 To strDrives.Length - 1
                cboMain.Items.Add(strDrives(intIndex).Substring(0, 2))
            Next
        Else
            ' Probes each letter in alphabetical order, so the list comes out sorted without a
            ' separate sort; only letters that Driver.Exists accepts are added.
            AddDriver("A")
            AddDriver("B")
            AddDriver("C")
            AddDriver("D")
            AddDriver("E")
            AddDriver("F")
            AddDriver("G")
            AddDriver("H")
            AddDriver("I")
            AddDriver("J")
            AddDriver("K")
            AddDriver("L")
            AddDriver("M")
            AddDriver("N")
            AddDriver("O")
            AddDriver("P")
            AddDriver("Q")
            AddDriver("R")
            AddDriver("S")
            AddDriver("T")
            AddDriver("U")
            AddDriver("V")
            AddDriver("W")
            AddDriver("X")
            AddDriver("Y")
            AddDriver("Z")
        End If

        ' Set before the selection is chosen, so a later bind keeps the user's choice.
        bBind = True

        If strOldDriver = String.Empty Then
            FirstSelectExistDrive()
        ElseIf cboMain.Items.Contains(strOldDriver) Then
            cboMain.SelectedIndex = cboMain.Items.IndexOf(strOldDriver)
        ElseIf cboMain.Items.Count > 0 Then
            cboMain.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    '''   Destructor for destruction of object
    ''' </summary>
    <Description("Destructor for destruction of object")> _
    Public Overloads Sub Dispose()
        ' Empties the list before the base disposal runs.
        cboMain.Items.Clear()
        MyBase.Dispose()
    End Sub

    ''' <summary>
    '''   Resize combo box
    ''' </summary>
    <Description("Resize combo box")> _
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        ' Pins the user control's height to the combo box's own height, so resizing can change
        ' only the width.
        Me.Height = cboMain.Height
        MyBase.OnResize(e)
    End Sub

    ''' <summary>
    '''   Add driver (str + ":") to control, if the driver exists.
    ''' </summary>
    Private Sub AddDriver(ByVal strName As String)
        If Driver.Exists(strName & Driver.DriverSeparator & Driver.DirectorySeparator) Then
            cboMain.Items.Add(strName & Driver.DriverSeparator)
        End If
    End Sub

#End Region

#Region "Events"
    ''' <summary>
    ''' Carries no arguments, so handlers read SelectedValue or SelectedIndex to learn the new
    ''' drive.
    ''' </summary>
    Public Delegate Sub DriverChangeEventHandler()

    Public Event DriverChange As DriverChangeEventHandler

    Private Sub cboMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMain.SelectedIndexChanged
        ' Fires for every selection change of the inner combo box, including those made by
        ' DataBind and the SelectedValue setter, not only for user picks.
        RaiseEvent DriverChange()
    End Sub
#End Region

#Region "Private Fields"

    '* Type of show logical drivers in the control list
    Private dstDriversShowType As DriversShowType = RenbeRia.Directory.DriversShowType.AllLogicalDrivers

    '* An indicator whether a data binding is executed
    Private bBind As Boolean = False

#End Region

#Region "Private Methods"

    Private Sub FirstSelectExistDrive()
        ' Prefers the C drive whenever it is listed, in either mode.
        If cboMain.Items.Contains("C" & Driver.DriverSeparator) Then
            cboMain.SelectedIndex = cboMain.Items.IndexOf("C" & Driver.DriverSeparator)
        ElseIf dstDriversShowType = RenbeRia.Directory.DriversShowType.AllLogicalDrivers Then
            If cboMain.Items.Count > 0 Then
                Dim intIndex As Integer = 0
                ' Rechecks each listed root with Directory.Exists and stops at the first one that
                ' answers. For example, with entries A, D and E where A is not accessible, the
                ' loop skips index 0 and selects index 1.
                While intIndex < cboMain.Items.Count AndAlso Not IO.Directory.Exists(CStr(cboMain.Items(intIndex) & Driver.DirectorySeparator))
                    intIndex += 1
                End While

                If intIndex < cboMain.Items.Count Then
                    cboMain.SelectedIndex = intIndex
                Else
                    ' Every listed drive failed the check, so no default selection is possible and
                    ' the caller gets an exception.
                    Throw New Exception("Nepodařilo se najít logické disky v tomto počítači!")
                End If
            Else
                Throw New Exception("Nepodařilo se najít logické disky v tomto počítači!")
            End If
        ElseIf cboMain.Items.Count > 0 Then
            ' In CurrentConnectDriversOnly mode the entries come straight from the system, so the
            ' first one is taken without a check.
            cboMain.SelectedIndex = 0
        Else
            Throw New Exception("Nepodařilo se najít logické disky v tomto počítači!")
        End If
    End Sub

#End Region

End Class
