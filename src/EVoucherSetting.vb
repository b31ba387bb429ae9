''' <summary>
''' Parses e-voucher options from a feature value and a delimited settings text: whether the feature
''' exists, the online retry count, and the online mode for manual e-vouchers.
''' </summary>
Public Class EVoucherSetting

    Public Enum ManualEVoucherOnlineMode
        Online = 0
        Offline = 1
    End Enum

    Public HasEVoucherFeature As Boolean = False

    Public OnlineRetryTime As Integer = 0
    Public OnlineModeForManualEVoucher As ManualEVoucherOnlineMode = ManualEVoucherOnlineMode.Offline

    Public CurrentSearchEVoucherNo As String = ""
    Public CurrentRetryTime As Integer = 3

    ''' <summary>
    ''' Positions of each option inside the split settings text.
    ''' </summary>
    Public Const PROPERTY_ONLINERETRYTIME As Integer = 0
    Public Const PROPERTY_MANUALEVOUCHER_ONLINEMODE As Integer = 1

    Public Shared Function SetEVoucherPropertySetting(ByVal eVoucherValue As Integer, ByVal eVoucherSettingText As String) As EVoucherSetting
        Dim eTemp As New EVoucherSetting
        ' Empty text returns the defaults and ignores eVoucherValue, so HasEVoucherFeature stays
        ' False even when the value is nonzero.
        If eVoucherSettingText = "" Then
            Return eTemp
        End If

        If eVoucherValue = 0 Then
            eTemp.HasEVoucherFeature = False
        Else
            eTemp.HasEVoucherFeature = True
        End If

        Dim tempArray() As String
        ' "|" wins as the separator when present. Example: "5|1" gives retry 5 and Offline mode,
        ' and "3,0" gives retry 3 and Online.
        If InStr(eVoucherSettingText, "|") > 0 Then
            tempArray = Split(eVoucherSettingText, "|")
        Else
            tempArray = Split(eVoucherSettingText, ",")
        End If

        If tempArray.Length >= 1 AndAlso IsNumeric(tempArray(PROPERTY_ONLINERETRYTIME)) = True Then
            eTemp.OnlineRetryTime = tempArray(PROPERTY_ONLINERETRYTIME)
        End If

        ' A non-numeric entry keeps the default; mode 1 means Offline and any other number means
        ' Online.
        If tempArray.Length >= 2 AndAlso IsNumeric(tempArray(PROPERTY_MANUALEVOUCHER_ONLINEMODE)) = True Then
            Dim tempMode As Integer = CInt(tempArray(PROPERTY_MANUALEVOUCHER_ONLINEMODE))
            If tempMode = 1 Then
                eTemp.OnlineModeForManualEVoucher = ManualEVoucherOnlineMode.Offline
            Else
                eTemp.OnlineModeForManualEVoucher = ManualEVoucherOnlineMode.Online
            End If
        End If
        Return eTemp
    End Function

End Class
