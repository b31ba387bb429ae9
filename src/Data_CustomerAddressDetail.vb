''' <summary>
''' Customer address of a deposit, created with each Data_DepositTransactionDetail.
''' </summary>
Public Class Data_CustomerAddressDetail
End Class
