''' <summary>
''' Records one ordered item with its transaction, seat, product names, quantity and prices, status
''' codes, and four timestamps. Each timestamp is stored both as a Date and as a string. Two shared
''' overloads build instances. The shorter one has a single product name and forwards it to the
''' longer one, which copies each argument into a new object without deriving or checking any value.
''' </summary>
Public Class Data_OrderAndProcessDetail

    Public iTransactionID As Integer
    Public iComputerID As Integer

    Public iOrderID As Integer
    Public iSeatID As Integer

    Public iProductID As Integer
    Public szProductCode As String
    Public szProductName As String
    Public szProductDisplayScreenName As String

    ''' <summary>
    ''' Extra name variants; the short factory fills all three with the same product name.
    ''' </summary>
    Public szProductName1 As String
    Public szProductName2 As String
    Public szProductName3 As String


    Public fAmount As Decimal
    Public fTotalPrice As Decimal
    Public fPricePerUnit As Decimal
    Public fRetailPricePerUnit As Decimal
    Public iOrderStatus As Integer

    Public iVATType As Integer
    Public iProductSetType As Integer
    Public bHasServiceCharge As Boolean
    Public iProcessStatus As Integer

    ''' <summary>
    ''' These Date values and the strings below are separate arguments, so nothing keeps a string in
    ''' step with its Date.
    ''' </summary>
    Public dSubmitDateTime As Date
    Public dFinishDateTime As Date
    Public dPrintOrder_InsertDate As Date
    Public dPrintOrder_PrintDateTime As Date


    Public szSubmitDateTime As String
    Public szFinishDateTime As String
    Public szPrintOrder_InsertDate As String
    Public szPrintOrder_PrintDateTime As String


    ''' <summary>
    ''' Shorter overload for callers with only one product name. Example: productName "Tea" becomes
    ''' szProductName, szProductDisplayScreenName and all three szProductName1 to 3.
    ''' </summary>
    Public Shared Function NewOrderAndProcessDetailData(ByVal transID As Integer, ByVal transComID As Integer, ByVal orderID As Integer, ByVal seatID As Integer, _
                                                              ByVal productID As Integer, _
                                                              ByVal productCode As String, ByVal productName As String, _
                                                              ByVal amount As Decimal, ByVal totalPrice As Decimal, ByVal pricePerUnit As Decimal, ByVal retailPricePerUnit As Decimal, _
                                                              ByVal orderStatus As Integer, ByVal VATType As Integer, ByVal productSet As Integer, ByVal hasServiceCharge As Integer, _
                                                              ByVal processStatus As Integer, _
                                                              ByVal submitDateTime As DateTime, ByVal finishDateTime As DateTime, ByVal jobOrderInsertDateTime As DateTime, ByVal jobOrderPrintDateTime As DateTime, _
                                                              ByVal strSubmitDateTime As String, ByVal strFinishDateTime As String, ByVal strJobOrderInsertDateTime As String, ByVal strJobOrderPrintDateTime As String _
                                                               ) As Data_OrderAndProcessDetail
        ' Arguments are positional. productName is passed five times to fill the name, screen-name
        ' and three extra-name parameters, so the remaining arguments must follow in the longer
        ' overload's order.
        Return NewOrderAndProcessDetailData(transID, transComID, orderID, seatID, productID, productCode, productName, productName, productName, productName, productName, _
                                            amount, totalPrice, pricePerUnit, retailPricePerUnit, _
                                            orderStatus, VATType, productSet, hasServiceCharge, _
                                            processStatus, _
                                            submitDateTime, finishDateTime, jobOrderInsertDateTime, jobOrderPrintDateTime, _
                                            strSubmitDateTime, strFinishDateTime, strJobOrderInsertDateTime, strJobOrderPrintDateTime)
    End Function

    ''' <summary>
    ''' Full overload: each field of the new object is set from the argument in the same position,
    ''' and the object is returned.
    ''' </summary>
    Public Shared Function NewOrderAndProcessDetailData(ByVal transID As Integer, ByVal transComID As Integer, ByVal orderID As Integer, ByVal seatID As Integer, _
                                                              ByVal productID As Integer, _
                                                              ByVal productCode As String, ByVal productName As String, ByVal productScreenName As String, _
                                                              ByVal productName1 As String, ByVal productName2 As String, ByVal productName3 As String, _
                                                              ByVal amount As Decimal, ByVal totalPrice As Decimal, ByVal pricePerUnit As Decimal, ByVal retailPricePerUnit As Decimal, _
                                                              ByVal orderStatus As Integer, ByVal VATType As Integer, ByVal productSet As Integer, ByVal hasServiceCharge As Integer, _
                                                              ByVal processStatus As Integer, _
                                                              ByVal submitDateTime As DateTime, ByVal finishDateTime As DateTime, ByVal jobOrderInsertDateTime As DateTime, ByVal jobOrderPrintDateTime As DateTime, _
                                                              ByVal strSubmitDateTime As String, ByVal strFinishDateTime As String, ByVal strJobOrderInsertDateTime As String, ByVal strJobOrderPrintDateTime As String _
                                                               ) As Data_OrderAndProcessDetail
        Dim newObj As New Data_OrderAndProcessDetail
        With newObj
            .iTransactionID = transID
            .iComputerID = transComID

            .iOrderID = orderID
            .iSeatID = seatID

            .iProductID = productID
            .szProductCode = productCode
            .szProductName = productName
            .szProductDisplayScreenName = productScreenName

            .szProductName1 = productName1
            .szProductName2 = productName2
            .szProductName3 = productName3

            .fAmount = amount
            .fTotalPrice = totalPrice
            .fPricePerUnit = pricePerUnit
            .fRetailPricePerUnit = retailPricePerUnit

            .iOrderStatus = orderStatus
            .iVATType = VATType
            .iProductSetType = productSet
            ' hasServiceCharge arrives as an Integer and is converted to Boolean: 0 gives False,
            ' and any other value, such as 1 or -1, gives True.
            .bHasServiceCharge = hasServiceCharge
            .iProcessStatus = processStatus
            .dSubmitDateTime = submitDateTime
            .dFinishDateTime = finishDateTime
            .dPrintOrder_InsertDate = jobOrderInsertDateTime
            .dPrintOrder_PrintDateTime = jobOrderPrintDateTime

            ' The string forms are copied unchanged, so their format is whatever the caller
            ' supplied.
            .szSubmitDateTime = strSubmitDateTime
            .szFinishDateTime = strFinishDateTime
            .szPrintOrder_InsertDate = strJobOrderInsertDateTime
            .szPrintOrder_PrintDateTime = strJobOrderPrintDateTime

        End With
        Return newObj
    End Function
End Class
