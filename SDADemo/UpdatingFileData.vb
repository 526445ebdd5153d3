Option Strict On
Option Explicit On

''' <summary>
''' Kind of file version
''' </summary>
''' <remarks>Typ verze
''' </remarks>
Public Enum FileKindOfVersionControl
    ByCreatedDate
    ByModifyDate
End Enum

Public NotInheritable Class UpdatingFileData
    ''' <summary>Return or set data file name.</summary>
    ''' <value>String. Name of file.</value>
    Public Property FileName() As String
        Get
            Return strFileName
        End Get
        Set(ByVal Value As String)
            strFileName = Value
        End Set
    End Property

    ''' <summary>Return or set if data file will be copied to some directory.</summary>
    ''' <value>Boolean. If True data file will be copied to any directory, else False.</value>
    Public Property CopyToDirectory() As Boolean
        Get
            Return bCopyToDirectory
        End Get
        Set(ByVal Value As Boolean)
            bCopyToDirectory = Value
        End Set
    End Property

    ''' <summary>Return or set if data file will be copied to GAC. </summary>
    ''' <value>Boolean. If True data file will be copied to GAC, else False.</value>
    Public Property CopyToGAC() As Boolean
        Get
            Return bCopyToGAC
        End Get
        Set(ByVal Value As Boolean)
            bCopyToGAC = Value
        End Set
    End Property

    ''' <summary>Return or set kind of file version control.</summary>
    ''' <value>FileKindOfVersionControl. Kind of file version control.</value>
    Public Property FileVersionControl() As FileKindOfVersionControl
        Get
            Return eFileVersionControl
        End Get
        Set(ByVal Value As FileKindOfVersionControl)
            eFileVersionControl = Value
        End Set
    End Property

    ''' <summary>Is a Boolean condition if files have true values.</summary>    
    ''' <returns>True if object with file has true values, otherwise False.</returns>
    ''' <remarks>Jsou pravdivé hodnoty pro soubor. 
    ''' </remarks>
    Public Function IsTrueValues() As Boolean
        Return Not strFileName = String.Empty And bCopyToDirectory = Not bCopyToGAC
    End Function

#Region " Private fields "

    Private strFileName As String
    Private bCopyToDirectory As Boolean
    Private bCopyToGAC As Boolean
    Private eFileVersionControl As FileKindOfVersionControl

#End Region

#Region " Life And Death of the Class "

    ''' <summary>
    ''' Class constructor
    ''' </summary>
    Public Sub New()
        strFileName = String.Empty
        bCopyToDirectory = True
        bCopyToGAC = False
        eFileVersionControl = FileKindOfVersionControl.ByModifyDate
    End Sub

    Public Sub New(ByVal NewFileName As String, ByVal NewCopyToDirectory As Boolean, _
                   ByVal NewCopyToGAC As Boolean, ByVal NewFileVersionControl As FileKindOfVersionControl)
        strFileName = NewFileName
        bCopyToDirectory = NewCopyToDirectory
        bCopyToGAC = NewCopyToGAC
        eFileVersionControl = NewFileVersionControl
    End Sub

#End Region

End Class
