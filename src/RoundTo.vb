''' <summary>
''' Rounding direction, where RoundUp is 0 and RoundDown is 1.
''' </summary>
Public Enum RoundTo
    RoundUp
    RoundDown
End Enum
