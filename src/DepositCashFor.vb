''' <summary>
''' Purpose of a cash deposit, numbered explicitly from 0 to 2.
''' </summary>
Public Enum DepositCashFor
    ForNormalDeposit = 0
    ForCloseSession = 1
    ForCloseYesterdaySession = 2
End Enum
