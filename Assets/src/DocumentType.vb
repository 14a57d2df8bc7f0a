''' <summary>
''' Numbered categories of documents, starting at 1, with Unknown last.
''' </summary>
Public Enum DocumentType
    map = 1
    image = 2
    Documentownership = 3
    Financialdocuments = 4
    Legaldocuments = 5
    Unknown = 6
End Enum
