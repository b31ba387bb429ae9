''' <summary>
''' Payment methods with implicit values from 0, starting with ByCash and ending with
''' ByOtherPaymentType.
''' </summary>
Public Enum PaymentBy
    ByCash
    ByCreditCard
    BySmartcard
    ByCheque
    ByCreditMoney
    ByRunAway
    ByMoneyCoupon
    ByMultiplePayment
    ByPrepaidBarcode
    ByOtherReceiptHeader
    ByDeposit
    ByOtherPaymentType
End Enum
