' Plain data carriers for the sales screens and services: table state, order comments, held,
' delivery and deposit transactions, KDS orders, payment results, session accounts and search
' results. Many classes expose public fields and a shared factory that copies its arguments
' one-to-one. Where overloads exist, the shorter ones fill extra fields with defaults such as "",
' 0, False, Decimal.Zero or Date.MinValue and forward to the longest one, so a new field means
' changing that overload and every forwarder. Several classes create lists and nested detail
' objects inline, so a fresh instance starts with empty ones rather than Nothing. The only shared
' state is Data_DeliveryTransaction.DEFAULT_QUOTETIME.
Imports System
Imports System.Collections.Generic

''' <summary>
''' Snapshot of one table: layout data, customer and member, and the state of the transaction open
''' on it; every class here that stores a transaction ID also stores a computer ID beside it.
''' </summary>
Public Class Data_TableDetail

	Public iTableID As Integer
	Public iTableZoneID As Integer
       Public TableStatus As TableStatus
       Public szTableName As String
       Public iTableCapacity As Integer
       Public szCustomerName As String
       Public iNoOfCustomer As Integer
       ''' <summary>
       ''' A second head count kept beside iNoOfCustomer; the factory fills each from its own
       ''' argument, so the two can differ.
       ''' </summary>
       Public iNoOfCustomerWhenOpen As Integer
	Public iMemberID As Integer
       Public bHasOrder As Boolean
       Public iNumberPrintBill As Integer
       Public dTableTime As Date
       Public bIsCombineTable As Boolean
       Public szCombineTableName As String
	' for current Transaction
	Public iTransactionID As Integer
	Public iComputerID As Integer
       Public dBeginTime As Date
       Public dEndTime As Date
       Public dPrintWarningTime As Date
	Public iPrintBeginTime As Integer
       Public iCallForCheckBillStatus As Integer
       Public iCurrentAccessComputer As Integer
       Public szCurrentAccessComputerName As String
       Public bIsDummy As Boolean

       Public bIsSplitTransaction As Boolean

       Public iNoUnSubmitOrder As Integer

	Public Sub New()
	End Sub

	''' <summary>
	''' Shorter overload for callers without the access computer's name or the unsubmitted-order
	''' count. It forwards everything, inserting "" for currentAccessName after currentAccess and 0
	''' for noUnSubmitOrder at the end. For example, currentAccess 3 yields iCurrentAccessComputer
	''' 3, szCurrentAccessComputerName "" and iNoUnSubmitOrder 0.
	''' </summary>
	Public Shared Function NewTableData(ByVal tableID As Integer, ByVal zoneID As Integer, ByVal tStatus As TableStatus, ByVal tableName As String, ByVal tableCapacity As Integer, ByVal customerName As String, ByVal memberID As Integer, ByVal noCustomer As Integer, ByVal noCustomerWhenOpen As Integer, ByVal hasOrder As Boolean, ByVal noPrintBill As Integer, ByVal tableTime As Date, ByVal isCombineTable As Boolean, ByVal combineTableName As String, ByVal transID As Integer, ByVal transComID As Integer, ByVal beginTime As Date, ByVal endTime As Date, ByVal printWarningTime As Date, ByVal printBeginTime As Integer, ByVal callForCheckBill As Integer, ByVal currentAccess As Integer, ByVal isDummy As Boolean, ByVal isSplitTrans As Boolean) As Data_TableDetail
		Return NewTableData(tableID, zoneID, tStatus, tableName, tableCapacity, customerName, memberID, noCustomer, noCustomerWhenOpen, hasOrder, noPrintBill, tableTime, isCombineTable, combineTableName, transID, transComID, beginTime, endTime, printWarningTime, printBeginTime, callForCheckBill, currentAccess, "", isDummy, isSplitTrans, 0)
	End Function
	''' <summary>
	''' Full overload; transComID goes to iComputerID and callForCheckBill to
	''' iCallForCheckBillStatus. Many neighbouring parameters share a type, so the compiler cannot
	''' catch a swapped pair and callers must keep this exact order.
	''' </summary>
	Public Shared Function NewTableData(ByVal tableID As Integer, ByVal zoneID As Integer, ByVal tStatus As TableStatus, ByVal tableName As String, ByVal tableCapacity As Integer, ByVal customerName As String, ByVal memberID As Integer, ByVal noCustomer As Integer, ByVal noCustomerWhenOpen As Integer, ByVal hasOrder As Boolean, ByVal noPrintBill As Integer, ByVal tableTime As Date, ByVal isCombineTable As Boolean, ByVal combineTableName As String, ByVal transID As Integer, ByVal transComID As Integer, ByVal beginTime As Date, ByVal endTime As Date, ByVal printWarningTime As Date, ByVal printBeginTime As Integer, ByVal callForCheckBill As Integer, ByVal currentAccess As Integer, ByVal currentAccessName As String, ByVal isDummy As Boolean, ByVal isSplitTrans As Boolean, ByVal noUnSubmitOrder As Integer) As Data_TableDetail
		Dim data As New Data_TableDetail
		data.iTableID = tableID
		data.iTableZoneID = zoneID
           data.TableStatus = tStatus
           data.szTableName = tableName
           data.iTableCapacity = tableCapacity
           data.szCustomerName = customerName
           data.iMemberID = memberID
           data.iNoOfCustomer = noCustomer
           data.iNoOfCustomerWhenOpen = noCustomerWhenOpen
           data.bHasOrder = hasOrder
           data.iNumberPrintBill = noPrintBill
           data.dTableTime = tableTime
           data.bIsCombineTable = isCombineTable
           data.szCombineTableName = combineTableName
           data.iTransactionID = transID
           data.iComputerID = transComID
           data.dBeginTime = beginTime
           data.dEndTime = endTime
           data.dPrintWarningTime = printWarningTime
           data.iPrintBeginTime = printBeginTime
           data.iCallForCheckBillStatus = callForCheckBill
           data.iCurrentAccessComputer = currentAccess
           data.szCurrentAccessComputerName = currentAccessName
           data.bIsDummy = isDummy

           data.bIsSplitTransaction = isSplitTrans

           data.iNoUnSubmitOrder = noUnSubmitOrder

		Return data
	End Function

End Class
''' <summary>
''' Catalogue entry for a comment that can be attached to an order, with its own code, price and
''' product-set type.
''' </summary>
Public Class Data_CommentProduct
       Public iCommentID As Integer
       ''' <summary>
       ''' Holds text: the factory stores the Integer department ID in its string form.
       ''' </summary>
       Public iCommentDeptID As String
	Public szCommentCode As String
       Public szCommentName As String
       Public iProductSetType As Integer
       Public fCommentPrice As Decimal
       Public bRequireAddAmountForProduct As Boolean
	Public Sub New()
	End Sub
       Public Shared Function NewCommentProduct(ByVal commentID As Integer, ByVal commentDeptID As Integer, ByVal commentCode As String, ByVal commentName As String, ByVal productSetType As Integer, ByVal commentPrice As Decimal, ByVal requireAddAmountForProduct As Integer) As Data_CommentProduct
		Dim data As New Data_CommentProduct
           data.iCommentID = commentID
           ' CStr turns department 12 into "12", so code comparing this field compares text, where
           ' "12" and "012" differ.
           data.iCommentDeptID = CStr(commentDeptID)
           data.szCommentCode = commentCode
           data.szCommentName = commentName
           data.iProductSetType = productSetType
           data.fCommentPrice = commentPrice
           ' The integer flag becomes a Boolean: only 1 gives True, every other value gives False.
           If requireAddAmountForProduct = 1 Then
               data.bRequireAddAmountForProduct = True
           Else
               data.bRequireAddAmountForProduct = False
           End If
		Return data
	End Function
