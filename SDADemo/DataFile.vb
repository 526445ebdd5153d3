Option Explicit On

Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

''' <summary>
''' Model for accessing to data file.
''' </summary>
''' <remarks>Model pro přístup k datovému souboru.
''' </remarks>
Public NotInheritable Class DataFile
    Implements IDisposable
    Implements IConfigFile

#Region " Public properties "

    ''' <summary>
    ''' Returns the path given to the last LoadFile or constructor call. After the two-argument
    ''' LoadFile with bNew True, it can name a file that was never read. It is empty after the
    ''' parameterless constructor.
    ''' </summary>
    Public ReadOnly Property FileName() As String
        Get
            Return strSourceFile
        End Get
    End Property

    ''' <summary>Return or set if updating data file.
    ''' </summary>
    ''' <value>Boolean. If True updating data file, otherwise False.</value>
    Public Property UpdatingDataFile() As Boolean
        Get
            Return bUpdatingDataFile
        End Get
        Set(ByVal Value As Boolean)
            ' Setters in this region change only the field. The value reaches oData only when
            ' ParametersToDataset rebuilds the Parameters table, and the next LoadFile resets it
            ' to the default or to the file's value.
            bUpdatingDataFile = Value
        End Set
    End Property

    ''' <summary>Gets or sets global kind of file version control. 
    ''' </summary>
    ''' <value>FileKindOfFileVersion: Enum contains global kind of file version control.
    ''' </value>
    ''' <remarks>Typ kontroly verze.
    ''' </remarks>
    Public Property GlobalKindOfVersionControl() As FileKindOfVersionControl
        Get
            Return eGlobalKindOfVersionControl
        End Get
        Set(ByVal Value As FileKindOfVersionControl)
            eGlobalKindOfVersionControl = Value
        End Set
    End Property

    ''' <summary>Return or set if all files are updated.</summary>
    ''' <value>Boolean. If True updating all files, otherwise false.</value>
    Public Property UpdatingAllFiles() As Boolean
        Get
            Return bUpdatingAllFiles
        End Get
        Set(ByVal Value As Boolean)
            bUpdatingAllFiles = Value
        End Set
    End Property

    ''' <summary>Return or set data file name info from file list. 
    ''' </summary>
    ''' <param name="Index">Integer. Index of data file in data file list.</param>
    ''' <value>UpadatingFileData. Contains data.</value>
    ''' <remarks>Jméno souboru určeného k aktualizaci na vstupním adresáři.
    ''' </remarks>
    Default Public Property FileList(ByVal Index As Integer) As UpdatingFileData
        Get
            ' ArrayList stores Object, so the item is cast back to UpdatingFileData. An Index
            ' outside 0 to FileListCount - 1 throws ArgumentOutOfRangeException.
            Return CType(oFileList.Item(Index), UpdatingFileData)
        End Get
        Set(ByVal Value As UpdatingFileData)
            ' Replaces an existing slot only, because the ArrayList indexer cannot grow the list.
            ' New entries go through FileAddToFileList.
            oFileList(Index) = Value
        End Set
    End Property
    ''' <summary>
    ''' The defaults that SetStartValues gives the not-exist-file, not-exist-directory,
    ''' not-copy-file and not-GAC-registration alerts contain a {0} composite-format slot.
    ''' Replacement texts keep their meaning with String.Format only if they keep that slot.
    ''' </summary>
    Public Property AlertForStopActualization() As String
        Get
            Return strAlertForStopActualization
        End Get
        Set(ByVal Value As String)
            strAlertForStopActualization = Value
        End Set
    End Property

    Public Property AlertForNotExistFile() As String
        Get
            Return strAlertForNotExistFile
        End Get
        Set(ByVal Value As String)
            strAlertForNotExistFile = Value
        End Set
    End Property

    Public Property AlertForNotExistUpdatingDirectory() As String
        Get
            Return strAlertForNotExistUpdatingDirectory
        End Get
        Set(ByVal Value As String)
            strAlertForNotExistUpdatingDirectory = Value
        End Set
    End Property

    Public Property AlertForNotCopyFile() As String
        Get
            Return strAlertForNotCopyFile
        End Get
        Set(ByVal Value As String)
            strAlertForNotCopyFile = Value
        End Set
    End Property

    Public Property AlertForNotFindGAC() As String
        Get
            Return strAlertForNotFindGAC
        End Get
        Set(ByVal Value As String)
            strAlertForNotFindGAC = Value
        End Set
    End Property

    Public Property AlertForNotGACRegistration() As String
        Get
            Return strAlertForNotGACRegistration
        End Get
        Set(ByVal Value As String)
            strAlertForNotGACRegistration = Value
        End Set
    End Property

    ''' <summary>
    ''' Property name is singular, while the field and the stored parameter name
    ''' PictureFileForSplashWindows are plural. The default is an empty string.
    ''' </summary>
    Public Property PictureFileForSplashWindow() As String
        Get
            Return strPictureFileForSplashWindows
        End Get
        Set(ByVal Value As String)
            strPictureFileForSplashWindows = Value
        End Set
    End Property

    ''' <summary>Return or set if assembly is type of Application or ClassLibrary.
    ''' </summary>
    ''' <value>AssemblyType Enum with values: Application or ClassLibrary.</value>
    ''' <remarks>Typ Assembly
    ''' </remarks>
    Public Property StartAssemblyType() As AssemblyType
        Get
            Return eStartAssemblyType
        End Get
        Set(ByVal Value As AssemblyType)
            eStartAssemblyType = Value
        End Set
    End Property

    ''' <summary>Return or set name of software assmbly to run.
    ''' </summary>
    ''' <value>String. Name of software assembly to run.</value>
    ''' <remarks>Software startující assembly.
    ''' </remarks>
    Public Property StartAssembly() As String
        Get
            Return strStartAssembly
        End Get
        Set(ByVal Value As String)
            strStartAssembly = Value
        End Set
    End Property

    ''' <summary>Return or set name of class to run.
    ''' </summary>
    ''' <value>String. Name of class to run.</value>
    ''' <remarks>Software startující třída.
    ''' </remarks>
    Public Property StartingClass() As String
        Get
            Return strStartingClass
        End Get
        Set(ByVal Value As String)
            strStartingClass = Value
        End Set
    End Property

    Public Property UsingCommandlineArguments() As Boolean
        Get
            Return bUsingCommandlineArguments
        End Get
        Set(ByVal Value As Boolean)
            bUsingCommandlineArguments = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored independently of UsingCommandlineArguments; nothing in this class links the two
    ''' values.
    ''' </summary>
    Public Property AssemblyParameters() As String
        Get
            Return strAssemblyParameters
        End Get
        Set(ByVal Value As String)
            strAssemblyParameters = Value
        End Set
    End Property

    ''' <summary>Return count of Items in FileList collection.</summary>
    ''' <value>Integer. Count of Items in FileList collection.</value>
    Public ReadOnly Property FileListCount() As Integer
        Get
            ' Is 0 right after construction, and after a load whose Files table has no rows.
            Return oFileList.Count
        End Get
    End Property

#End Region

#Region " Public methods "

    ''' <summary>Disposing resources.
    ''' </summary>
    ''' <remarks>Dealokace prostředků.
    ''' </remarks>
    Public Sub Dispose() Implements System.IDisposable.Dispose
        ' After ClearMemory, oFileList and oData are Nothing. FileList, FileListCount,
        ' FileAddToFileList, ClearFileList and ParametersToDataset then throw
        ' NullReferenceException until LoadFile recreates them.
        ClearMemory()
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>Read data file config.xml.
    ''' </summary>
    ''' <remarks>Načte nastavení z datového souboru config.xml.
    ''' </remarks>
    Public Sub LoadFile(ByVal NewSourceFile As String, ByVal bNew As Boolean)
        ' With bNew True only the path is recorded. No file is opened, and the current settings,
        ' list and DataSet stay unchanged.
        If bNew Then
            strSourceFile = NewSourceFile
        Else
            ' Otherwise defers to the one-argument overload, which opens, decrypts and parses the
            ' file.
            LoadFile(NewSourceFile)
        End If
    End Sub

    ''' <summary>
    ''' Replaces all state. The DataSet is recreated and every setting goes back to its default,
    ''' then values found in the file override them. A parameter missing from the file therefore
    ''' ends up at its default, not at its previous value.
    ''' </summary>
    Public Sub LoadFile(ByVal NewSourceFile As String) Implements IConfigFile.LoadFile
        Dim oFileStream As FileStream
        Dim KeyArray(32) As Byte
        Dim IVArray(32) As Byte
        Dim oStringKey As String
        Dim inStream As StreamReader
        Dim rijndaelProvider As RijndaelManaged
        Dim crStream As CryptoStream
        Dim decryptor As ICryptoTransform

        ' Stored before the file is opened, so FileName reports this path even when opening or
        ' reading throws.
        strSourceFile = NewSourceFile

        ' Dispose and recreate the DataSet so that tables from an earlier load are not merged with
        ' the rows of this file.
        If Not oData Is Nothing Then oData.Dispose()
        oData = Nothing
        oData = New DataSet

        oStringKey = "REPLACE_WITH_32_CHAR_KEY_0000000"
        ' Each ASCII string must produce exactly 32 bytes to match the 256-bit key and block sizes
        ' set below; otherwise CreateDecryptor throws CryptographicException. GetBytes returns a
        ' new array, so the declared sizes of KeyArray and IVArray play no part.
        KeyArray = System.Text.ASCIIEncoding.ASCII.GetBytes(oStringKey)
        oStringKey = "REPLACE_WITH_32_CHAR_IV_00000000"
        IVArray = System.Text.ASCIIEncoding.ASCII.GetBytes(oStringKey)

        ' Must run before DatasetToParameters. It resets the defaults and creates the empty
        ' oFileList that the Files rows are appended to.
        SetStartValues()

        ' FileMode.Open throws FileNotFoundException for a missing file. This and any later
        ' exception propagate out of this method, and out of New(NewSourceFile).
        oFileStream = New FileStream(strSourceFile, FileMode.Open)

        rijndaelProvider = New RijndaelManaged()

        ' A 256-bit block is Rijndael beyond the fixed 128-bit AES block. The file must have been
        ' encrypted with the same block size, key and IV and the RijndaelManaged defaults (CBC,
        ' PKCS7 padding); otherwise decryption throws or yields unparsable XML.
        rijndaelProvider.BlockSize = 256
        rijndaelProvider.KeySize = 256

        decryptor = rijndaelProvider.CreateDecryptor(KeyArray, IVArray)

        inStream = New StreamReader(oFileStream)
        crStream = New CryptoStream(oFileStream, decryptor, CryptoStreamMode.Read)
        ' The file is closed also when it can't be read, so it isn't left locked.
        Try
            ' With ReadSchema, the inline schema in the file defines the tables and columns before
            ' rows load. Their names must match the constants below for DatasetToParameters to
            ' find them.
            oData.ReadXml(crStream, XmlReadMode.ReadSchema)
        Finally
            inStream.Close()
            oFileStream.Close()
        End Try

        ' Reached only after a successful read. If ReadXml throws, the object keeps the
        ' SetStartValues defaults, an empty list and an empty DataSet.
        DatasetToParameters()

        inStream = Nothing
        oFileStream = Nothing
        decryptor = Nothing
        rijndaelProvider = Nothing
    End Sub

    ''' <summary>Add file object to file list.</summary>
    ''' <param name="NewFile">UpdatingFileData. New data file object to add file list.</param>
    ''' <remarks>Přidává data file object do kolekce file list.
    ''' </remarks>
    Public Sub FileAddToFileList(ByVal NewFile As UpdatingFileData)
        ' Appends without checking for duplicates or Nothing. The new entry gets index
        ' FileListCount - 1.
        oFileList.Add(NewFile)
    End Sub

    ''' <summary>Empty file list.</summary>
    ''' <remarks>Vyprázdní kolekci file list.
    ''' </remarks>
    Public Sub ClearFileList()
        ' Empties the list in place and leaves all other settings as they are.
        oFileList.Clear()
    End Sub

