''' <summary>
''' Out-of-stock handling modes, explicitly 0 for normal and 1 for countdown.
''' </summary>
Public Enum OutOfStockProduct
    NormalSetting = 0
    CountDownSetting = 1

End Enum