End Class
   ''' <summary>
   ''' A comment as attached to a specific order line, carrying its amount, price and separate order
   ''' and print status codes.
   ''' </summary>
   Public Class Data_CommentForOrder
       Public iCommentID As Integer
       Public szCommentName As String
       Public fCommentAmount As Decimal
       Public fCommentPrice As Decimal
       Public iProductSetType As Integer
       Public iCommentOrderStatus As Integer
       Public iCommentPrintStatus As Integer
       Public bRequireAddAmountForProduct As Boolean
       Public Sub New()

       End Sub
       Public Shared Function NewCommentForOrderProduct(ByVal commentID As Integer, ByVal commentName As String, ByVal commentAmount As Decimal, ByVal commentPrice As Decimal, ByVal productSetType As Integer, ByVal orderStatus As Integer, ByVal printStatus As Integer, ByVal requireAddAmountForProduct As Integer) As Data_CommentForOrder
           Dim data As New Data_CommentForOrder
           data.iCommentID = commentID
           data.szCommentName = commentName
           data.fCommentAmount = commentAmount
           data.fCommentPrice = commentPrice
           data.iProductSetType = productSetType
           data.iCommentOrderStatus = orderStatus
           data.iCommentPrintStatus = printStatus
           ' Same flag rule as Data_CommentProduct: only 1 means True.
           If requireAddAmountForProduct = 1 Then
               data.bRequireAddAmountForProduct = True
           Else
               data.bRequireAddAmountForProduct = False
           End If

           Return data
       End Function
   End Class
   ''' <summary>
   ''' Minimal request item pairing a product ID with the amount to add; callers set both fields
   ''' directly.
   ''' </summary>
   Public Class Data_AddProductInTransaction
       Public iProductID As Integer
       Public fAddAmount As Decimal
       Public Sub New()

       End Sub
   End Class
   ''' <summary>
   ''' Pairs an existing order ID with an amount; there is no factory, so both fields start at 0
   ''' until set.
   ''' </summary>
   Public Class Data_OrderAndAmount
       Public iOrderID As Integer
       Public fAddAmount As Decimal

       Public Sub New()

       End Sub
   End Class