#End Region

#Region " Private fields and methods "

#Region " Private fields "

    ''' <summary>
    ''' Ensures ClearMemory disposes the DataSet at most once. Nothing in this class sets it back to
    ''' False.
    ''' </summary>
    Private bDisposing As Boolean
    ''' <summary>
    ''' Holds the Parameters and Files tables. DatasetToParameters copies their rows into the fields
    ''' below, and ParametersToDataset copies the fields back.
    ''' </summary>
    Private oData As DataSet
    Private strSourceFile As String

    Private bUpdatingDataFile As Boolean
    Private eGlobalKindOfVersionControl As FileKindOfVersionControl
    Private bUpdatingAllFiles As Boolean
    ''' <summary>
    ''' UpdatingFileData entries in the same order as the Files rows. Each SetStartValues call
    ''' replaces it with a new instance.
    ''' </summary>
    Private oFileList As ArrayList
    Private strAlertForStopActualization As String
    Private strAlertForNotExistFile As String
    Private strAlertForNotExistUpdatingDirectory As String
    Private strAlertForNotCopyFile As String
    Private strAlertForNotFindGAC As String
    Private strAlertForNotGACRegistration As String
    Private strPictureFileForSplashWindows As String
    Private eStartAssemblyType As AssemblyType
    Private strStartAssembly As String
    Private strStartingClass As String
    Private bUsingCommandlineArguments As Boolean
    Private strAssemblyParameters As String

