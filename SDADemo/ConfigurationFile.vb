' Holds two settings, a network storage directory and a flag for seeking network storage, and
' reads them from an XML file. Loading first resets both to their defaults, an empty directory and
' a flag of True. It then walks the document's top-level nodes: the XML declaration is skipped, a
' Configuration element supplies the settings from its children, and any other node counts as a
' bad format. The parameterless constructor keeps the defaults with no file name, while the other
' constructor loads at once and so can throw.
Imports System
Imports System.Xml
Imports System.IO

Public NotInheritable Class ConfigurationFile
    Implements IConfigFile

    Private Const ConfigurationConstant As String = "Configuration"
    Private Const NetworkStorageConstant As String = "NetworkStorageDirectory"
    Private Const SeekNetworkStorageConstant As String = "SeekNetworkStorage"

#Region " Attributes "

    Private strFileName As String

    Private strNetworkStorageDirectory As String
    Private bSeekNetworkStorage As Boolean

#End Region

#Region " Construction, Destruction "

    Public Sub New()
        strFileName = String.Empty
        SetStartValues()
    End Sub

    Public Sub New(ByVal SourceFile As String)
        LoadFile(SourceFile)
    End Sub

#End Region

    Public ReadOnly Property FileName() As String
        Get
            Return strFileName
        End Get
    End Property

    Public Property NetworkStorageDirectory() As String

        Get
            Return strNetworkStorageDirectory
        End Get
        Set(ByVal Value As String)
            strNetworkStorageDirectory = Value
        End Set

    End Property

    Public Property SeekNetworkStorage() As Boolean

        Get
            Return bSeekNetworkStorage
        End Get
        Set(ByVal Value As Boolean)
            bSeekNetworkStorage = Value
        End Set

    End Property

    ''' <summary>
    ''' With bNew True only the file name is recorded and nothing is read, so the current setting
    ''' values stay as they are. With False the file is read as the one-argument overload does, and
    ''' that can throw.
    ''' </summary>
    Public Sub LoadFile(ByVal SourceFile As String, ByVal bNew As Boolean)
        If bNew Then
            ' New File
            strFileName = SourceFile
        Else
            ' Open File
            LoadFile(SourceFile)
        End If
    End Sub

#Region " Functions "

    Public Sub LoadFile(ByVal SourceFile As String) Implements IConfigFile.LoadFile
        Dim objDocument As XmlDocument

        Dim nodeConfiguration As XmlNode
        Dim nodeDefaultConfig As XmlNode
        Dim strNameDeclaration As String
        Dim strNameConfig As String

        ' The name and defaults are set before the existence check, so after a failed load
        ' FileName still holds the requested path. The settings keep their defaults, apart from
        ' any values that were read before a later error.
        strFileName = SourceFile
        SetStartValues()

        If File.Exists(SourceFile) Then

            Try
                objDocument = New XmlDocument
                objDocument.Load(strFileName)
                For Each nodeConfiguration In objDocument.ChildNodes
                    strNameDeclaration = nodeConfiguration.Name
                    Select Case strNameDeclaration
                        Case ConfigurationConstant
                            For Each nodeDefaultConfig In nodeConfiguration.ChildNodes
                                strNameConfig = nodeDefaultConfig.Name
                                Select Case strNameConfig
                                    Case NetworkStorageConstant
                                        strNetworkStorageDirectory = nodeDefaultConfig.InnerText
                                    Case SeekNetworkStorageConstant
                                        ' Boolean.Parse accepts True or False in any letter case,
                                        ' with surrounding white space. Any other text throws, and
                                        ' the Catch below turns that into the bad-format error.
                                        bSeekNetworkStorage = Boolean.Parse(nodeDefaultConfig.InnerText)
                                    Case Else
                                        ' Any other child of Configuration is rejected, including
                                        ' an XML comment, whose node name is #comment.
                                        Throw New Exception("Bad format of configuration file!")
                                End Select
                            Next
                        ' The XML declaration node is named xml and is passed over without effect.
                        Case "xml"
                        Case Else
                            Throw New Exception("Bad format of configuration file!")
                    End Select
                Next
            Catch
                ' Every failure inside the Try leaves as this single message, whether it is a
                ' format error thrown above or a load or parse error from XmlDocument.
                Throw New Exception("Bad format of configuration file!")
            Finally
                nodeDefaultConfig = Nothing
                nodeConfiguration = Nothing
                objDocument = Nothing
            End Try

        Else
            Throw New Exception("Don't exist configuration file!")
        End If

    End Sub

#End Region

    Private Sub SetStartValues()
        strNetworkStorageDirectory = String.Empty
        ' Seeking network storage stays on when the file does not set it.
        bSeekNetworkStorage = True
    End Sub
End Class
