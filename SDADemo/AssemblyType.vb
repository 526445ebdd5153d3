''' <summary>
''' Kind of assembly
''' </summary>
''' <remarks>Typ assembly
''' </remarks>
Public Enum AssemblyType
    Application
    ClassLibrary
End Enum
