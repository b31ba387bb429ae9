''' <summary>
''' Modes for cloning a transaction, with None as value 0.
''' </summary>
Public Enum CloneTransactionType
    None
    CloneToNewTransaction
    EditVoidTransactionDetail
End Enum
