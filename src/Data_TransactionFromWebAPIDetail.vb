''' <summary>
''' Plain record for one order received through a web API: identifiers, sale type and mode, customer
''' contact details, API status, receipt number, timestamps, transaction detail and a display
''' payment list.
''' </summary>
Public Class Data_TransactionFromWebAPIDetail
    Public TransactionID As Integer
    Public ComputerID As Integer
    Public ShopID As Integer
    Public APISaleType As Integer
    Public SaleMode As Integer
    Public SaleDate As Date

    Public CustomerName As String
    Public CustomerTelephone As String
    Public CustomerMobile As String
    Public CustomerEMail As String
    Public Remark As String = ""

    Public OrderAPIStatus As Integer
    Public ReceiptNo As String = ""

    ''' <summary>
    ''' Nothing gives these Date fields Date.MinValue rather than a null.
    ''' </summary>
    Public OrderDateTime As Date = Nothing
    Public PickupTime As Date = Nothing
    Public AcknowledgeTime As Date = Nothing
    Public CancelDateTime As Date = Nothing

    Public TransactionDetail As New Data_TransactionDetail

    Public DisplayPaymentDetailList As New List(Of Data_PaidOrderDetail)

End Class