#End Region

#Region " Private constatnts "

    ''' <summary>
    ''' Table names, column names and parameter names together define the layout of the data file.
    ''' Renaming any of them stops existing files from loading.
    ''' </summary>
    Private Const ParametersConstant As String = "Parameters"
    Private Const FilesConstant As String = "Files"

    Private Const ParameterNameConstant As String = "ParameterName"
    Private Const ParameterValueConstant As String = "ParameterValue"
    Private Const FileNameConstant As String = "FileName"
    Private Const CopyToDirectoryConstant As String = "CopyToDirectory"
    Private Const CopyToGACConstant As String = "CopyToGAC"
    Private Const FileVersionControlConstant As String = "FileVersionControl"

    ''' <summary>
    ''' Values expected in the ParameterName column. DatasetToParameters throws on a row whose name
    ''' matches none of these.
    ''' </summary>
    Private Const UpdatingDataFileConstant As String = "UpdatingDataFile"
    Private Const GlobalKindOfVersionControlConstant As String = "GlobalKindOfVersionControl"
    Private Const UpdatingAllFilesConstant As String = "UpdatingAllFiles"
    Private Const AlertForStopActualizationConstant As String = "AlertForStopActualization"
    Private Const AlertForNotExistFileConstant As String = "AlertForNotExistFile"
    Private Const AlertForNotExistUpdatingDirectoryConstant As String = "AlertForNotExistUpdatingDirectory"
    Private Const AlertForNotCopyFileConstant As String = "AlertForNotCopyFile"
    Private Const AlertForNotFindGACConstant As String = "AlertForNotFindGAC"
    Private Const AlertForNotGACRegistrationConstant As String = "AlertForNotGACRegistration"
    Private Const PictureFileForSplashWindowsConstant As String = "PictureFileForSplashWindows"
    Private Const StartAssemblyTypeConstant As String = "StartAssemblyType"
    Private Const StartAssemblyConstant As String = "StartAssembly"
    Private Const StartingClassConstant As String = "StartingClass"
    Private Const UsingCommandlineArgumentsConstant As String = "UsingCommandlineArguments"
    Private Const AssemblyParametersConstant As String = "AssemblyParameters"

