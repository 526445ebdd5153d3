' Holds two settings, a network storage directory and whether to seek network storage, and reads
' them from an XML file. Each load first records the file name and resets the defaults (empty
' directory, seek enabled), then walks the document. Only the declaration and a Configuration root
' are allowed at the top level, and only the two setting elements inside the root, each
' overwriting its field. Any other node, and any read or parse error, ends in the same generic
' exception.
Imports System.Xml

Public NotInheritable Class ConfigurationFile

#Region "Declaration"

    Private Const ConfigurationConstant As String = "Configuration"
    Private Const NetworkStorageConstant As String = "NetworkStorageDirectory"
    Private Const SeekNetworkStorageConstant As String = "SeekNetworkStorage"

    ' File name.
    Private strFileName As String
    ' Network storage path.
    Private strNetworkStorageDirectory As String
    ' Seek Network storage path.
    Private bSeekNetworkStorage As Boolean


#End Region

#Region "New"

    Public Sub New()
        strFileName = String.Empty
        ' Set start values.
        SetStartValues()
    End Sub

    ''' <summary>
    ''' Throws if the file is missing or malformed, as LoadFile does.
    ''' </summary>
    Public Sub New(ByVal SourceFile As String)
        ' Read configuration file.
        LoadFile(SourceFile)
    End Sub

#End Region

#Region "Properties"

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

#End Region

#Region "Load"

    ''' <summary>
    ''' The file name and defaults are set before the existence check, so FileName still reports the
    ''' path after a failure. A failure partway through the loop leaves in place the fields read so
    ''' far.
    ''' </summary>
    Public Sub LoadFile(ByVal SourceFile As String)
        ' Set file name.
        strFileName = SourceFile

        ' Set start values.
        SetStartValues()

        If IO.File.Exists(SourceFile) Then
            ' Read file.
            Dim xmlDoc As XmlDocument
            Dim xmlChildElement As XmlNode
            Dim xmlElement As XmlNode

            Try
                ' Create document.
                xmlDoc = New XmlDocument
                ' Stops the loader from resolving external resources, such as DTDs, that the file
                ' refers to.
                xmlDoc.XmlResolver = Nothing

                ' Load document.
                xmlDoc.Load(strFileName)

                ' Read all nodes.
                For Each xmlElement In xmlDoc.ChildNodes
                    ' The XML declaration node is named xml. Other top-level nodes, such as
                    ' comments, reach Case Else and throw.
                    Select Case xmlElement.Name
                        Case ConfigurationConstant
                            ' Read all child nodes.
                            For Each xmlChildElement In xmlElement.ChildNodes
                                Select Case xmlChildElement.Name
                                    Case NetworkStorageConstant
                                        ' Get value.
                                        strNetworkStorageDirectory = xmlChildElement.InnerText

                                    ' Boolean.Parse accepts True or False in any letter case and
                                    ' throws on other text, which the Catch turns into the format
                                    ' error.
                                    Case SeekNetworkStorageConstant
                                        ' Get value.
                                        bSeekNetworkStorage = Boolean.Parse(xmlChildElement.InnerText)

                                    Case Else
                                        Throw New Exception("Bad format of configuration file!")
                                End Select
                            Next

                        Case "xml"
                            ' Do nothing.

                        Case Else
                            Throw New Exception("Bad format of configuration file!")
                    End Select
                Next
            Catch
                ' Replaces every error, including the ones thrown just above, with the same
                ' message, so callers cannot tell them apart.
                Throw New Exception("Bad format of configuration file!")
            Finally
                xmlChildElement = Nothing
                xmlElement = Nothing
                xmlDoc = Nothing
            End Try
        Else
            Throw New Exception("Don't exist configuration file!")
        End If
    End Sub

#End Region

#Region "Values"

    Private Sub SetStartValues()
        ' Start values.
        strNetworkStorageDirectory = String.Empty
        bSeekNetworkStorage = True
    End Sub

#End Region

End Class
