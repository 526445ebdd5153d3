''' <summary>
''' Describes one file to update: its name, whether it goes to a directory or to the global assembly
''' cache, and which timestamp decides whether it is newer. CopyFileWithValidation reads the name,
''' the directory flag and the version-control mode. CopyFilesFromDirectory builds entries with the
''' four-argument constructor for whole-tree copying.
''' </summary>
Public NotInheritable Class UpdatingFileData
    Private strFileName As String
    Private bCopyToDirectory As Boolean
    Private bCopyToGAC As Boolean
    Private eFileVersionControl As FileKindOfVersionControl

    ''' <summary>
    ''' The defaults are an empty name, a directory copy and modify-date comparison. IsTrueValues
    ''' returns False for these defaults until a name is set.
    ''' </summary>
    Public Sub New()
        Me.strFileName = String.Empty
        Me.bCopyToDirectory = True
        Me.bCopyToGAC = False
        Me.eFileVersionControl = FileKindOfVersionControl.ByModifyDate
    End Sub

    Public Sub New(ByVal NewFileName As String, ByVal NewCopyToDirectory As Boolean, ByVal NewCopyToGAC As Boolean, ByVal NewFileVersionControl As FileKindOfVersionControl)
        Me.strFileName = NewFileName
        Me.bCopyToDirectory = NewCopyToDirectory
        Me.bCopyToGAC = NewCopyToGAC
        Me.eFileVersionControl = NewFileVersionControl
    End Sub

    Public Property FileName() As String
        Get
            Return strFileName
        End Get
        Set(ByVal Value As String)
            strFileName = Value
        End Set
    End Property

    Public Property CopyToDirectory() As Boolean
        Get
            Return bCopyToDirectory
        End Get
        Set(ByVal Value As Boolean)
            bCopyToDirectory = Value
        End Set
    End Property

    Public Property CopyToGAC() As Boolean
        Get
            Return bCopyToGAC
        End Get
        Set(ByVal Value As Boolean)
            bCopyToGAC = Value
        End Set
    End Property

    Public Property FileVersionControl() As FileKindOfVersionControl
        Get
            Return eFileVersionControl
        End Get
        Set(ByVal Value As FileKindOfVersionControl)
            eFileVersionControl = Value
        End Set
    End Property

    'Ïðîâåðêà íà ñîîòâåñòâèå òåêóùèõ çíà÷åíèé ïîëåé êëàññà
    '//Òåïåðü âñå ïðîâåðêè áóäåì îñóùåñòâëÿòü íà íîâûå çíà÷åíèÿ, äîïóñêàåìûå â êîíñòðóêòîðàõ!
    '//Èíà÷å, êîíñòðóêòîðû áûëè-áû áåññìûñëåííûìè!!!
    Public Function IsTrueValues() As Boolean
        ' True only for a non-empty name with exactly one destination flag set. For example,
        ' directory True with GAC False passes, while both True fails.
        Return (Not StrComp(strFileName, String.Empty) = 0) _
            And (bCopyToDirectory = (Not bCopyToGAC))
    End Function
End Class
