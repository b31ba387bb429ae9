' Turns a deposit cash setting string into amounts and flags. SetDepositCashSetting splits the
' text on "|" when present, otherwise on ",". It reads each item by its PROPERTY_ position,
' skipping non-numeric or missing items, and switches the feature on only for a positive deposit
' amount. CurrentDepositAmount and CurrentCashSaleAmount are running totals that parsing never
' sets.
Option Strict Off
Public Class DepositCashSetting
    Public HasDepositCashFeature As Boolean
    Public DepositAmount As Decimal
    Public LockAfterSaleTransaction As Integer
    Public ClearDepositWhenCloseSession As Integer
    Public CalculateOnlyInCurrentSession As Boolean

    Public DisplayAtScreen As Integer

    Public CurrentDepositAmount As Decimal
    Public CurrentCashSaleAmount As Decimal


    'Clean
    Public Const CLEARDEPOSITWHENCLOSESESSION_NONE As Integer = 0
    ''' <summary>
    ''' Codes for ClearDepositWhenCloseSession. The parser stores any integer and does not check
    ''' that it is one of these.
    ''' </summary>
    Public Const CLEARDEPOSITWHENCLOSESESSION_LOCKAMOUNT As Integer = 1
    Public Const CLEARDEPOSITWHENCLOSESESSION_CANCHANGEAMOUNT As Integer = 2

    ''' <summary>
    ''' Item positions within the split setting text.
    ''' </summary>
    Public Const PROPERTY_DEPOSITAMOUNT As Integer = 0
    Public Const PROPERTY_LOCKAFTERSALETRANSACTION As Integer = 1
    Public Const PROPERTY_CLEARWHENCLOSESESSION As Integer = 2
    Public Const PROPERTY_CALCULATEDEPOSITWITHINSESSION As Integer = 3
    Public Const PROPERTY_DISPLAYATSCREEN As Integer = 4

    ''' <summary>
    ''' Sets every field to its off or zero state. These are also the results returned for an empty
    ''' setting string.
    ''' </summary>
    Public Sub New()
        HasDepositCashFeature = False
        DepositAmount = 0
        LockAfterSaleTransaction = 0
        ClearDepositWhenCloseSession = 0
        CalculateOnlyInCurrentSession = False
        DisplayAtScreen = 0

        CurrentCashSaleAmount = 0
        CurrentDepositAmount = 0
    End Sub

    ''' <summary>
    ''' Example: "500|1|2|1|0" gives DepositAmount 500, LockAfterSaleTransaction 1,
    ''' ClearDepositWhenCloseSession 2, CalculateOnlyInCurrentSession True, DisplayAtScreen 0 and
    ''' HasDepositCashFeature True.
    ''' </summary>
    Public Shared Function SetDepositCashSetting(ByVal depositSettingText As String) As DepositCashSetting
        Dim data As New DepositCashSetting

        'CheckFormat
        If depositSettingText = "" Then
            Return data
        End If

        'Analyse 
        Dim textItem As String()
        ' Only one separator is used. Once any "|" is present, commas are not split, so a string
        ' must not mix the two.
        If InStr(depositSettingText, "|") > 0 Then
            textItem = Split(depositSettingText, "|")
        Else
            textItem = Split(depositSettingText, ",")
        End If

        'Deposit amount 
        If textItem.Length >= 1 Then
            If IsNumeric(textItem(PROPERTY_DEPOSITAMOUNT)) = True Then
                data.DepositAmount = CDec(textItem(PROPERTY_DEPOSITAMOUNT))
            End If
        End If

        'Lock After sale transaction
        If textItem.Length >= 2 Then
            If IsNumeric(textItem(PROPERTY_LOCKAFTERSALETRANSACTION)) = True Then
                data.LockAfterSaleTransaction = CInt(textItem(PROPERTY_LOCKAFTERSALETRANSACTION))
            End If
        End If

        'Clean when close session 
        If textItem.Length >= 3 Then
            If IsNumeric(textItem(PROPERTY_CLEARWHENCLOSESESSION)) = True Then
                data.ClearDepositWhenCloseSession = CInt(textItem(PROPERTY_CLEARWHENCLOSESESSION))
            End If
        End If


        'Calculate Deposit in same session 
        If textItem.Length >= 4 Then
            If IsNumeric(textItem(PROPERTY_CALCULATEDEPOSITWITHINSESSION)) = True Then
                ' Only the value 1 turns this on. Other numbers leave it False.
                If CInt(textItem(PROPERTY_CALCULATEDEPOSITWITHINSESSION)) = 1 Then
                    data.CalculateOnlyInCurrentSession = True
                End If
            End If
        End If

        If textItem.Length >= 5 Then
            If IsNumeric(textItem(PROPERTY_DISPLAYATSCREEN)) = True Then
                data.DisplayAtScreen = CInt(textItem(PROPERTY_DISPLAYATSCREEN))
            End If
        End If

        ' A zero or negative amount turns the feature off even when the other items are set.
        If data.DepositAmount <= 0 Then
            data.HasDepositCashFeature = False
        Else
            data.HasDepositCashFeature = True
        End If


        Return data

    End Function
End Class
