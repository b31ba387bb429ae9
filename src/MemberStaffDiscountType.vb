''' <summary>
''' Member or staff discount flag, fixed explicitly at 0 and 1.
''' </summary>
Public Enum MemberStaffDiscountType
    MemberDiscount = 0
    StaffDiscount = 1
End Enum
