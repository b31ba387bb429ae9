' Main use to post data to AOT when realtime sales PMS
Public Class Data_PMSProductChargeType
    ''' <summary>
    ''' Key that the list merge matches entries on.
    ''' </summary>
    Public szPMSChargeTypeCode As String
    Public fBaseAmount As Decimal
    Public fServicecharge As Decimal
    Public fTaxAmount As Decimal
    Public fOtherTax As Decimal
    Public iItemAmount As Integer

    Public Const DEFAULT_PMSCHARGETYPECODE As String = "FOD"

    Public Sub New()

    End Sub


    ''' <summary>
    ''' Merges amounts into chargeTypeList by code. Every entry whose code matches gets the amounts
    ''' added, and a new entry is appended only when none matches. Example: a list holding code X
    ''' with base 100, called with X and 50, ends with base 150. Called with code Y instead, it
    ''' appends a Y entry with base 50. If the list holds the same code twice, both entries are
    ''' increased.
    ''' </summary>
    Public Shared Sub UpdatePMSProductChargeTypeInList(ByRef chargeTypeList As List(Of Data_PMSProductChargeType), ByVal pmsChargeType As String, ByVal baseAmount As Decimal, ByVal serviceCharge As Decimal, ByVal taxAmount As Decimal, ByVal otherTax As Decimal, itemAmount As Integer)
        Dim isFoundInList As Boolean = False
        For Each chargeType As Data_PMSProductChargeType In chargeTypeList
            If chargeType.szPMSChargeTypeCode = pmsChargeType Then
                chargeType.UpdatePMSProductChargeType(baseAmount, serviceCharge, taxAmount, otherTax, itemAmount)
                isFoundInList = True
            End If
        Next
        If isFoundInList = False Then
            chargeTypeList.Add(NewPMSProductChargeType(pmsChargeType, baseAmount, serviceCharge, taxAmount, otherTax, itemAmount))
        End If
    End Sub

    ''' <summary>
    ''' Builds a fresh entry holding exactly the given values, which the merge uses when no code
    ''' matches.
    ''' </summary>
    Public Shared Function NewPMSProductChargeType(ByVal pmsChargeType As String, ByVal baseAmount As Decimal, ByVal serviceCharge As Decimal, ByVal taxAmount As Decimal, ByVal otherTax As Decimal, itemAmount As Integer) As Data_PMSProductChargeType
        Dim newChargeType As New Data_PMSProductChargeType
        With newChargeType
            .szPMSChargeTypeCode = pmsChargeType
            .fBaseAmount = baseAmount
            .fServicecharge = serviceCharge
            .fTaxAmount = taxAmount
            .fOtherTax = otherTax
            .iItemAmount = itemAmount
        End With
        Return newChargeType
    End Function

    ''' <summary>
    ''' Base, service charge, both taxes and the item count accumulate across repeated calls.
    ''' </summary>
    Public Sub UpdatePMSProductChargeType(ByVal baseAmount As Decimal, ByVal serviceCharge As Decimal, ByVal taxAmount As Decimal, ByVal otherTax As Decimal, itemAmount As Integer)
        ' Negative arguments lower the running totals rather than being rejected.
        Me.fBaseAmount += baseAmount
        Me.fServicecharge += serviceCharge
        Me.fTaxAmount += taxAmount
        Me.fOtherTax += otherTax
        Me.iItemAmount += itemAmount
    End Sub

End Class
