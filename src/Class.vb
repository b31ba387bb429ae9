''' <summary>
''' Plain data holders for a point-of-sale program: a table-barcode and transaction context,
''' per-product process counters, voucher and coupon details, next-receipt coupon or voucher
''' entries, split-transaction records and staff authorization data. Most classes are public fields
''' only, and some add shared factory methods that copy their arguments into a new instance. The
''' table-barcode context owns two lists created with the object: one of per-product counters and
''' one of Data_OrderAndProcessDetail records. UpdateNoProcessForProductInList keeps one counter per
''' product by adding to an existing entry or appending a new one. The split-transaction factory
''' creates its lists and summary objects up front, so callers can fill them at once.
''' </summary>
Public Class Data_TableBarCodeAndTransactionOrderDetail
    Public iTableBarCodeID As Integer
    Public szTableBarCode As String
    Public iTableID As Integer
    Public iZoneID As Integer
    Public szTableName As String
    Public iTransactionID As Integer
    Public iComputerID As Integer
    Public dSaleDate As Date
    Public szTransacionName As String
    Public iMaximumNoOfProcessOrder As Integer
    Public iMaximumNoProcessOrderType As Integer
    ''' <summary>
    ''' Created with the object, so callers can add entries or read Count without a null check;
    ''' UpdateNoProcessForProductInList works on lists of this type.
    ''' </summary>
    Public NumberProcessForOrderList As New List(Of Data_NoProcessForProduct)
    ''' <summary>
    ''' Also created empty with the object; it holds Data_OrderAndProcessDetail records built by
    ''' that class's factories.
    ''' </summary>
    Public OrderAndProcessList As New List(Of Data_OrderAndProcessDetail)
End Class

''' <summary>
''' One product's running count, kept alongside a maximum value that the code here stores but never
''' compares against.
''' </summary>
Public Class Data_NoProcessForProduct
    Public iProductID As Integer
    Public iCurrentNoProcessOrder As Integer
    Public iMaximumNoProcessOrder As Integer
    Public Shared Function NewNoProcessForProduct(ByVal productID As Integer, ByVal currentNo As Integer, ByVal maximumNo As Integer) As Data_NoProcessForProduct
        Dim newObj As New Data_NoProcessForProduct
        newObj.iProductID = productID
        newObj.iCurrentNoProcessOrder = currentNo
        newObj.iMaximumNoProcessOrder = maximumNo
        Return newObj
    End Function

    ''' <summary>
    ''' Adds currentNo to the first entry whose iProductID matches, or appends a new entry. Example:
    ''' with an entry for product 5 at 2, a call with (5, 3, 10) leaves it at 5 and keeps its old
    ''' maximum. A call with (7, 3, 10) appends a new entry for 7 with current 3 and maximum 10.
    ''' Entries are class instances, so the matching entry is changed in place.
    ''' </summary>
    Public Shared Sub UpdateNoProcessForProductInList(ByRef noProcessForProductList As List(Of Data_NoProcessForProduct), ByVal productID As Integer, ByVal currentNo As Integer, ByVal maximumNo As Integer)
        Dim tmpNo As Data_NoProcessForProduct
        Dim haveUpdate As Boolean = False
        For Each tmpNo In noProcessForProductList
            If tmpNo.iProductID = productID Then
                tmpNo.iCurrentNoProcessOrder += currentNo
                haveUpdate = True
                ' Leaving here skips the append below; if a product appears twice, only its first
                ' entry is increased.
                Exit Sub
            End If
        Next
        ' Reached only when no entry matched, including when the list is empty.
        If haveUpdate = False Then
            noProcessForProductList.Add(NewNoProcessForProduct(productID, currentNo, maximumNo))
        End If
    End Sub

End Class

''' <summary>
''' One voucher's identity, authorization and pricing or promotion settings; most on/off options are
''' Integer fields, while IsSale is Boolean.
''' </summary>
Public Class VoucherDetail_Data
    Public VoucherID As Integer
    Public VoucherTypeID As Integer
    Public VoucherComputerID As Integer
    Public VoucherHeader As String 'Guest Name
    Public VoucherNo As String
    Public IsReuse As Integer
    Public IsRequireMember As Integer
    Public ReferenceNo As String
    Public ReferenceFromPTTCard As Integer
    Public AuthorizeStaffID As Integer
    Public AuthorizeReason As String

    Public PriceGroupID As Integer
    Public OriginalAmount As Decimal
    Public UseAmount As Decimal
    Public IsSale As Boolean
    Public OverPrice As Decimal
    Public AllowOtherPromo As Integer
    Public AllowOtherPromoSameLV As Integer
    Public VoucherDiscountFromMinPriceToMax As Integer
    Public VoucherPrintReceiptCopy As Integer
    Public VoucherPromoExemptVAT As Integer
    Public IsManualSelectPromotion As Integer
    Public VoucherPromotionProperty As String
    Public PriceFromTime As Date
    Public PriceToTime As Date
