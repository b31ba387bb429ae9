''' <summary>
''' One payment of a transaction, held in Data_SplitTransactionDetail.SplitPaymentList and
''' Data_PaymentResult.arrayTransactionPayment.
''' </summary>
Public Class PaymentDetail_Data
End Class
