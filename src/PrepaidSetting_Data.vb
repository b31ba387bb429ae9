''' <summary>
''' Holds one option, when the prepaid dialog is inserted, defaulting to payment.
''' </summary>
Public Class PrepaidSetting_Data

    Public Enum InsertPrepaidMethod
        InsertAtPayment = 0
        InsertAtAddProduct = 1
    End Enum

    Public InsertPerpaidDialog As InsertPrepaidMethod = InsertPrepaidMethod.InsertAtPayment


End Class