#End Region

#Region " Life And Death of the Class "

    ''' <summary>
    ''' Class constructor
    ''' </summary>
    Public Sub New()
        ' Starts unloaded: oData has no tables until a file is read or CreateDataset adds them.
        strSourceFile = String.Empty
        oData = New DataSet
        SetStartValues()
    End Sub

    Public Sub New(ByVal NewSourceFile As String)
        ' Loads during construction, so a missing or undecryptable file makes New throw and no
        ' instance is returned.
        LoadFile(NewSourceFile)
    End Sub

#End Region

#Region " Private methods "

    ''' <summary>Disposing memory from resources.
    ''' </summary>
    ''' <remarks>Zajišťuje dealokaci paměti z prostředků.
    ''' </remarks>
    Private Sub ClearMemory()
        If Not bDisposing Then
            If Not oData Is Nothing Then oData.Dispose()
            bDisposing = True
        End If
        ' Cleared on every call, even a repeated one. The plain settings properties still answer
        ' afterwards.
        oFileList = Nothing
        oData = Nothing
    End Sub

    Private Sub SetStartValues()
        bUpdatingDataFile = True

        eGlobalKindOfVersionControl = FileKindOfVersionControl.ByModifyDate
        bUpdatingAllFiles = True
        oFileList = New ArrayList
        strAlertForStopActualization = "Upozornění! Neprovádí se kontrola existence aktuálnější verze programu a dalších souborů určených k aktualizaci Vámi používané aplikace!"
        strAlertForNotExistFile = "Soubor {0} určený k automatické aktualizaci Vaší aplikace neexistuje!"
        strAlertForNotExistUpdatingDirectory = "Adresář {0} obsahující soubory určené k automatické aktualizaci Vaší aplikace neexistuje!"
        strAlertForNotCopyFile = "Nemohu kopírovat soubor {0} ! Soubor je pravděpodobně výhradně používaný jinou aplikací nebo nemáte dostatečná přístupová práva kněmu!"
        strAlertForNotFindGAC = "Nemohu najít GAC na Vašem počítači!"
        strAlertForNotGACRegistration = "Nemohu registrovat soubor {0} do GAC na Vašem počítači! Pravděpodobně nemáte dostatečná oprávnění k provedení tohoto úkonu!"
        strPictureFileForSplashWindows = String.Empty
        eStartAssemblyType = AssemblyType.Application
        strStartAssembly = String.Empty
        strStartingClass = String.Empty
        bUsingCommandlineArguments = False
        strAssemblyParameters = String.Empty
    End Sub

    ''' <summary>
    ''' Builds empty Parameters and Files tables. Columns added without a DataType default to
    ''' String, so Boolean and enum values stored in them become text such as "True" or the enum's
    ''' number.
    ''' </summary>
    Private Sub CreateDataset()
        Dim oDataTableParameters As DataTable
        Dim oDataTableFiles As DataTable


        oDataTableParameters = New DataTable(ParametersConstant)
        oDataTableParameters.Columns.Add(ParameterNameConstant)
        oDataTableParameters.Columns.Add(ParameterValueConstant)
        oData.Tables.Add(oDataTableParameters)

        'NO WORK WITH DATA TYPE !!
        oDataTableFiles = New DataTable(FilesConstant)
        oDataTableFiles.Columns.Add(FileNameConstant)
        oDataTableFiles.Columns.Add(CopyToDirectoryConstant)
        oDataTableFiles.Columns.Add(CopyToGACConstant)
        oDataTableFiles.Columns.Add(FileVersionControlConstant)
        oData.Tables.Add(oDataTableFiles)
    End Sub

    Private Sub ParametersToDataset()
        Dim oNewRow As DataRow
        Dim i As Integer

        ' Clearing both tables first lets this run repeatedly without duplicating rows. Both
        ' tables must already exist, from CreateDataset or a loaded file; a missing name makes the
        ' Tables lookup return Nothing and Rows throw.
        oData.Tables(ParametersConstant).Rows.Clear()
        oData.Tables(FilesConstant).Rows.Clear()

        ' Writes one row per setting, 15 in all, in fixed order. Enums are stored as Integer, for
        ' example a member with value 2 becomes "2", which CType in DatasetToParameters turns back
        ' into that member.
        AddRowParameter(UpdatingDataFileConstant, bUpdatingDataFile)
        AddRowParameter(GlobalKindOfVersionControlConstant, CInt(eGlobalKindOfVersionControl))
        AddRowParameter(UpdatingAllFilesConstant, bUpdatingAllFiles)
        AddRowParameter(AlertForStopActualizationConstant, strAlertForStopActualization)
        AddRowParameter(AlertForNotExistFileConstant, strAlertForNotExistFile)
        AddRowParameter(AlertForNotExistUpdatingDirectoryConstant, strAlertForNotExistUpdatingDirectory)
        AddRowParameter(AlertForNotCopyFileConstant, strAlertForNotCopyFile)
        AddRowParameter(AlertForNotFindGACConstant, strAlertForNotFindGAC)
        AddRowParameter(AlertForNotGACRegistrationConstant, strAlertForNotGACRegistration)
        AddRowParameter(PictureFileForSplashWindowsConstant, strPictureFileForSplashWindows)
        AddRowParameter(StartAssemblyTypeConstant, CInt(eStartAssemblyType))
        AddRowParameter(StartAssemblyConstant, strStartAssembly)
        AddRowParameter(StartingClassConstant, strStartingClass)
        AddRowParameter(UsingCommandlineArgumentsConstant, bUsingCommandlineArguments)
        AddRowParameter(AssemblyParametersConstant, strAssemblyParameters)

        ' One Files row per list entry, in list order, so a later load rebuilds the same indices.
        For i = 0 To oFileList.Count - 1
            oNewRow = oData.Tables(FilesConstant).NewRow
            oNewRow(FileNameConstant) = Me.FileList(i).FileName
            oNewRow(CopyToDirectoryConstant) = Me.FileList(i).CopyToDirectory
            oNewRow(CopyToGACConstant) = Me.FileList(i).CopyToGAC
            oNewRow(FileVersionControlConstant) = CInt(Me.FileList(i).FileVersionControl)
            oData.Tables(FilesConstant).Rows.Add(oNewRow)
        Next i

    End Sub

    ''' <summary>
    ''' Adds one name/value pair to Parameters. With String columns, oValue is kept in its text
    ''' form.
    ''' </summary>
    Private Sub AddRowParameter(ByVal strParam As String, ByVal oValue As Object)
        Dim oNewRow As DataRow
        oNewRow = oData.Tables(ParametersConstant).NewRow
        oNewRow(ParameterNameConstant) = strParam
        oNewRow(ParameterValueConstant) = oValue
        oData.Tables(ParametersConstant).Rows.Add(oNewRow)
    End Sub

    Private Sub DatasetToParameters()
        Dim oUpdatingFileData As UpdatingFileData
        Dim i As Integer
        Dim oParameterName As Object

        ' A repeated name is applied again, so the last row wins. A name that never appears leaves
        ' its default.
        For i = 0 To oData.Tables(ParametersConstant).Rows.Count - 1

            oParameterName = oData.Tables(ParametersConstant).Rows(i).Item(ParameterNameConstant)
            ' The Object value is compared with each String constant as text, so names must match
            ' the constants exactly.
            Select Case oParameterName
                Case UpdatingDataFileConstant
                    ' Text "True" or "False" converts; other text throws InvalidCastException, and
                    ' so does DBNull from an empty cell.
                    bUpdatingDataFile = CType(oData.Tables(ParametersConstant).Rows(i).Item(ParameterValueConstant), Boolean)
                Case GlobalKindOfVersionControlConstant
                    ' The stored number becomes the enum without a range check, so a number with
                    ' no matching member is kept as it is.
                    eGlobalKindOfVersionControl = CType(oData.Tables(ParametersConstant).Rows(i).Item(ParameterValueConstant), FileKindOfVersionControl)
                Case UpdatingAllFilesConstant
                    bUpdatingAllFiles = CType(oData.Tables(ParametersConstant).Rows(i).Item(ParameterValueConstant), Boolean)
                Case AlertForStopActualizationConstant
                    strAlertForStopActualization = CType(oData.Tables(ParametersConstant).Rows(i).Item(ParameterValueConstant), String)
                Case AlertForNotExistFileConstant
                    strAlertForNotExistFile = CType(oData.Tables(ParametersConstant).Rows(i).Item(ParameterValueConstant), String)
                Case AlertForNotExistUpdatingDirectoryConstant
                    strAlertForNotExistUpdatingDirectory = CType(oData.Tables(ParametersConstant).Rows(i).Item(ParameterValueConstant), String)
                Case AlertForNotCopyFileConstant
                    strAlertForNotCopyFile = CType(oData.Tables(ParametersConstant).Rows(i).Item(ParameterValueConstant), String)
                Case AlertForNotFindGACConstant
                    strAlertForNotFindGAC = CType(oData.Tables(ParametersConstant).Rows(i).Item(ParameterValueConstant), String)
                Case AlertForNotGACRegistrationConstant
                    strAlertForNotGACRegistration = CType(oData.Tables(ParametersConstant).Rows(i).Item(ParameterValueConstant), String)
                Case PictureFileForSplashWindowsConstant
                    strPictureFileForSplashWindows = CType(oData.Tables(ParametersConstant).Rows(i).Item(ParameterValueConstant), String)
                Case StartAssemblyTypeConstant
                    eStartAssemblyType = CType(oData.Tables(ParametersConstant).Rows(i).Item(ParameterValueConstant), AssemblyType)
                Case StartAssemblyConstant
                    strStartAssembly = CType(oData.Tables(ParametersConstant).Rows(i).Item(ParameterValueConstant), String)
                Case StartingClassConstant
                    strStartingClass = CType(oData.Tables(ParametersConstant).Rows(i).Item(ParameterValueConstant), String)
                Case UsingCommandlineArgumentsConstant
                    bUsingCommandlineArguments = CType(oData.Tables(ParametersConstant).Rows(i).Item(ParameterValueConstant), Boolean)
                Case AssemblyParametersConstant
                    strAssemblyParameters = CType(oData.Tables(ParametersConstant).Rows(i).Item(ParameterValueConstant), String)
                Case Else
                    ' Aborts the load after earlier rows were already applied. The file list is
                    ' still empty at this point, because the Files rows are read only after this
                    ' loop.
                    Throw New Exception("Bad format of data file!")
            End Select


        Next i

        ' Each Files row becomes one UpdatingFileData appended to the empty list, so list index i
        ' matches row i. A DBNull cell fails its CType conversion with InvalidCastException.
        For i = 0 To oData.Tables(FilesConstant).Rows.Count - 1

            oUpdatingFileData = New UpdatingFileData(CType(oData.Tables(FilesConstant).Rows(i).Item(FileNameConstant), String), _
                                                CType(oData.Tables(FilesConstant).Rows(i).Item(CopyToDirectoryConstant), Boolean), _
                                                CType(oData.Tables(FilesConstant).Rows(i).Item(CopyToGACConstant), Boolean), _
                                                CType(oData.Tables(FilesConstant).Rows(i).Item(FileVersionControlConstant), FileKindOfVersionControl))

            oFileList.Add(oUpdatingFileData)
        Next i
    End Sub

#End Region

#End Region

End Class
