''' <summary>
''' Price summary of a split transaction, created by
''' Data_SplitTransactionDetail.NewSplitTransactionData.
''' </summary>
Public Class Data_TransactionSummary
End Class
