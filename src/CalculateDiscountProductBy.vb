''' <summary>
''' Chooses which price a product discount starts from, with Unknown as value 0.
''' </summary>
Public Enum CalculateDiscountProductBy
    Unknown
    FromMainPrice
    FromPromotionPrice
End Enum
