''' <summary>
''' One order line of a split transaction, held in Data_SplitTransactionDetail.SplitOrderDetailList.
''' </summary>
Public Class Data_OrderDetail
End Class
