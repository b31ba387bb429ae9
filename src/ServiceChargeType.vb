''' <summary>
''' Whether service charge is computed before or after all discounts.
''' </summary>
Public Enum ServiceChargeType
    CalculateBeforeAllDiscount
    CalculateAfterAllDiscount
End Enum
