''' <summary>
''' Carries one promotion's ID, name, description and DiscountType; the shared factory copies its
''' four arguments straight into the fields.
''' </summary>
Public Class Data_PromotionInfo
    Public iPromotionID As Integer
    Public szPromotionName As String
    Public szDescription As String
    Public PromotionType As DiscountType
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Nothing is validated, so a Nothing name or description stays Nothing.
    ''' </summary>
    Public Shared Function NewPromotionInfo(ByVal promoID As Integer, ByVal promoName As String, ByVal description As String, ByVal promoType As DiscountType) As Data_PromotionInfo
        Dim data As New Data_PromotionInfo
        data.iPromotionID = promoID
        data.szPromotionName = promoName
        data.szDescription = description
        data.PromotionType = promoType
        Return data
    End Function
End Class
