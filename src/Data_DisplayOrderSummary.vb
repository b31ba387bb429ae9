' Holds one order line for display: product name, quantity, unit price, total, order time, status
' and product set type. NewDisplayOrderSummary fills every field straight from its arguments.
Option Strict Off
Public Class Data_DisplayOrderSummary
    Public szProductName As String
    Public fAmount As Decimal
    Public fPricePerUnit As Decimal
    Public fTotalPrice As Decimal
    Public dOrderTime As DateTime
    Public iorderStatus As Integer
    Public iProductSetType As Integer

    ''' <summary>
    ''' fTotalPrice is stored as passed and is not worked out from fAmount times fPricePerUnit, so
    ''' the caller decides what the total is.
    ''' </summary>
    Public Shared Function NewDisplayOrderSummary(ByVal productName As String, ByVal amount As Decimal, ByVal pricePerUnit As Decimal, ByVal totalPrice As Decimal, ByVal orderTime As DateTime, ByVal orderStatus As Integer, ByVal productSetType As Integer) As Data_DisplayOrderSummary
        Dim data As New Data_DisplayOrderSummary
        data.szProductName = productName
        data.fAmount = amount
        data.fPricePerUnit = pricePerUnit
        data.fTotalPrice = totalPrice
        data.dOrderTime = orderTime
        data.iorderStatus = orderStatus
        data.iProductSetType = productSetType
        Return data
    End Function
End Class
