''' <summary>
''' Transaction of an order taken through the web API, created with each
''' Data_TransactionFromWebAPIDetail.
''' </summary>
Public Class Data_TransactionDetail
End Class
