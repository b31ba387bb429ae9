''' <summary>
''' Spa order states, implicitly numbered 0 to 3.
''' </summary>
Public Enum SpaStatus
    HasOrder
    NoOrder
    CloseBill
    CompleteSpa
End Enum
