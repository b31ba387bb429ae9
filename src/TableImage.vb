''' <summary>
''' Table image choices with implicit values 0 to 5 in declaration order.
''' </summary>
Public Enum TableImage
    ImageEmpty
    ImageOccupied
    ImageReserved
    ImagePaid
    ImageOccupiedNoOrder
    ImagePrintBillDetail
End Enum
