''' <summary>
''' Reads QR print scale and version from a table, keeping each within a fixed range.
''' </summary>
Public Class PrintQRConfig_Data
    Public QRScale As Integer = DEFAULT_QRSCALE
    Public QRVersion As Integer = DEFAULT_QRVERSION

    Public Const DEFAULT_QRSCALE As Integer = 2
    Public Const DEFAULT_QRVERSION As Integer = 7

    Public Shared Function NewQRConfig(ByVal dtPrintQR As DataTable) As PrintQRConfig_Data
        Dim printQR As New PrintQRConfig_Data
        If dtPrintQR.Rows.Count <> 0 Then
            printQR.QRScale = dtPrintQR.Rows(0).Item("QRScale_ForQRSize")
            printQR.QRVersion = dtPrintQR.Rows(0).Item("QRVersion")
        End If

        ' Values outside the accepted ranges fall back to the defaults: scale 10 becomes 2 and
        ' version 120 becomes 7, while 0 passes both checks.
        If printQR.QRScale < 0 Or printQR.QRScale > 8 Then
            printQR.QRScale = DEFAULT_QRSCALE
        End If
        If printQR.QRVersion < 0 Or printQR.QRVersion > 100 Then
            printQR.QRVersion = DEFAULT_QRVERSION
        End If

        Return printQR
    End Function

End Class
