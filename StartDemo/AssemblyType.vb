''' <summary>
''' Selects how the launcher starts its target: as a separate process or as a class library.
''' </summary>
Public Enum AssemblyType
    Application
    ClassLibrary
End Enum
