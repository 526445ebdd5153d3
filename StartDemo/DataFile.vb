Imports System.IO
Imports System.Security.Cryptography

''' <summary>
''' Trida pro nacitani dat k inicializaci a spusteni aplikace
''' </summary>
''' <remarks>Pro nacteni dat staci vytvorit instanci teto tridy (a vse je nacteno v konstruktoru) a pokud nam jej staci jen jedno vyzvedne (nebo ve vhodnejsim pripade na nem dale nic nezavisi), tak je vhodne jej zahodit -> potom se spravne uvolni pamet. K uvolneni pameti muzete pouzit kod: "Dim oDataFile As StartDemo.StartDemo.DataFile = new StartDemo.StartDemo.DataFile, datove promennne, FileList, ... oDataFile.Dispose(), CType(oDataFile, IDisposable).Dispose()" akorat promenna "oDataFile" v tomhle pripade v ramci pametoveho managementu vetsinou poprvne nefunguje -> v C# konstrukci using je to porad dobre</remarks>
Public Class DataFile
    Implements IDisposable

    'Konstantni retezce
    ''' <summary>
    ''' Konstantni retezec pro jmeno nazvu tabulky "Parametry"
    ''' </summary>
    Private Const ParametersConstant As String = "Parameters"
    ''' <summary>
    ''' Konstantni retezec pro jmeno nazvu tabulky "Soubory"
    ''' </summary>
    Private Const FilesConstant As String = "Files"
    ''' <summary>
    ''' Konstantni retezec pro jmeno pole jmena konkretniho parametru
    ''' </summary>
    Private Const ParameterNameConstant As String = "ParameterName"
    ''' <summary>
    ''' Konstantni retezec pro jmeno pole hodnoty konkretniho parametru
    ''' </summary>
    Private Const ParameterValueConstant As String = "ParameterValue"
    ''' <summary>
    ''' Konstantni retezec pro jmeno pole nazvu souboru
    ''' </summary>
    Private Const FileNameConstant As String = "FileName"
    ''' <summary>
    ''' Konstantni retezec pro jemno pole pro informaci o tom jestlli se ma aktualizovany soubor kopirovat do definovaneho adresare
    ''' </summary>
    Private Const CopyToDirectoryConstant As String = "CopyToDirectory"
    ''' <summary>
    ''' Konstantni retezec pro jmnei pole o tom jestli se ma aktualizovaty soubor kopirovat do GAC
    ''' </summary>
    Private Const CopyToGACConstant As String = "CopyToGAC"
    ''' <summary>
    ''' Konstantni retezec pro jmeno pole urcujici zpusob rozlisovani verzi both aktualizovanych souboru
    ''' </summary>
    Private Const FileVersionControlConstant As String = "FileVersionControl"
    ''' <summary>
    ''' Konstantni retezec pro jmeno parametru rikajiciho jestli se bude program aktualizovat (dle kontroly datoveho souboru)
    ''' </summary>
    Private Const UpdatingDataFileConstant As String = "UpdatingDataFile"
    ''' <summary>
    ''' Konstantni retezec pro jmeno parametru pro definovani globalniho zpusobu verzovaci, ktera se ma pouzit
    ''' </summary>
    Private Const GlobalKindOfVersionControlConstant As String = "GlobalKindOfVersionControl"
    ''' <summary>
    ''' Konstantni retezec pro jmeno parametru rikajiciho jestil se ma aktualizovat jen zadane soubory nebo vsechny soubory v stanovenych adresarich
    ''' </summary>
    Private Const UpdatingAllFilesConstant As String = "UpdatingAllFiles"
    ''' <summary>
    ''' Konstantni retezec pro jmeno parametru textu pri neaktivaci aktualizace
    ''' </summary>
    Private Const AlertForStopActualizationConstant As String = "AlertForStopActualization"
    ''' <summary>
    ''' Konstantni retezec pro jmeno parametru textu pri neexistenci testovaneho aktualizovatelneho parametru
    ''' </summary>
    Private Const AlertForNotExistFileConstant As String = "AlertForNotExistFile"
    ''' <summary>
    ''' Konstantni retezec pro jmneo parametr a hlasky neexistence testovaneho neexistence aktualizovaneho adresare
    ''' </summary>
    Private Const AlertForNotExistUpdatingDirectoryConstant As String = "AlertForNotExistUpdatingDirectory"
    ''' <summary>
    ''' Konstantni retezec pro jmeno parametru hlasky pri nemoznosti kopirovani aktualizoveneho souboru
    ''' </summary>
    Private Const AlertForNotCopyFileConstant As String = "AlertForNotCopyFile"
    ''' <summary>
    ''' Konstantni retezec pro jmeno parametru pri nemoznosti nalezeni gac 
    ''' </summary>
    Private Const AlertForNotFindGACConstant As String = "AlertForNotFindGAC"
    ''' <summary>
    ''' Konstantni retezec pro jmneo pole pri chybe registraci do GAC
    ''' </summary>
    Private Const AlertForNotGACRegistrationConstant As String = "AlertForNotGACRegistration"
    ''' <summary>
    ''' Konstantni retezec pro jmeno pole obazku pro "splash window"
    ''' </summary>
    Private Const PictureFileForSplashWindowsConstant As String = "PictureFileForSplashWindows"
    ''' <summary>
    ''' Konstantni retezec pro jmunoe pole typu: spouští se aplikace == "True", spouští se assembly == "False"
    ''' </summary>
    Private Const StartAssemblyTypeConstant As String = "StartAssemblyType"
    ''' <summary>
    ''' Konstantni retezec pro jmneo pole jmena spoustene assembly (treba StartDemo.exe)
    ''' </summary>
    Private Const StartAssemblyConstant As String = "StartAssembly"
    ''' <summary>
    ''' Konstantni retezec pro jemno pole startovaci tridy (pokud nic neni - tak se spusti vychozi startovaci trida)
    ''' </summary>
    Private Const StartingClassConstant As String = "StartingClass"
    ''' <summary>
    ''' Konstantni retezec pro jmeno pole o tom, jestli se spoustena aplikace spousti s parametry z prikazove radky
    ''' </summary>
    Private Const UsingCommandlineArgumentsConstant As String = "UsingCommandlineArguments"
    ''' <summary>
    ''' Konstantni retezec pro jmeno pole pro natavovany parametry pro spoustenou assembly
    ''' </summary>
    Private Const AssemblyParametersConstant As String = "AssemblyParameters"

    'Privatni promenne

    ''' <summary>
    ''' Promenna pro kontrolu jestli se uz dataovy soubor neuvolnuje po jeho uvolneni (priste se dana prom. zmeni jen pri jeho reinicializaci)
    ''' </summary>
    Private bDisposing As Boolean
    ''' <summary>
    ''' Promenna pro prvni tabulku dat (v tomto pripade "Parametry")
    ''' </summary>
    Private oData As DataSet
    ''' <summary>
    ''' Promenna pro zdrojovy soubor ze ktereho jsou data nactena
    ''' </summary>
    Private strSourceFile As String

    ''' <summary>
    ''' Promenna pro ulozeni parametru, ktery urcuje jestli se dany dataovy soubor aktualizuje
    ''' </summary>
    Private bUpdatingDataFile As Boolean
    ''' <summary>
    ''' Promenna pro ulozeni parametru jakym zpusobem se bude typove vykonavat verzovani, tento globalni parametr se použije v případě, že je v "Datové tabulce Soubory" hodnota tohoto parametru nastavená na hodnotu "Nedefinovaný způsob verzovaní" (-1)
    ''' </summary>
    Private eGlobalKindOfVersionControl As FileKindOfVersionControl
    ''' <summary>
    ''' Promenna urcujici jestli se kontrolují všechny soubory v definovaných adresářích nebo jenom ty soubory které jsou uvedené v již zmíněné "Datové tabulce Soubory" (pokud je pro všechny soubory v tabulce nastaveno en. "ByForce") 
    ''' </summary>
    Private bUpdatingAllFiles As Boolean
    ''' <summary>
    ''' Promena pro ulozeni seznamu aktualizovavanych souboru, za tyto se povazuji soubory ktere jsou obsazeny v "Datove tabulce Soubory"
    ''' </summary>
    Private oFileList As ArrayList
    ''' <summary>
    ''' Promnena pro ulozeni textu o neprovadeni kontroly aktualizace
    ''' </summary>
    Private strAlertForStopActualization As String
    ''' <summary>
    ''' Promenna pro ulozeni textu o neexistenci aktualizovavaneho souboru (obsahuje jeden minimalni parametr slouzici hlavne pro nastaveni jmena kontrolovaneho aktualizovavaneho souboru)
    ''' </summary>
    Private strAlertForNotExistFile As String
    ''' <summary>
    ''' Promenna pro ulozeni textu o neexistenci aktualizovavaneho adresare (obsahuje minimalni parametr slouzici hlavne pro ukazani withu adresare)
    ''' </summary>
    Private strAlertForNotExistUpdatingDirectory As String
    ''' <summary>
    ''' Promenna pro ulozeni textu infomující o nemoznosti kopirovani (s minimalnim parametrem pro nazev zkoipiraovaneho souboru)
    ''' </summary>
    Private strAlertForNotCopyFile As String
    ''' <summary>
    ''' Promenna pro ulozeni textu o nemoznousti nalezeni GACu
    ''' </summary>
    Private strAlertForNotFindGAC As String
    ''' <summary>
    ''' Promenna pro ulozeni textu o nemoznosti zaregistrovat soubor do GAC (s minimalnim parametrem pro nazev zkoipiraovaneho souboru)
    ''' </summary>
    Private strAlertForNotGACRegistration As String
    ''' <summary>
    ''' Promenna pro ulozeni jmena ovaku ktery se zobrazuje po dobu telo StartDemo -> tzv. "splash okno", tato promena je zde jen informacni a je dolezite pri spusteni aplikace, napri. aplikace sama si ze StartDemo udelala "splash okno" tak zde tuto promenou nepouziva!!
    ''' </summary>
    Private strPictureFileForSplashWindows As String
    ''' <summary>
    ''' Promenna strarajici o typ spoustici assembly: "True" = spoustena assembly je program (exe), "False" = spoustena assembly je knihovna dll
    ''' </summary>
    Private eStartAssemblyType As AssemblyType
    ''' <summary>
    ''' Promnena pro ulozeni jmena spoustene assembly (napriklad "StartApp.exe")
    ''' </summary>
    Private strStartAssembly As String
    ''' <summary>
    ''' Promenna pro ulozeni jmena startovana tridy
    ''' </summary>
    Private strStartingClass As String
    ''' <summary>
    ''' Promenna pro ulozeni informace o tom, jestli se spoustene assambly spousti s nejakymi parametry z prikazove radky
    ''' </summary>
    Private bUsingCommandlineArguments As Boolean
    ''' <summary>
    ''' Promenna pro ulozeni parametru pro spousteni assembly (pouziva se jen v pripade, ze se "bUsingCommandlineArguments = True")
    ''' </summary>
    Private strAssemblyParameters As String

    'Konstruktory

    ''' <summary>
    ''' Kontruktor
    ''' </summary>
    ''' <remarks>Spouštěcí datový soubor se zde norkma načíst ale musí se nejdřív specifikovat, co se jako nesprávný datový soubor s formátem dat neřeší</remarks>
    Public Sub New()
        strSourceFile = String.Empty
        oData = New DataSet
        SetStartValues()
    End Sub

    ''' <summary>
    ''' Konstruktor
    ''' </summary>
    ''' <param name="NewSourceFile">Soubor ze kterého se budou data číst</param>
    ''' <remarks>Pokud se soubor nenajde nebo je v jiném formátu --> program spadne (toto by se opavilo offsetovými hlášeníma - týká se to celé StartDemo)</remarks>
    Public Sub New(ByVal NewSourceFile As String)
        LoadFile(NewSourceFile)
    End Sub

    'Zpristupneni dat privatnich promennych

    Public ReadOnly Property SourceFile() As String
        Get
            Return strSourceFile
        End Get
    End Property

    Public ReadOnly Property UpdatingDataFile() As Boolean
        Get
            Return bUpdatingDataFile
        End Get
    End Property

    Public ReadOnly Property GlobalKindOfVersionControl() As FileKindOfVersionControl
        Get
            Return eGlobalKindOfVersionControl
        End Get
    End Property

    Public ReadOnly Property UpdatingAllFiles() As Boolean
        Get
            Return bUpdatingAllFiles
        End Get
    End Property

    ''' <summary>
    ''' Instance pro zpiristupnení jednotlivých položek seznamu aktualizovaných souborů
    ''' </summary>
    ''' <param name="Index">Index souboru-definice v seznamu</param>
    Default Public ReadOnly Property FileList(ByVal Index As Integer) As UpdatingFileData
        Get
            Return CType(oFileList.Item(Index), UpdatingFileData)
        End Get
    End Property

    Public ReadOnly Property AlertForStopActualization() As String
        Get
            Return strAlertForStopActualization
        End Get
    End Property

    Public ReadOnly Property AlertForNotExistFile() As String
        Get
            Return strAlertForNotExistFile
        End Get
    End Property

    Public ReadOnly Property AlertForNotExistUpdatingDirectory() As String
        Get
            Return strAlertForNotExistUpdatingDirectory
        End Get
    End Property

    Public ReadOnly Property AlertForNotCopyFile() As String
        Get
            Return strAlertForNotCopyFile
        End Get
    End Property

    Public ReadOnly Property AlertForNotFindGAC() As String
        Get
            Return strAlertForNotFindGAC
        End Get
    End Property

    Public ReadOnly Property AlertForNotGACRegistration() As String
        Get
            Return strAlertForNotGACRegistration
        End Get
    End Property

    Public ReadOnly Property PictureFileForSplashWindow() As String
        Get
            Return strPictureFileForSplashWindows
        End Get
    End Property

    Public ReadOnly Property StartAssemblyType() As AssemblyType
        Get
            Return eStartAssemblyType
        End Get
    End Property

    Public ReadOnly Property StartAssembly() As String
        Get
            Return strStartAssembly
        End Get
    End Property

    Public ReadOnly Property StartingClass() As String
        Get
            Return strStartingClass
        End Get
    End Property

    Public ReadOnly Property UsingCommandlineArguments() As Boolean
        Get
            Return bUsingCommandlineArguments
        End Get
    End Property

    Public ReadOnly Property AssemblyParameters() As String
        Get
            Return strAssemblyParameters
        End Get
    End Property

    Public ReadOnly Property FileListCount() As Integer
        Get
            Return oFileList.Count
        End Get
    End Property

    'Destruktory

    ''' <summary>
    ''' Pro destruktor ??? ... do konce zpracovani potom ramec pameti zpravuje sama 
    ''' </summary>
    '''<remarks>Je zde duležité dasi poznamku jak se to ma realizovat v C#</remarks>
    Public Sub Dispose() Implements IDisposable.Dispose
        ClearMemory()
        GC.SuppressFinalize(Me)
    End Sub

    'Privatni metody

    ''' <summary>
    ''' Metoda pro nacitani dat z externiho souboru
    ''' </summary>
    ''' <param name="NewSourceFile">Soubor (jeho jmeno vcetne pripony a cesty) z ktereho se moji data nacist</param>
    Public Sub LoadFile(ByVal NewSourceFile As String)
        Dim Key As Byte() = New Byte(32) {}
        Dim IV As Byte() = New Byte(32) {}
        strSourceFile = NewSourceFile
        'Reset Dataset
        If Not oData Is Nothing Then
            oData.Dispose()
        End If
        oData = Nothing
        oData = New DataSet
        SetStartValues()
        Dim fileStream As New FileStream(strSourceFile, FileMode.Open)
        Dim sr As StreamReader
        Dim MyString As String = "REPLACE_WITH_32_CHAR_KEY_0000000"    'Text for key 256bit
        Key = System.Text.Encoding.ASCII.GetBytes(MyString)
        MyString = "REPLACE_WITH_32_CHAR_IV_00000000"  'Text for IV 256bit
        IV = System.Text.Encoding.ASCII.GetBytes(MyString)
        'Create Rijndael
        Dim RijndaelAlg As New RijndaelManaged
        'Set Blocksize and Keysize as in byte
        RijndaelAlg.BlockSize = 256
        RijndaelAlg.KeySize = 256
        'Create Decryptor
        Dim Decrypt As ICryptoTransform = RijndaelAlg.CreateDecryptor(Key, IV)
        'Create new Streamreader
        sr = New StreamReader(fileStream)
        'Create CrStream...Decrypted Data save here!
        Dim crStream As New CryptoStream(fileStream, Decrypt, CryptoStreamMode.Read)
        'Fill Dataset with decrypted Data
        Try
            oData.ReadXml(crStream, XmlReadMode.ReadSchema)
        Finally
            'Close StreamReader and FileStream
            sr.Close()
            fileStream.Close()
        End Try
        'Infer parameters from dataset
        DatasetToParameters()
        'Reset
        sr = Nothing
        fileStream = Nothing
        Decrypt = Nothing
        RijndaelAlg = Nothing
    End Sub

    ''' <summary>
    ''' Metoda pro uvolnění paměti
    ''' </summary>
    ''' <remarks>Při uvolnění paměti musím blokovat dataset, který se uvolňuje zvlášť</remarks>
    Private Sub ClearMemory()
        If Not bDisposing Then
            If Not oData Is Nothing Then
                oData.Dispose()
            End If
            bDisposing = True
        End If
        oFileList = Nothing
        oData = Nothing
    End Sub

    ''' <summary>
    ''' Metoda pro inicializaci / reinicializaci vlastních datových hodnota
    ''' </summary>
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
        strPictureFileForSplashWindows = String.Empty   'Timto se rozumi kdyz bude ovoce prazdne pak se zobrazovany obrazek nastavi podle toho jaky vstavany obrazek bude zobrazen
        eStartAssemblyType = AssemblyType.Application
        strStartAssembly = String.Empty
        strStartingClass = String.Empty
        bUsingCommandlineArguments = False
        strAssemblyParameters = String.Empty
    End Sub

    ''' <summary>
    ''' Metoda pro převeod rozpakovaky dataovych souboro do promennych v instanci
    ''' </summary>
    Private Sub DatasetToParameters()
        Dim iLoopIndex As Integer
        Dim oUpdatingFileData As UpdatingFileData
        Dim oParameterName As Object
        'Nastaveni obecnych parametru
        For iLoopIndex = 0 To oData.Tables(ParametersConstant).Rows.Count - 1
            oParameterName = oData.Tables(ParametersConstant).Rows(iLoopIndex).Item(ParameterNameConstant)
            If oParameterName = UpdatingDataFileConstant Then
                'Linkingraph: documentation\LinkingGraph\DataFile.vb-LinkingGraph.cd
                bUpdatingDataFile = CBool(oData.Tables(ParametersConstant).Rows(iLoopIndex).Item(ParameterValueConstant))
            ElseIf oParameterName = GlobalKindOfVersionControlConstant Then
                'Linkingraph: documentation\LinkingGraph\DataFile.vb-LinkingGraph.cd
                eGlobalKindOfVersionControl = CType(oData.Tables(ParametersConstant).Rows(iLoopIndex).Item(ParameterValueConstant), FileKindOfVersionControl)
            ElseIf oParameterName = UpdatingAllFilesConstant Then
                'Linkingraph: documentation\LinkingGraph\DataFile.vb-LinkingGraph.cd
                bUpdatingAllFiles = CBool(oData.Tables(ParametersConstant).Rows(iLoopIndex).Item(ParameterValueConstant))
            ElseIf oParameterName = AlertForStopActualizationConstant Then
                'Linkingraph: documentation\LinkingGraph\DataFile.vb-LinkingGraph.cd
                strAlertForStopActualization = CStr(oData.Tables(ParametersConstant).Rows(iLoopIndex).Item(ParameterValueConstant))
            ElseIf oParameterName = AlertForNotExistFileConstant Then
                'Linkingraph: documentation\LinkingGraph\DataFile.vb-LinkingGraph.cd
                strAlertForNotExistFile = CStr(oData.Tables(ParametersConstant).Rows(iLoopIndex).Item(ParameterValueConstant))
            ElseIf oParameterName = AlertForNotExistUpdatingDirectoryConstant Then
                'Linkingraph: documentation\LinkingGraph\DataFile.vb-LinkingGraph.cd
                strAlertForNotExistUpdatingDirectory = CStr(oData.Tables(ParametersConstant).Rows(iLoopIndex).Item(ParameterValueConstant))
            ElseIf oParameterName = AlertForNotCopyFileConstant Then
                'Linkingraph: documentation\LinkingGraph\DataFile.vb-LinkingGraph.cd
                strAlertForNotCopyFile = CStr(oData.Tables(ParametersConstant).Rows(iLoopIndex).Item(ParameterValueConstant))
            ElseIf oParameterName = AlertForNotFindGACConstant Then
                'Linkingraph: documentation\LinkingGraph\DataFile.vb-LinkingGraph.cd
                strAlertForNotFindGAC = CStr(oData.Tables(ParametersConstant).Rows(iLoopIndex).Item(ParameterValueConstant))
            ElseIf oParameterName = AlertForNotGACRegistrationConstant Then
                'Linkingraph: documentation\LinkingGraph\DataFile.vb-LinkingGraph.cd
                strAlertForNotGACRegistration = CStr(oData.Tables(ParametersConstant).Rows(iLoopIndex).Item(ParameterValueConstant))
            ElseIf oParameterName = PictureFileForSplashWindowsConstant Then
                'Linkingraph: documentation\LinkingGraph\DataFile.vb-LinkingGraph.cd
                strPictureFileForSplashWindows = CStr(oData.Tables(ParametersConstant).Rows(iLoopIndex).Item(ParameterValueConstant))
            ElseIf oParameterName = StartAssemblyTypeConstant Then
                'Linkingraph: documentation\LinkingGraph\DataFile.vb-LinkingGraph.cd
                eStartAssemblyType = CType(oData.Tables(ParametersConstant).Rows(iLoopIndex).Item(ParameterValueConstant), AssemblyType)
            ElseIf oParameterName = StartAssemblyConstant Then
                'Linkingraph: documentation\LinkingGraph\DataFile.vb-LinkingGraph.cd
                strStartAssembly = CStr(oData.Tables(ParametersConstant).Rows(iLoopIndex).Item(ParameterValueConstant))
            ElseIf oParameterName = StartingClassConstant Then
                'Linkingraph: documentation\LinkingGraph\DataFile.vb-LinkingGraph.cd
                strStartingClass = CStr(oData.Tables(ParametersConstant).Rows(iLoopIndex).Item(ParameterValueConstant))
            ElseIf oParameterName = UsingCommandlineArgumentsConstant Then
                'Linkingraph: documentation\LinkingGraph\DataFile.vb-LinkingGraph.cd
                bUsingCommandlineArguments = CBool(oData.Tables(ParametersConstant).Rows(iLoopIndex).Item(ParameterValueConstant))
            ElseIf oParameterName = AssemblyParametersConstant Then
                'Linkingraph: documentation\LinkingGraph\DataFile.vb-LinkingGraph.cd
                strAssemblyParameters = CStr(oData.Tables(ParametersConstant).Rows(iLoopIndex).Item(ParameterValueConstant))
            Else
                Throw New Exception("Bad format of data file!")
            End If
        Next ' iLoopIndex
        'Ziskani seznamu aktualizovaneho souboru
        For iLoopIndex = 0 To oData.Tables(FilesConstant).Rows.Count - 1
            oUpdatingFileData = New UpdatingFileData(CStr(oData.Tables(FilesConstant).Rows(iLoopIndex).Item(FileNameConstant)), CBool(oData.Tables(FilesConstant).Rows(iLoopIndex).Item(CopyToDirectoryConstant)), CBool(oData.Tables(FilesConstant).Rows(iLoopIndex).Item(CopyToGACConstant)), CType(oData.Tables(FilesConstant).Rows(iLoopIndex).Item(FileVersionControlConstant), FileKindOfVersionControl))
            oFileList.Add(oUpdatingFileData)
        Next 'iLoopIndex
    End Sub

End Class