''' <summary>
''' Adds a product by its code rather than its ID, with an amount and comments to attach. Defaults
''' are "" and 0, and CommentList starts empty, so a bare New gives a request with no comments
''' rather than Nothing.
''' </summary>
Public Class Data_AddProductCodeToTransaction
	Public szProductCode As String = ""
       Public fAddAmount As Decimal = 0
	Public CommentList As New List(Of Data_AddCommentCodeToTransaction)
	Public Sub New()
	End Sub
End Class
Public Class Data_AddCommentCodeToTransaction
	Public szCommentCode As String = ""
	''' <summary>
	''' An Integer amount, unlike the Decimal fAddAmount of the product it belongs to, so a
	''' fractional comment amount cannot be held here.
	''' </summary>
	Public iAddAmount As Integer = 0
	Public Sub New()
	End Sub
End Class
   ' for kds
   Public Class Data_KDSDetailForWebService
       Public TransactionID As Integer
       Public ComputerID As Integer
       Public SaleDate As Date
       Public ShopID As Integer
       Public QueueNo As Integer
       Public ReferenceNo As String
       Public NoCustomer As Integer
       Public MemberID As Integer
       Public MemberFirstName As String
       Public MemberLastName As String
       ''' <summary>
       ''' Stored independently of CurrentPrepaidAmount; nothing in this class derives one from the
       ''' other.
       ''' </summary>
       Public PreviousPrepaidAmount As Decimal
       Public CurrentPrepaidAmount As Decimal
       Public Sub New()

       End Sub
   End Class
   ''' <summary>
   ''' A KDS ticket: transaction header, the time of each stage, sale mode, status and the order
   ''' lines to show.
   ''' </summary>
   Public Class Data_KDSTransactionDetail
       Public TransactionID As Integer
       Public ComputerID As Integer
       ''' <summary>
       ''' Now is evaluated when the instance is constructed, so SaleDate holds the creation date
       ''' and time of day until overwritten.
       ''' </summary>
       Public SaleDate As Date = Now
       Public ShopID As Integer
       Public TableID As Integer
       Public KDSTransactionName As String
       ''' <summary>
       ''' The four stage times have no initializer, so each starts at Date.MinValue until set.
       ''' </summary>
       Public StartDateTime As Date
       Public FinishDateTime As Date
       Public PickupDateTime As Date
       Public CancelDateTime As Date
       Public NoCustomer As Integer
       Public SaleMode As Integer
       Public KDSStatus As Integer

       ''' <summary>
       ''' Both are created with the instance, so a new ticket has an empty order list and a default
       ''' customer detail rather than Nothing.
       ''' </summary>
       Public KDSOrderList As New List(Of Data_KDSOrderDetail)
       Public CustomerDetail As New Data_CustomerDetail
       Public Sub New()

       End Sub
   End Class
   ''' <summary>
   ''' One line on a KDS ticket, flagged as parent order or comment, with a link ID and its own sale
   ''' mode.
   ''' </summary>
   Public Class Data_KDSOrderDetail
       Public iOrderID As Integer
       Public iProductID As Integer
       Public szProductCode As String
       Public szProductName As String
       Public fAmount As Decimal
       Public szOrderComment As String
       Public iOrderStatus As Integer
       Public bIsParentOrder As Boolean
       Public bIsComment As Boolean
       Public iOrderLinkID As Integer
       Public iSaleMode As Integer
       Public Sub New()

       End Sub
       ''' <summary>
       ''' Copies all eleven arguments in declaration order, with no conversion or checks.
       ''' </summary>
       Public Shared Function NewKDSOrderDetail(ByVal orderID As Integer, ByVal productID As Integer, ByVal productCode As String, ByVal productName As String, ByVal amount As Decimal, ByVal orderComment As String, ByVal orderStatus As Integer, ByVal isParentOrder As Boolean, ByVal isComment As Boolean, ByVal orderLinkID As Integer, ByVal saleMode As Integer) As Data_KDSOrderDetail
           Dim data As New Data_KDSOrderDetail
           data.iOrderID = orderID
           data.iProductID = productID
           data.szProductCode = productCode
           data.szProductName = productName
           data.fAmount = amount
           data.szOrderComment = orderComment
           data.iOrderStatus = orderStatus
           data.bIsParentOrder = isParentOrder
           data.bIsComment = isComment
           data.iOrderLinkID = orderLinkID
           data.iSaleMode = saleMode
           Return data
       End Function

   End Class

' for hold
Public Class Data_HoldTransaction
	''' <summary>
	''' Summary of a held transaction: identity, customer and queue, reference, totals, deposit
	''' figures, source computer and two extra status codes.
	''' </summary>
	Public iTransactionID As Integer
	Public iComputerID As Integer
	Public szCustomerName As String
	Public szQueueName As String
       Public szReferenceNo As String
	Public iNoOfCustomer As Integer
	Public iTransactionStatus As Integer
	Public iMemberID As Integer
	Public dHoldDateTime As Date
       ''' <summary>
       ''' Holds Date.MinValue when built through either of the two shorter factories, which take no
       ''' reservation time.
       ''' </summary>
       Public dReserveDateTime As Date
	Public fTotalAmount As Decimal
	Public fTotalSalePrice As Decimal
	Public szFromComputerName As String
       Public bIsTransactionFromDeposit As Boolean
       Public fDeposit_TotalPrice As Decimal
	Public fDepositPrice As Decimal

       Public transactionAdditionalType As Integer
       Public OrderAPIStatus As Integer

	Public Sub New()
	End Sub

	''' <summary>
	''' Shortest overload: forwards with refNo "", reserveDateTime Date.MinValue, no deposit (False
	''' and two Decimal.Zero) and 0 for both additionalType and apiStatus. For example, totalAmount
	''' 250 passes through to fTotalAmount while fDepositPrice becomes 0.
	''' </summary>
	Public Shared Function NewHoldTransactionData(ByVal transID As Integer, ByVal transComID As Integer, ByVal customerName As String, ByVal queueName As String, ByVal noCustomer As Integer, ByVal memberID As Integer, ByVal transStatus As Integer, ByVal holdDateTime As Date, ByVal totalAmount As Decimal, ByVal totalSalePrice As Decimal, ByVal fromComName As String) As Data_HoldTransaction
		Return NewHoldTransactionData(transID, transComID, customerName, queueName, "", noCustomer, memberID, transStatus, holdDateTime, Date.MinValue, totalAmount, totalSalePrice, fromComName, False, Decimal.Zero, Decimal.Zero, 0, 0)
	End Function
       ''' <summary>
       ''' Adds the deposit flag and both deposit prices, but still defaults refNo, reserveDateTime,
       ''' additionalType and apiStatus.
       ''' </summary>
       Public Shared Function NewHoldTransactionData(ByVal transID As Integer, ByVal transComID As Integer, ByVal customerName As String, ByVal queueName As String, ByVal noCustomer As Integer, ByVal memberID As Integer, ByVal transStatus As Integer, ByVal holdDateTime As Date, ByVal totalAmount As Decimal, ByVal totalSalePrice As Decimal, ByVal fromComName As String, ByVal isTransFromDeposit As Boolean, ByVal depositSalePrice As Decimal, ByVal depositPrice As Decimal) As Data_HoldTransaction
           Return NewHoldTransactionData(transID, transComID, customerName, queueName, "", noCustomer, memberID, transStatus, holdDateTime, Date.MinValue, totalAmount, totalSalePrice, fromComName, isTransFromDeposit, depositSalePrice, depositPrice, 0, 0)
       End Function
	''' <summary>
	''' Full overload; refNo sits after queueName and reserveDateTime after holdDateTime, so its
	''' argument order differs from the shorter overloads even for the parameters they share.
	''' </summary>
	Public Shared Function NewHoldTransactionData(ByVal transID As Integer, ByVal transComID As Integer, ByVal customerName As String, ByVal queueName As String, ByVal refNo As String, ByVal noCustomer As Integer, ByVal memberID As Integer, ByVal transStatus As Integer, ByVal holdDateTime As Date, ByVal reserveDateTime As Date, ByVal totalAmount As Decimal, ByVal totalSalePrice As Decimal, ByVal fromComName As String, ByVal isTransFromDeposit As Boolean, ByVal depositSalePrice As Decimal, ByVal depositPrice As Decimal, ByVal additionalType As Integer, ByVal apiStatus As Integer) As Data_HoldTransaction
           Dim data As New Data_HoldTransaction
           data.iTransactionID = transID
           data.iComputerID = transComID
           data.iNoOfCustomer = noCustomer
           data.szCustomerName = customerName
           data.szQueueName = queueName
           data.szReferenceNo = refNo
           data.iMemberID = memberID
           data.iTransactionStatus = transStatus
           data.dHoldDateTime = holdDateTime
           data.dReserveDateTime = reserveDateTime
           data.fTotalAmount = totalAmount
           data.fTotalSalePrice = totalSalePrice
           data.szFromComputerName = fromComName

           ' depositSalePrice fills fDeposit_TotalPrice and depositPrice fills fDepositPrice; both
           ' are Decimal, so swapping them at a call site compiles without warning.
           data.bIsTransactionFromDeposit = isTransFromDeposit
           data.fDeposit_TotalPrice = depositSalePrice
           data.fDepositPrice = depositPrice

           data.transactionAdditionalType = additionalType
           data.OrderAPIStatus = apiStatus
           Return data
       End Function
   End Class
   ''' <summary>
   ''' A delivery order: customer and member, address, contact numbers, status, quote time,
   ''' dispatcher, stage times, totals, source and transfer details.
   ''' </summary>
   Public Class Data_DeliveryTransaction
       Public iTransactionID As Integer
       Public iComputerID As Integer
       Public szCustomerName As String
       Public szQueueName As String
       Public iMemberID As Integer
       Public iCustomerID As Integer
       Public szMemberCode As String
       Public szMemberFirstName As String
       Public szMemberLastName As String
       Public szAddress1 As String
       Public szAddress2 As String
       Public szAddressName As String
       Public szAddressArea As String
       Public szDistrict As String
       Public szCity As String
       Public iProvinceID As Integer
       Public szProvinceName As String
       Public szZipCode As String
       Public szDeliveryNote As String
       Public szTelephoneNumber As String
       Public szMobileNumber As String
       Public iDeliveryStatus As Integer
       Public dOrderTime As Date
       Public iQuoteTime As Integer
       Public iDispatcherID As Integer
       Public szDispatcherCode As String
       Public szDispatcherFirstName As String
       Public szDispatcherLastName As String
       Public dDispatchTime As Date
       Public dToCustomerTime As Date
       Public dCompleteTime As Date
       Public fTotalAmount As Decimal
       Public fTotalSalePrice As Decimal
       Public szFromComputerName As String
       Public iSourceID As Integer
       ''' <summary>
       ''' Created with the instance; neither factory touches it, so it stays this default object
       ''' unless assigned afterwards.
       ''' </summary>
       Public DeliveryTransferDetail As New Data_DeliveryTransferDetail

       ''' <summary>
       ''' Shared by all instances and without an initializer, so it is 0 unless assigned. The short
       ''' factory reads it at call time, so a change affects only objects built afterwards.
       ''' </summary>
       Public Shared DEFAULT_QUOTETIME As Integer

       Public Sub New()
       End Sub
       ''' <summary>
       ''' Short overload: forwards with customerID 0, an empty address name, area and district, and
       ''' quoteTime from DEFAULT_QUOTETIME. It also passes dispatcher ID 0 with empty code and
       ''' names, Date.MinValue for the dispatch, to-customer and complete times, and sourceID 0.
       ''' </summary>
       Public Shared Function NewDeliveryTransactionData(ByVal transID As Integer, ByVal transComID As Integer, ByVal customerName As String, ByVal queueName As String, ByVal memberID As Integer, ByVal memberCode As String, ByVal memberFirstName As String, ByVal memberLastName As String, ByVal deliveryAddr1 As String, ByVal deliveryAddr2 As String, ByVal deliveryCity As String, ByVal deliveryProvinceID As Integer, ByVal deliveryProvinceName As String, ByVal deliveryZipCode As String, ByVal deliveryNote As String, ByVal deliveryTelephone As String, ByVal deliveryMobile As String, ByVal deliveryStatus As Integer, ByVal orderTime As Date, ByVal totalAmount As Decimal, ByVal totalSalePrice As Decimal, ByVal fromComName As String) As Data_DeliveryTransaction
           Return NewDeliveryTransactionData(transID, transComID, customerName, queueName, 0, memberID, memberCode, memberFirstName, memberLastName, deliveryAddr1, deliveryAddr2, "", "", "", deliveryCity, deliveryProvinceID, deliveryProvinceName, deliveryZipCode, deliveryNote, deliveryTelephone, deliveryMobile, deliveryStatus, orderTime, DEFAULT_QUOTETIME, 0, "", "", "", Date.MinValue, Date.MinValue, Date.MinValue, totalAmount, totalSalePrice, fromComName, 0)
       End Function
       ''' <summary>
       ''' Full overload with 35 parameters; many adjacent strings and dates share a type, so the
       ''' compiler cannot catch a swap between them.
       ''' </summary>
       Public Shared Function NewDeliveryTransactionData(ByVal transID As Integer, ByVal transComID As Integer, ByVal customerName As String, ByVal queueName As String, ByVal customerID As Integer, ByVal memberID As Integer, ByVal memberCode As String, ByVal memberFirstName As String, ByVal memberLastName As String, ByVal deliveryAddr1 As String, ByVal deliveryAddr2 As String, ByVal deliveryAddressName As String, ByVal deliveryAddressArea As String, ByVal deliveryDistrict As String, ByVal deliveryCity As String, ByVal deliveryProvinceID As Integer, ByVal deliveryProvinceName As String, ByVal deliveryZipCode As String, ByVal deliveryNote As String, ByVal deliveryTelephone As String, ByVal deliveryMobile As String, ByVal deliveryStatus As Integer, ByVal orderTime As Date, ByVal quoteTime As Integer, ByVal dispatchID As Integer, ByVal dispatcherCode As String, ByVal dispatcherFirstName As String, ByVal dispatcherLastName As String, ByVal dispatchTime As Date, ByVal toCustomerTime As Date, ByVal completeTime As Date, ByVal totalAmount As Decimal, ByVal totalSalePrice As Decimal, ByVal fromComName As String, ByVal sourceID As Integer) As Data_DeliveryTransaction
           Dim data As New Data_DeliveryTransaction
           data.iTransactionID = transID
           data.iComputerID = transComID
           data.iCustomerID = customerID
           data.szCustomerName = customerName
           data.szQueueName = queueName
           data.iMemberID = memberID
           data.szMemberFirstName = memberFirstName
           data.szMemberLastName = memberLastName
           data.szMemberCode = memberCode
           data.szAddress1 = deliveryAddr1
           data.szAddress2 = deliveryAddr2
           data.szAddressName = deliveryAddressName
           data.szAddressArea = deliveryAddressArea
           data.szDistrict = deliveryDistrict
           data.szCity = deliveryCity
           data.iProvinceID = deliveryProvinceID
           data.szProvinceName = deliveryProvinceName
           data.szZipCode = deliveryZipCode
           data.szDeliveryNote = deliveryNote
           data.szTelephoneNumber = deliveryTelephone
           data.szMobileNumber = deliveryMobile
           data.iDeliveryStatus = deliveryStatus
           data.dOrderTime = orderTime
           data.iQuoteTime = quoteTime
           data.iDispatcherID = dispatchID
           data.szDispatcherCode = dispatcherCode
           data.szDispatcherFirstName = dispatcherFirstName
           data.szDispatcherLastName = dispatcherLastName
           data.dDispatchTime = dispatchTime
           data.dToCustomerTime = toCustomerTime
           data.dCompleteTime = completeTime
           data.fTotalAmount = totalAmount
           data.fTotalSalePrice = totalSalePrice
           data.szFromComputerName = fromComName
           data.iSourceID = sourceID
           Return data
       End Function
   End Class
   ''' <summary>
   ''' Transfer details for a delivery: the transfer-out contact and note, the from and to shops,
   ''' the send status and the send time.
   ''' </summary>
   Public Class Data_DeliveryTransferDetail
       Public iTransactionID As Integer
       Public iComputerID As Integer
       Public iDeliverySourceID As Integer
       Public szTransferOutName As String
       Public szTransferOutTelephone As String
       Public szTransferOutMobile As String
       Public szTransferOutNote As String
       Public iFromShopID As Integer
       Public szFromShopName As String
       Public iToShopID As Integer
       Public szToShopName As String
       Public iSendToStatus As Integer
       Public dSendTime As Date
       Public Sub New()
       End Sub
       ''' <summary>
       ''' Straight copy of all thirteen arguments; sourceID is stored as iDeliverySourceID.
       ''' </summary>
       Public Shared Function NewDeliveryTransferData(ByVal transID As Integer, ByVal transComID As Integer, ByVal sourceID As Integer, ByVal transferOutName As String, ByVal transferOutTelephone As String, ByVal transferOutMobile As String, ByVal transferOutNote As String, ByVal fromShopID As Integer, ByVal fromShopName As String, ByVal toShopID As Integer, ByVal toShopName As String, ByVal sendToStatus As Integer, ByVal sendTime As Date) As Data_DeliveryTransferDetail
           Dim data As New Data_DeliveryTransferDetail
           data.iTransactionID = transID
           data.iComputerID = transComID
           data.iDeliverySourceID = sourceID
           data.szTransferOutName = transferOutName
           data.szTransferOutTelephone = transferOutTelephone
           data.szTransferOutMobile = transferOutMobile
           data.szTransferOutNote = transferOutNote
           data.iFromShopID = fromShopID
           data.szFromShopName = fromShopName
           data.iToShopID = toShopID
           data.szToShopName = toShopName
           data.iSendToStatus = sendToStatus
           data.dSendTime = sendTime
           Return data
       End Function
   End Class

