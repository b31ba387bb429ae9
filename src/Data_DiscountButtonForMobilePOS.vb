''' <summary>
''' Holds the state of one discount button on a mobile point-of-sale screen. This covers the
''' promotion it applies, whether a reference number is needed, how many times it may be and has
''' been applied, and the reference numbers entered so far. NewDiscountButton copies each argument
''' into a new instance. Arrays are reference types, so CurrentReferenceNo shares the caller's array
''' rather than a copy.
''' </summary>
Public Class Data_DiscountButtonForMobilePOS
    Public DiscountButtonName As String
    Public PromotionID As Integer
    Public PromotionType As Integer
    Public IsRequireReferenceNo As Integer
    Public MaxNumberCanApplied As Integer
    Public CurrentAppliedNumber As Integer
    Public CurrentReferenceNo() As String
    Public InputDiscountNo As Integer


    Public Shared Function NewDiscountButton(ByVal buttonName As String, ByVal promoID As Integer, ByVal promoType As Integer, ByVal isRequireReference As Integer, ByVal maxNoCanApplied As Integer, ByVal currentAppliedNumber As Integer, ByVal currentRefNo() As String, ByVal inputNo As Integer) As Data_DiscountButtonForMobilePOS
        Dim newDiscount As New Data_DiscountButtonForMobilePOS

        newDiscount.DiscountButtonName = buttonName
        newDiscount.PromotionID = promoID
        newDiscount.PromotionType = promoType
        newDiscount.IsRequireReferenceNo = isRequireReference
        newDiscount.MaxNumberCanApplied = maxNoCanApplied
        newDiscount.CurrentAppliedNumber = currentAppliedNumber
        newDiscount.CurrentReferenceNo = currentRefNo
        newDiscount.InputDiscountNo = inputNo

        Return newDiscount
    End Function
End Class
