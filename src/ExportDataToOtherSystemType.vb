''' <summary>
''' Targets for exporting data to other systems, with None as value 0.
''' </summary>
Public Enum ExportDataToOtherSystemType
    None
    TRCloud_AfterMoveTransaction
    BuzzeBee
    AOT_RealTimeSale
End Enum
