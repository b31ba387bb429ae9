''' <summary>
''' Implicit values follow declaration order from 0; SubTotal is the unassigned default.
''' </summary>
Public Enum paymentDetailLineType
    SubTotal
    UnSubmitProductPrice
    MemberStaffDiscount
    CouponDiscount
    VoucherDiscount
    OtherDiscount
    ServiceCharge
    ExcludeVAT
    CardDetailAmount 'Name For each card that user user for pay transaction and amount was paid
    ChangeAmount 'Change amount must receive by customer when they use payment by cash
    PromotionDiscount
End Enum
