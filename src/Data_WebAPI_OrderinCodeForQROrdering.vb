''' <summary>
''' Holds a QR-ordering code together with its table, the table's zone and the time the code was
''' requested.
''' </summary>
Public Class Data_WebAPI_OrderinCodeForQROrdering
    Public iTableID As Integer
    Public iTableZoneID As Integer
    Public szZoneName As String
    Public szTableName As String

    Public dRequestTime As Date
    Public szOrderingCode As String

    ''' <summary>
    ''' Copies its six arguments unchanged into a new instance; nothing is checked, so a Nothing
    ''' name or code is stored as given.
    ''' </summary>
    Shared Function NewOrderingCodeForQROrdering(ByVal tableID As Integer, ByVal zoneID As Integer, ByVal zoneName As String, ByVal tableName As String, requestTime As DateTime, ByVal orderingCode As String) As Data_WebAPI_OrderinCodeForQROrdering
        Dim temp As New Data_WebAPI_OrderinCodeForQROrdering

        temp.iTableID = tableID
        temp.iTableZoneID = zoneID
        temp.szZoneName = zoneName
        temp.szTableName = tableName
        temp.dRequestTime = requestTime
        temp.szOrderingCode = orderingCode

        Return temp
    End Function

End Class
