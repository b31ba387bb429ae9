' Holds one invoice: header with customer, tax and contact details, date and net price, plus its
' order lines. InvoiceOrderList is filled with GARLARIA_InvoiceOrderDetail items made by that
' class's factory. NetPrice is not summed from the lines here.
Option Strict Off
Imports System.Data.SqlClient.SqlParameter

Public Class GARLARIA_InvoiceDetail
    Public InvoiceID As Integer
    Public InvoiceProductLevelID As Integer

    Public InvoiceNo As String
    Public CustomerName As String
    Public BusinessPlace As String
    Public TaxID As String
    Public ContactEMail As String
    Public ContactTelephone As String

    Public InvoiceDate As DateTime
    Public NetPrice As Decimal

    ''' <summary>
    ''' A new list is created with each instance, so callers can add lines straight away without a
    ''' Nothing check.
    ''' </summary>
    Public InvoiceOrderList As List(Of GARLARIA_InvoiceOrderDetail) = New List(Of GARLARIA_InvoiceOrderDetail)


End Class

''' <summary>
''' One order line of a GARLARIA invoice.
''' </summary>
Public Class GARLARIA_InvoiceOrderDetail
    Public OrderID As Integer
    Public ServiceType As String
    Public PaymentDetail As String
    Public Amount As Decimal
    Public PricePerUnit As Decimal
    Public SubTotal As Decimal
    Public Discount As Decimal
    Public TotalPrice As Decimal
    Public IsPrintInReceipt As Integer


    ''' <summary>
    ''' Copies each argument. SubTotal, Discount and TotalPrice are stored as given and not worked
    ''' out from one another or from Amount times PricePerUnit.
    ''' </summary>
    Public Shared Function NewGARLARIAInvoiceOrderDetail(ByVal orderID As Integer, ByVal serviceType As String, ByVal payDetail As String, ByVal amount As Decimal, ByVal pricePerUnit As Decimal, ByVal subTotal As Decimal, ByVal discount As Decimal, ByVal totalPrice As Decimal, ByVal isPrintInReceipt As Integer) As GARLARIA_InvoiceOrderDetail
        Dim newOrderDetail As New GARLARIA_InvoiceOrderDetail

        newOrderDetail.OrderID = orderID
        newOrderDetail.ServiceType = serviceType
        newOrderDetail.PaymentDetail = payDetail
        newOrderDetail.Amount = amount
        newOrderDetail.PricePerUnit = pricePerUnit
        newOrderDetail.SubTotal = subTotal
        newOrderDetail.Discount = discount
        newOrderDetail.TotalPrice = totalPrice
        newOrderDetail.IsPrintInReceipt = isPrintInReceipt


        Return newOrderDetail
    End Function
End Class
