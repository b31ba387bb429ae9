' Holds one table reservation with its guest, table, time slot, status and pre-order link. It also
' keeps separate insert, update and cancel audit groups of time, staff and reason.
' NewReserveDetail fills the booking fields, works out HasPreOrder, and clears every audit group.
' The caller then fills those groups with SetInputStaffDetail, SetUpdateStaffDetail and
' SetCancelStaffDetail. The two enums give fixed integer codes for reservation view choices and
' sort orders.
Option Strict Off
Public Class Data_ReserveDetail
    Public ReserveID As Integer
    Public ReserveProductLevelID As Integer
    Public ReserveDate As DateTime
    Public ReserveTimeTableID As Integer
    Public ReserveTimeTableName As String
    Public ReserveTime As DateTime

    Public ReserveMemberID As Integer
    Public ReserveFirstName As String
    Public ReserveLastName As String
    Public ReserveNote As String

    Public NoOfCustomer As Integer

    Public TableID As Integer
    Public TableName As String
    Public ReserveTelephone As String
    Public ReserveStatus As Integer

    ''' <summary>
    ''' Set only by NewReserveDetail, from the linked transaction and computer IDs.
    ''' </summary>
    Public HasPreOrder As Boolean
    Public LinkToTransactionID As Integer
    Public LinkToComputerID As Integer

    Public PreOrderTotalPrice As Decimal
    Public PreOrderDeposit As Decimal

    Public InsertDateTime As DateTime
    Public InsertStaffID As Integer
    Public InsertStaffCode As String
    Public InsertStaffFirstName As String
    Public InsertStaffLastName As String

    Public CancelDateTime As DateTime
    Public CancelStaffID As Integer
    Public CancelStaffCode As String
    Public CancelStaffFirstName As String
    Public CancelStaffLastName As String
    Public CancelReason As String

    Public UpdateDateTime As DateTime
    Public UpdateStaffID As Integer
    Public UpdateStaffCode As String
    Public UpdateStaffFirstName As String
    Public UpdateStaffLastName As String

    ''' <summary>
    ''' Copies the booking arguments one by one. The pre-order amounts are stored as given and are
    ''' not checked against the linked transaction.
    ''' </summary>
    Public Shared Function NewReserveDetail(ByVal reserveID As Integer, ByVal reserveProductLevelID As Integer, ByVal reserveDate As DateTime, ByVal reserveTime As DateTime, ByVal timeTableID As Integer, ByVal timeTableName As String, ByVal reserveMemberID As Integer, ByVal reserveFirstName As String, ByVal reserveLastName As String, ByVal reserveNote As String, ByVal reserveTelephone As String, ByVal reserveStatus As Integer, ByVal tableID As Integer, ByVal tableName As String, ByVal noOfCustomer As Integer, ByVal linkTransID As Integer, ByVal linkTransComID As Integer, ByVal preOrderTotalPrice As Decimal, ByVal preOrderDepositPrice As Decimal) As Data_ReserveDetail
        Dim reserveDetail As New Data_ReserveDetail
        reserveDetail.ReserveID = reserveID
        reserveDetail.ReserveProductLevelID = reserveProductLevelID
        reserveDetail.ReserveDate = reserveDate
        reserveDetail.ReserveTime = reserveTime
        reserveDetail.ReserveTimeTableID = timeTableID
        reserveDetail.ReserveTimeTableName = timeTableName
        reserveDetail.ReserveMemberID = reserveMemberID
        reserveDetail.ReserveFirstName = reserveFirstName
        reserveDetail.ReserveLastName = reserveLastName
        reserveDetail.ReserveNote = reserveNote
        reserveDetail.ReserveTelephone = reserveTelephone
        reserveDetail.ReserveStatus = reserveStatus
        reserveDetail.TableID = tableID
        reserveDetail.TableName = tableName
        reserveDetail.NoOfCustomer = noOfCustomer
        reserveDetail.LinkToTransactionID = linkTransID
        reserveDetail.LinkToComputerID = linkTransComID
        reserveDetail.PreOrderTotalPrice = preOrderTotalPrice
        reserveDetail.PreOrderDeposit = preOrderDepositPrice

        ' Both IDs must be non-zero. For example, linkTransID 12 with linkTransComID 0 gives
        ' False. And evaluates both sides; no short-circuit matters here, because both are plain
        ' comparisons.
        If linkTransID <> 0 And linkTransComID <> 0 Then
            reserveDetail.HasPreOrder = True
        Else
            reserveDetail.HasPreOrder = False
        End If

        ' Nothing for a DateTime field gives DateTime.MinValue. The three audit groups therefore
        ' start empty until one of the Set...StaffDetail methods fills them.
        reserveDetail.InsertDateTime = Nothing
        reserveDetail.InsertStaffID = 0
        reserveDetail.InsertStaffCode = ""
        reserveDetail.InsertStaffFirstName = ""
        reserveDetail.InsertStaffLastName = ""

        reserveDetail.UpdateDateTime = Nothing
        reserveDetail.UpdateStaffID = 0
        reserveDetail.UpdateStaffCode = ""
        reserveDetail.UpdateStaffFirstName = ""
        reserveDetail.UpdateStaffLastName = ""

        reserveDetail.CancelDateTime = Nothing
        reserveDetail.CancelStaffID = 0
        reserveDetail.CancelStaffCode = ""
        reserveDetail.CancelStaffFirstName = ""
        reserveDetail.CancelStaffLastName = ""
        reserveDetail.CancelReason = ""

        Return reserveDetail
    End Function


    ''' <summary>
    ''' Writes only the insert audit fields and leaves the booking and other audit groups as they
    ''' are.
    ''' </summary>
    Public Shared Sub SetInputStaffDetail(ByRef reserveData As Data_ReserveDetail, ByVal insertDate As DateTime, ByVal insertStaffID As Integer, ByVal insertStaffCode As String, ByVal insertStaffFirstName As String, ByVal insertStaffLastName As String)
        reserveData.InsertDateTime = insertDate
        reserveData.InsertStaffID = insertStaffID
        reserveData.InsertStaffCode = insertStaffCode
        reserveData.InsertStaffFirstName = insertStaffFirstName
        reserveData.InsertStaffLastName = insertStaffLastName
    End Sub

    ''' <summary>
    ''' Writes only the update audit fields. Calling it again overwrites the previous update
    ''' details.
    ''' </summary>
    Public Shared Sub SetUpdateStaffDetail(ByRef reserveData As Data_ReserveDetail, ByVal updateDate As DateTime, ByVal updateStaffID As Integer, ByVal updateStaffCode As String, ByVal updateStaffFirstName As String, ByVal updateStaffLastName As String)
        reserveData.UpdateDateTime = updateDate
        reserveData.UpdateStaffID = updateStaffID
        reserveData.UpdateStaffCode = updateStaffCode
        reserveData.UpdateStaffFirstName = updateStaffFirstName
        reserveData.UpdateStaffLastName = updateStaffLastName

    End Sub

    ''' <summary>
    ''' Takes the object ByVal, unlike the two methods above. Because the class is a reference type,
    ''' the fields still change on the caller's object.
    ''' </summary>
    Public Shared Sub SetCancelStaffDetail(ByVal reserveData As Data_ReserveDetail, ByVal cancelDate As DateTime, ByVal cancelStaffID As Integer, ByVal cancelStaffCode As String, ByVal cancelStaffFirstName As String, ByVal cancelStaffLastName As String, ByVal cancelReason As String)
        reserveData.CancelDateTime = cancelDate
        reserveData.CancelStaffID = cancelStaffID
        reserveData.CancelStaffCode = cancelStaffCode
        reserveData.CancelStaffFirstName = cancelStaffFirstName
        reserveData.CancelStaffLastName = cancelStaffLastName
        reserveData.CancelReason = cancelReason
    End Sub

    ''' <summary>
    ''' Explicit numbers pin each member's integer value, so adding or reordering members does not
    ''' change the existing codes.
    ''' </summary>
    Public Enum ReserveViewStatus
        AllStatus = 0
        NotCancelStatus = 1

        Reserve = 2
        CancelReserve = 3
        AutoCancelReserve = 4
        OpenTransaction = 5
    End Enum

    ''' <summary>
    ''' Explicit numbers pin each sort choice to a fixed integer code.
    ''' </summary>
    Public Enum ReserveViewOrderBy
        OrderByReserveDateTime = 0
        OrderByReserveName = 1
        OrderByTableName = 2
        OrderByStatus = 3
    End Enum
End Class
