Option Strict On
Option Explicit On

''' <summary>
''' Interface for accessing to data and configuration files.
''' </summary>
''' <remarks>Interface pro přístup k datovému a konfiguračnímu souboru.</remarks>
Public Interface IConfigFile

    ''' <summary>Loads all data to actual Interface from file.</summary>
    ''' <remarks>Načte všechny data do aktuálního objektu z config souboru.
    ''' </remarks>
    Sub LoadFile(ByVal SourceFile As String)

End Interface
