''' <summary>
''' Print states of an order, numbered 0 to 3 in declaration order.
''' </summary>
Public Enum OrderPrintStatus
    NoPrintBeforeSubmit
    NoPrintAfterSubmit
    NotPrintYet
    Print
End Enum
