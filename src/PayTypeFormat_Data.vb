' Reads on/off payment type display options from a setting string split on "|" when present,
' otherwise on ",". Each option sits at a fixed position and is on only when its item is the
' number 1. SetPaymentFormatProperty reads every option into an object, while
' IsSetThisPropertyInPaymentProperty checks one option by its position.
Option Strict Off
Public Class PayTypeFormat_Data
    Public DisplayInPaymentNoteReport As Boolean = False
    Public DisplayPaymentNoteInSession As Boolean = False

    Public Const PROPERTY_DISPLAYINPAYMENTNOTEREPORT As Integer = 0
    Public Const PROPERTY_DISPLAYPAYMENTNOTE_INSESSION As Integer = 1


    ''' <summary>
    ''' Example: "1|0" gives DisplayInPaymentNoteReport True and DisplayPaymentNoteInSession False.
    ''' A single item "1" sets only the first option.
    ''' </summary>
    Public Shared Function SetPaymentFormatProperty(ByVal paymentFormatText As String) As PayTypeFormat_Data
        Dim paymentFormatData As New PayTypeFormat_Data

        'CheckFormat
        If paymentFormatText = "" Then
            Return paymentFormatData
        End If

        'Analyse 
        Dim textItem As String()
        If InStr(paymentFormatText, "|") > 0 Then
            textItem = Split(paymentFormatText, "|")
        Else
            textItem = Split(paymentFormatText, ",")
        End If

        If textItem.Length >= 1 Then
            If IsNumeric(textItem(PROPERTY_DISPLAYINPAYMENTNOTEREPORT)) = True Then
                If CInt(textItem(PROPERTY_DISPLAYINPAYMENTNOTEREPORT)) = 1 Then
                    paymentFormatData.DisplayInPaymentNoteReport = True
                End If
            End If
        End If

        If textItem.Length >= 2 Then
            If IsNumeric(textItem(PROPERTY_DISPLAYPAYMENTNOTE_INSESSION)) = True Then
                If CInt(textItem(PROPERTY_DISPLAYPAYMENTNOTE_INSESSION)) = 1 Then
                    paymentFormatData.DisplayPaymentNoteInSession = True
                End If
            End If
        End If

        Return paymentFormatData
    End Function

    ''' <summary>
    ''' propertyID is one of the PROPERTY_ positions. An empty string, a missing item, a non-numeric
    ''' item or any number other than 1 gives False.
    ''' </summary>
    Public Shared Function IsSetThisPropertyInPaymentProperty(ByVal paymentFormatText As String, ByVal propertyID As Integer) As Boolean
        'CheckFormat
        If paymentFormatText = "" Then
            Return False
        End If

        'Analyse 
        Dim textItem As String()
        If InStr(paymentFormatText, "|") > 0 Then
            textItem = Split(paymentFormatText, "|")
        Else
            textItem = Split(paymentFormatText, ",")
        End If

        ' The item count needed for index propertyID to exist. For example, "0|1" with propertyID
        ' 1 needs 2 items and returns True, while propertyID 2 needs 3 and returns False.
        Dim requirePropertyID As Integer = propertyID + 1
        If textItem.Length >= requirePropertyID Then
            If IsNumeric(textItem(propertyID)) = True Then
                If CInt(textItem(propertyID)) = 1 Then
                    Return True
                End If
            End If
        End If

        Return False
    End Function
End Class