''' <summary>
''' Change owed in one currency; Data_PaymentResult keeps a list of these beside its own
''' fCashChange.
''' </summary>
Public Class Data_CashChangeByCurrency
	Public iCurrencyID As Integer
	Public szCurrencyName As String
	Public fCashChange As Decimal
	Public Sub New()
	End Sub
	''' <summary>
	''' Copies the three arguments with no conversion.
	''' </summary>
	Public Shared Function NewCashChangeByCurrency(ByVal currencyID As Integer, ByVal currencyName As String, ByVal cashChange As Decimal) As Data_CashChangeByCurrency
		Dim data As New Data_CashChangeByCurrency
		data.iCurrencyID = currencyID
		data.szCurrencyName = currencyName
		data.fCashChange = cashChange
		Return data
	End Function
End Class

''' <summary>
''' Outcome of paying a transaction: receipt number, paid amount and change, reward points, print
''' choices, payment lines, paying staff and time.
''' </summary>
Public Class Data_PaymentResult
	Public iTransactionID As Integer
	Public iComputerID As Integer
	Public szReceiptNo As String
       Public fTotalPayPrice As Decimal
       Public fCashChange As Decimal
	''' <summary>
	''' Created empty with the instance, so callers can add per-currency change without creating the
	''' list first.
	''' </summary>
	Public arrayCashChangeByCurrency As New List(Of Data_CashChangeByCurrency)
       ''' <summary>
       ''' The three point figures are stored separately; nothing here checks that previous plus
       ''' transaction points equals the total.
       ''' </summary>
       Public fPreviousRewardPoint As Decimal
       Public fTransactionRewardPoint As Decimal
       Public fTotalRewardPoint As Decimal
	Public iPaidStaffID As Integer
       Public bIsPrintReceipt As Boolean
	Public bIsPrintWirelessAccount As Boolean
	Public iNoPrintWirelessAccount As Integer

       ''' <summary>
       ''' Has no initializer, so it is Nothing on a new instance; assign it before adding to it or
       ''' iterating over it.
       ''' </summary>
       Public arrayTransactionPayment As List(Of PaymentDetail_Data)

	Public dPaidTime As Date
	Public iReceptDocType As Integer
	Public Sub New()
	End Sub
End Class
   ''' <summary>
   ''' A printer redirection entry: the from and to printers, the KDS flag, and the staff and date
   ''' of the change.
   ''' </summary>
   Public Class Data_RedirectPrinterTo
       Public iProductLevelID As Integer
       Public iIsForKDS As Integer
       ''' <summary>
       ''' Declared as String; the factory stores the integer printer ID as text.
       ''' </summary>
       Public iFromPrinterID As String
       ''' <summary>
       ''' Declared as Decimal; the Integer passed to the factory widens to it, so printer 7 becomes
       ''' 7D.
       ''' </summary>
       Public iToPrinterID As Decimal
       Public szToPrinterName As String
       Public dUpdateDate As Date
       Public iStaffID As Integer
       Public szStaffCode As String
       Public szStaffFirstName As String
       Public szStaffLastName As String
       Public Sub New()

       End Sub
       Public Shared Function NewRedirectPrinter(ByVal shopID As Integer, ByVal isForKDS As Integer, ByVal fromPrinterID As Integer, ByVal toPrinterID As Integer, ByVal toPrinterName As String, ByVal updateDate As Date, ByVal staffID As Integer, ByVal staffCode As String, ByVal staffFirstName As String, ByVal staffLastName As String) As Data_RedirectPrinterTo
           Dim data As New Data_RedirectPrinterTo

           ' The shopID argument is stored in iProductLevelID; the class has no separate shop
           ' field.
           data.iProductLevelID = shopID
           data.iIsForKDS = isForKDS
           ' CStr gives "4" for printer 4.
           data.iFromPrinterID = CStr(fromPrinterID)
           data.iToPrinterID = toPrinterID
           data.szToPrinterName = toPrinterName
           data.dUpdateDate = updateDate
           data.iStaffID = staffID
           data.szStaffCode = staffCode
           data.szStaffFirstName = staffFirstName
           data.szStaffLastName = staffLastName

           Return data
       End Function
   End Class
   ' for Session Account
   Public Class Data_SessionAccountInfo
       ''' <summary>
       ''' An account record grouping sessions with amounts, adjustments, fee, bank details and
       ''' deposit information.
       ''' </summary>
       Public AccountID As Integer
       Public AccountShopID As Integer
       Public AccountDate As Date
       Public IsFromMultipleSession As Boolean
       ''' <summary>
       ''' Starts empty; IsFromMultipleSession is a separate field, and nothing here keeps it in
       ''' line with the list's count.
       ''' </summary>
       Public SessionDetailList As New List(Of Data_SessionInfo)
       Public AmountInAccount As Decimal
       Public AmountToBankAccount As Decimal
       Public AdjustAmount As Decimal
       Public AdjustCashChange As Decimal
       Public AccountFee As Decimal
       Public AccountReference As String
       Public AccountBankID As Integer
       Public AccountBankName As String
       Public AccountNumber As String
       Public AccountName As String
       Public DepositNote As String
       Public DepositStaffID As Integer
       Public DepositDateTime As DateTime
       ''' <summary>
       ''' Also starts empty and is kept apart from the single AccountBankID, bank name and account
       ''' number above.
       ''' </summary>
       Public BankInfo As New List(Of Data_SessionBankInfo)
       Public SessionAccountStatus As Integer ' 0 = normal .. 1 = cancel

       Public Sub New()

       End Sub
      
   End Class
   ''' <summary>
   ''' One cash session on one computer, with its date, shop, and opening and closing time, staff
   ''' and amount.
   ''' </summary>
   Public Class Data_SessionInfo
       Public SessionID As Integer
       Public SessionComputerID As Integer
       Public SessionComputerName As String
       Public SessionDate As Date
       Public SessionShopID As Integer
       Public OpenSessionTime As Date
       Public OpenStaffID As Integer
       Public OpenSessionAmount As Decimal
       Public CloseSessionTime As Date
       Public CloseStaffID As Integer
       Public CloseSessionAmount As Decimal

       Public Sub New()

       End Sub
   End Class
   ''' <summary>
   ''' One bank account entry; IsDefault marks it as the default, but nothing here stops several
   ''' entries from being marked.
   ''' </summary>
   Public Class Data_SessionBankInfo
       Public BankID As Integer
       Public BankName As String
       Public BankAccount As String
       Public BankAccountName As String
       Public BankDescription As String
       Public IsDefault As Boolean

       Public Sub New()

       End Sub
   End Class
   ' for Deposit Transaction
   Public Class Data_DepositTransactionDetail
       ''' <summary>
       ''' A deposit transaction with the ID pair of its pickup transaction, dates, status, prices
       ''' and paying staff. The class declares no constructor, so Visual Basic supplies a
       ''' parameterless one.
       ''' </summary>
       Public iTransactionID As Integer
       Public iComputerID As Integer
       Public iPickupTransactionID As Integer
       Public iPickupComputerID As Integer
       Public dDepositDate As Date
       Public dPickUpDate As Date
       Public iDepositStatus As Integer
       Public szDepositName As String
       Public iMemberID As Integer
       Public szReceiptNo As String
       Public szDepositNote As String
       Public fTotalPrice As Decimal
       Public fDepositPrice As Decimal
       Public iPaidStaffID As Integer
       Public szPaidStaffCode As String
       Public szPaidStaffName As String
       ''' <summary>
       ''' dtDepositDateTime and dDepositDate are separate Date fields; nothing here derives one
       ''' from the other, and the same holds for the two pickup dates.
       ''' </summary>
       Public dtDepositDateTime As Date
       Public dtPickupDateTime As Date
       ''' <summary>
       ''' Defaults to True, so a new record allows discount at pickup unless a caller clears it.
       ''' </summary>
       Public bPickupCanDiscount As Boolean = True
       ''' <summary>
       ''' Created with the instance, so a fresh object has an address detail rather than Nothing.
       ''' </summary>
       Public CustomerAddressDetail As New Data_CustomerAddressDetail
   End Class
   ''' <summary>
   ''' One product's deposit amount for a viewed date, with its code, name and set type.
   ''' </summary>
   Public Class Data_DepositProductDetailByDate
       Public dViewDate As Date
       Public iProductID As Integer
       Public szProductCode As String
       Public szProductName As String
       Public iProductSetType As Integer ' 0 = normal product, 1 = set product
       Public fAmount As Decimal
       Public bViewByPickupDate As Boolean
       Public Sub New()

       End Sub
   End Class
  
   'For Search Text
   Public Class Data_SearchProductInOrderResult
       ''' <summary>
       ''' A result from searching order lines: transaction and order line, sale mode, product,
       ''' amount and price, status, print count, staff, computer and table.
       ''' </summary>
       Public iTransactionID As Integer
       Public iComputerID As Integer
       Public iOrderDetailID As Integer
       Public iSaleMode As Integer
       Public szTransactionName As String
       Public szQuueuName As String
       Public iProductID As Integer
       Public fAmount As Decimal
       Public fPrice As Decimal
       Public dSubmitOrderDateTime As Date
       Public iOrderStatusID As Integer
       Public iNoPrintBill As Integer
       Public iOrderStaffID As Integer
       Public szOrderStaffCode As String
       Public szOrderStaffFirstName As String
       Public szOrderStaffLastName As String
       Public iOrderComputerID As Integer
       Public szOrderComputerName As String
       Public szProductName As String
       Public iTableID As Integer
       Public szTableName As String
       Public Sub New()

       End Sub
       Public Shared Function NewSearchProductResult(ByVal transID As Integer, ByVal transComID As Integer, ByVal orderID As Integer, ByVal transName As String, ByVal saleMode As Integer, ByVal queueName As String, ByVal productID As Integer, ByVal productName As String, ByVal amount As Decimal, ByVal price As Decimal, ByVal submitOderDateTime As Date, ByVal orderStatusID As Integer, ByVal noPrintBill As Integer, ByVal orderStaffID As Integer, ByVal orderStaffCode As String, ByVal orderStaffFirstName As String, ByVal orderStaffLastName As String, ByVal orderComID As Integer, ByVal orderComName As String, ByVal tableID As Integer, ByVal tableName As String) As Data_SearchProductInOrderResult
           Dim data As New Data_SearchProductInOrderResult
           data.iTransactionID = transID
           data.iComputerID = transComID
           data.iOrderDetailID = orderID
           data.iSaleMode = saleMode
           data.szTransactionName = transName
           data.szQuueuName = queueName
           data.iProductID = productID
           data.szProductName = productName
           data.fAmount = amount
           data.fPrice = price
           data.dSubmitOrderDateTime = submitOderDateTime
           data.iOrderStatusID = orderStatusID
           data.iNoPrintBill = noPrintBill
           data.iOrderStaffID = orderStaffID
           data.szOrderStaffCode = orderStaffCode
           data.szOrderStaffFirstName = orderStaffFirstName
           data.szOrderStaffLastName = orderStaffLastName
           data.iOrderComputerID = orderComID
           data.szOrderComputerName = orderComName
           data.iTableID = tableID
           data.szTableName = tableName
           Return data
       End Function
   End Class
