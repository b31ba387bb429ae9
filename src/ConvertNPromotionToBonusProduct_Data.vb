''' <summary>
''' Keeps a flag and a list of promotion IDs, and answers whether a given ID appears in that list.
''' </summary>
Public Class ConvertNPromotionToBonusProduct_Data

    Public IsConvertData As Boolean = False
    Public ConvertNPromotionID() As Integer = {}

    ''' <summary>
    ''' Scans linearly and stops at the first match, so duplicate IDs do no harm; an empty array
    ''' returns False.
    ''' </summary>
    Public Function IsThisPromotionConvertToBonusProduct(ByVal promoID As Integer) As Boolean
        Dim result As Boolean = False
        For i As Integer = 0 To ConvertNPromotionID.Length - 1
            If ConvertNPromotionID(i) = promoID Then
                result = True
                Exit For
            End If
        Next
        Return result
    End Function
End Class
