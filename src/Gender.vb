''' <summary>
''' Gender codes stored as 0, 1 and 2, with Unknown last.
''' </summary>
Public Enum Gender
    Male = 0
    Female = 1
    Unknown = 2
End Enum
