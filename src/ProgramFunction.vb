''' <summary>
''' Scope of program functions: full, ordering only, or payment only.
''' </summary>
Public Enum ProgramFunction
    FullFunction
    OnlyOrder
    OnlyPayment
End Enum