''' <summary>
''' A product found by search, with its codes, set type, stock flag, validity window and price.
''' </summary>
Public Class Data_SearchProductDetail
	Public ProductID As Integer
       Public ProductCode As String
       Public ProductBarCode As String
       Public ProductName As String
       Public ProductSet As Integer
       Public IsOutOfStock As Boolean
	''' <summary>
	''' Both times are stored as given; this class does not compare them with the current time or
	''' with each other.
	''' </summary>
	Public EnableDateTime As Date
	Public ExpireDateTime As Date
	Public ProductPrice As Decimal
	Public Sub New()
	End Sub
	''' <summary>
	''' Has the same name as the factory on Data_SearchProductInOrderResult but returns this type,
	''' so calls must be qualified by the class.
	''' </summary>
	Public Shared Function NewSearchProductResult(ByVal productID As Integer, ByVal productCode As String, ByVal productBarCode As String, ByVal productName As String, ByVal productSet As Integer, ByVal isOutOfStock As Boolean, ByVal enableDateTime As Date, ByVal expireDateTime As Date, ByVal productPrice As Decimal) As Data_SearchProductDetail
		Dim data As New Data_SearchProductDetail
		data.ProductID = productID
           data.ProductCode = productCode
           data.ProductBarCode = productBarCode
           data.ProductName = productName
           data.ProductSet = productSet
           data.IsOutOfStock = isOutOfStock
           data.EnableDateTime = enableDateTime
           data.ExpireDateTime = expireDateTime
           data.ProductPrice = productPrice

		Return data
	End Function
End Class
