''' <summary>
''' Discount detail of a split transaction, created by
''' Data_SplitTransactionDetail.NewSplitTransactionData.
''' </summary>
Public Class TransactionDiscountDetail_Data
End Class