End Class

''' <summary>
''' Coupon counterpart of VoucherDetail_Data, with PromotionAmounType in place of the voucher's
''' OriginalAmount and IsSale.
''' </summary>
Public Class CouponDetail_Data
    Public CouponID As Integer
    Public CouponTypeID As Integer
    Public CouponComputerID As Integer
    Public CouponHeader As String 'Guest Name
    Public CouponNo As String
    Public IsReuse As Integer
    Public IsRequireMember As Integer
    Public ReferenceNo As String
    Public ReferenceFromPTTCard As Integer
    Public AuthorizeStaffID As Integer
    Public AuthorizeReason As String

    Public PriceGroupID As Integer
    Public PromotionAmounType As Integer
    Public OverPrice As Decimal
    Public UseAmount As Decimal
    Public AllowOtherPromo As Integer
    Public AllowOtherPromoSameLV As Integer
    Public CouponDiscountFromMinPriceToMax As Integer
    Public CouponPrintReceiptCopy As Integer
    Public CouponPromoExemptVAT As Integer
    Public IsManualSelectPromotion As Integer
    Public CouponPromotionProperty As String
    Public PriceFromTime As Date
    Public PriceToTime As Date

End Class

Public Class NextReceiptCouponVoucher_Data
    Public VoucherTypeID As Integer
    Public CouponVoucherNo As String
    Public TypeID As Integer
    Public ExpireDate As Date

    ''' <summary>
    ''' Copies the four arguments into a new instance and returns it.
    ''' </summary>
    Public Shared Function NewNextReceiptCouponVoucher(ByVal voucherTypeID As Integer, ByVal couponVoucherNo As String, _
                                                       ByVal typeID As Integer, ByVal expireDate As Date)
        Dim newObj As New NextReceiptCouponVoucher_Data
        With newObj
            .VoucherTypeID = voucherTypeID
            .CouponVoucherNo = couponVoucherNo
            .TypeID = typeID
            .ExpireDate = expireDate
        End With
        Return newObj
    End Function
End Class

Public Class Data_SplitTransactionDetail
    Public OriginalTransactionID As Integer
    Public OriginalComputerID As Integer
    Public SplitTransactionID As Integer
    Public SplitComputerID As Integer
    Public SplitNo As Integer
    Public TransactionSaleDate As Date
    Public PaidStaffID As Integer
    Public NoOfCustomer As Integer
    Public SplitReceiptNo As String
    Public SplitOrderDetailList As List(Of Data_OrderDetail)
    Public SplitPaymentList As List(Of PaymentDetail_Data)
    Public SplitTransactionPriceSummary As Data_TransactionSummary
    Public SplitTransactionDiscountDetail As TransactionDiscountDetail_Data
    ''' <summary>
    ''' Sets the identity, sale date and customer count, and gives the record empty order and
    ''' payment lists plus new discount and price-summary objects. PaidStaffID and SplitReceiptNo
    ''' keep their defaults of 0 and Nothing until a caller sets them.
    ''' </summary>
    Public Shared Function NewSplitTransactionData(ByVal originalTransID As Integer, ByVal originalComID As Integer, ByVal splitTransID As Integer, ByVal splitComID As Integer, _
                                                   ByVal splitNo As Integer, ByVal SaleDate As Date, ByVal noCustomer As Integer) As Data_SplitTransactionDetail
        Dim newObj As New Data_SplitTransactionDetail
        With newObj
            .OriginalTransactionID = originalTransID
            .OriginalComputerID = originalComID
            .SplitTransactionID = splitTransID
            .SplitComputerID = splitComID
            .SplitNo = splitNo
            .TransactionSaleDate = SaleDate
            .NoOfCustomer = noCustomer
            .SplitOrderDetailList = New List(Of Data_OrderDetail)
            .SplitPaymentList = New List(Of PaymentDetail_Data)
            .SplitTransactionDiscountDetail = New TransactionDiscountDetail_Data
            .SplitTransactionPriceSummary = New Data_TransactionSummary
        End With
        Return newObj
    End Function
End Class
Public Class Data_POSAuthorize
    Public AuthorizeStaffID As Integer
    Public AuthorizeStaffCode As String
    Public AuthorizeStaffRoleID As Integer
    Public AuthorizeStaffFirstName As String
    Public AuthorizeStaffLastName As String
    ''' <summary>
    ''' These three defaults keep the reason fields non-null on a new instance, so a caller can read
    ''' Length on ReasonID before any reasons are added.
    ''' </summary>
    Public ReasonText As String = ""
    Public ReasonID() As Integer = New Integer() {}
    Public AllReasonText As String = ""

End Class
