''' <summary>
''' Shop categories, with NotDefine as 0 followed by restaurant, fastfood retail and spa.
''' </summary>
Public Enum ShopType
    NotDefine
    Restaurant
    FastfoodRetail
    Spa
End Enum
