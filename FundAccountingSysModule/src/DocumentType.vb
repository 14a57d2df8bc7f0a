''' <summary>
''' Numbered document kinds starting at 1, with Unknown as 6.
''' </summary>
Public Enum DocumentType
    SourceCode = 1
    Tests = 2
    Documentation = 3
    Diagrams = 4
    ScreenShots = 5
    Unknown = 6
End Enum
