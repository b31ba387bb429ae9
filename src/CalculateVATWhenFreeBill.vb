''' <summary>
''' Settings for VAT on a free bill, where NoCalculate is the zero default.
''' </summary>
Public Enum CalculateVATWhenFreeBill
    NoCalculate
    CalculateVAT
    CalculateFromPromotionPriceGroup
End Enum
