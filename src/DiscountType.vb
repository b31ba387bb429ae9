''' <summary>
''' Kinds of discount, numbered implicitly from 0 in declaration order.
''' </summary>
Public Enum DiscountType
    MemberStaffDiscount
    MemberDiscount
    StaffDiscount
    CouponDiscount
    OtherDiscount
    EachProductDiscount
    VoucherDiscount
    PricePromotionDiscount
    VoucherCouponDiscount
    EVoucherDiscount
End Enum
