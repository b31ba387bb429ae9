''' <summary>
''' Table filters for display, explicitly numbered 0 to 7.
''' </summary>
Public Enum ShowTable
    AllTable = 0
    EmptyTable = 1
    NotEmptyTable = 2
    OccupiedTable = 3
    ReserveTable = 4
    PaidTable = 5
    PrintBillDetailTable = 6
    CallForCheckBill = 7
End Enum
