''' <summary>
''' Short receipt printing choices, where NoPrint is the zero default.
''' </summary>
Public Enum PrintShortReceiptType
    NoPrint
    PrintBothNormalAndShortReceipt
    PrintOnlyShortReceipt
End Enum
