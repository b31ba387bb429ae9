''' <summary>
''' Company-specific system variants numbered 0 to 5, with Normal as 0.
''' </summary>
Public Enum MainSystemForCompany
    Normal = 0
    MIRILIX_Group = 1
    SyreBexIndo = 2
    Jaldetro = 3
    GARLARIA_CAsian = 4
    TorreVik = 5
End Enum
