' Holds one display line of a paid bill, together with its transaction, product and price data.
' DisplayLineType lets order items, blank spacer rows, discount and summary rows, other income and
' payment rows share one type. NewPaidOrderDetail fills every field from its arguments.
Option Strict Off
Public Class Data_PaidOrderDetail
    Public TransactionID As Integer
    Public ComputerID As Integer

    Public OrderDetailID As Integer
    Public DisplayLineType As LineType
    Public OrderStatusID As Integer

    Public ProductID As Integer
    Public ProductCode As String
    Public ProductName As String
    Public Amount As Decimal
    Public PricePerUnit As Decimal
    Public TotalPrice As Decimal


    ''' <summary>
    ''' The orderID argument goes into OrderDetailID. Prices are stored as given, not calculated.
    ''' </summary>
    Public Shared Function NewPaidOrderDetail(ByVal transID As Integer, ByVal transComID As Integer, ByVal orderID As Integer, ByVal displayLineType As LineType, ByVal productID As Integer, ByVal productCode As String, ByVal productName As String, ByVal amount As Decimal, ByVal pricePerUnit As Decimal, ByVal totalPrice As Decimal, ByVal orderStatusID As Integer) As Data_PaidOrderDetail
        Dim newOrderDetail As New Data_PaidOrderDetail
        newOrderDetail.TransactionID = transID
        newOrderDetail.ComputerID = transComID

        newOrderDetail.OrderDetailID = orderID
        newOrderDetail.DisplayLineType = displayLineType

        newOrderDetail.ProductID = productID
        newOrderDetail.ProductCode = productCode
        newOrderDetail.ProductName = productName
        newOrderDetail.Amount = amount
        newOrderDetail.PricePerUnit = pricePerUnit
        newOrderDetail.TotalPrice = totalPrice
        newOrderDetail.OrderStatusID = orderStatusID
        Return newOrderDetail
    End Function


    ''' <summary>
    ''' No explicit values are given, so OrderDetail is 0 and each later member is one higher, up to
    ''' PaymentDetail at 4.
    ''' </summary>
    Public Enum LineType
        OrderDetail
        BlankLine
        DiscountAndSummary
        OtherIncome
        PaymentDetail
    End Enum

End Class
