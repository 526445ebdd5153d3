''' <summary>
''' Selects which file timestamp decides whether an update copy is newer.
''' </summary>
Public Enum FileKindOfVersionControl
    ByCreatedDate
    ByModifyDate
End Enum
