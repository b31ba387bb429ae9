''' <summary>
''' Customer of a kitchen display order, created with each Data_KDSTransactionDetail.
''' </summary>
Public Class Data_CustomerDetail
End Class
