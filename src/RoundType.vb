''' <summary>
''' Rounding modes numbered 0 to 13. ZeroOne, Point5 and Point25 each come in plain, Down,
''' ByRoundingFunction and HalfRoundDown forms.
''' </summary>
Public Enum RoundType
    None
    ZeroOne = 1
    Point5 = 2
    Point25 = 3
    ZeroOneDown = 4
    Point5Down = 5
    Point25Down = 6
    ZeroOneByRoundingFunction = 7
    Point5ByRoundingFunction = 8
    Point25ByRoundingFunction = 9
    ZeroOneByRoundingFunctionHalfRoundDown = 10
    Point5ByRoundingFunctionHalfRoundDown = 11
    Point25ByRoundingFunctionHalfRoundDown = 12
    RoundingMalaysiaStyle = 13
End Enum
