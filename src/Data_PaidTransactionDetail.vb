' Holds the header data of a paid transaction. This covers IDs, table and queue names, timestamps,
' customer counts, receipt and reference numbers, receipt money totals and the paying staff. There
' are no methods: callers set the public fields directly.
Option Strict Off
Public Class Data_PaidTransactionDetail
    Public TransactionID As Integer
    Public ComputerID As Integer
    Public SaleDate As System.DateTime
    Public TableID As Integer
    Public TableName As String
    Public TransacionName As String
    Public QueueName As String


    Public OpenTime As DateTime
    Public PaidTime As DateTime
    Public BeginTime As DateTime
    Public EndTime As DateTime
    Public PrintWarningTime As DateTime


    Public NoCustomer As Integer
    Public NoCustomerWhenOpen As Integer

    Public NoPrintBillDetail As Integer
    Public BillDetailReferenceNo As Integer
    Public SaleMode As Integer

    Public TransactionStatus As Integer
    ''' <summary>
    ''' Only these three fields have initial values. The others start at 0, Nothing or
    ''' DateTime.MinValue until a caller sets them.
    ''' </summary>
    Public HasFullTaxInvoice As Boolean = False

    Public ReceiptNo As String = ""
    Public ReferenceNo As String = ""

    Public ReceiptProductRetailPrice As Decimal
    Public ReceiptOtherIncome As Decimal
    Public ReceiptOtherIncomeVAT As Decimal
    Public ReceiptServiceCharge As Decimal
    Public ReceiptServiuceChargeVAT As Decimal
    Public ReceiptSalePrice As Decimal
    Public ReceiptPayPrice As Decimal
    Public ReceiptDiscount As Decimal
    Public ReceiptTotalAmount As Decimal


    Public PaidStaffID As Integer
    Public PaidStaffCode As String
    Public PaidStaffFirstName As String
    Public PaidStaffLastName As String


End Class
