''' <summary>
''' Ways other discounts are given: by amount, by percent, or per product.
''' </summary>
Public Enum OtherDiscountType
    ByAmount
    ByPercent
    EachProduct
End Enum
