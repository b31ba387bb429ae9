''' <summary>
''' Table states, implicitly numbered 0 to 8 starting from Empty.
''' </summary>
Public Enum TableStatus
    Empty
    Occupied
    Reserved
    Paid
    OccupiedNoOrder
    PrintBillDetail
    WarningTime
    OverTime
    CallForCheckBill
End Enum
