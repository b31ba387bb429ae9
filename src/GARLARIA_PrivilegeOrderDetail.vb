' Records one privilege use against an order, linking member, privilege and transaction, order and
' session IDs, plus use and remaining amounts.
Option Strict Off
Imports System.Data.SqlClient.SqlParameter

Public Class GARLARIA_PrivilegeOrderDetail
    Public TransactionID As Integer
    Public ComputerID As Integer
    Public OrderID As Integer
    Public SessionID As Integer
    Public SessionComputerID As Integer

    Public MemberID As Integer
    Public MemberCode As String

    Public PrivilegeRequestID As String
    Public PrivilegeID As String
    Public PrivilegeName As String
    Public ReferenceNo As String

    Public UseAmount As Integer
    Public RemainAmount As Integer
    Public ExpireDate As DateTime


    ''' <summary>
    ''' Fills only the member and privilege fields. TransactionID, ComputerID, OrderID, SessionID,
    ''' SessionComputerID and ReferenceNo stay at 0 or Nothing for the caller to set afterwards.
    ''' </summary>
    Public Shared Function NewGARLARIAPrivilegeOrder(ByVal memberID As Integer, ByVal memberCode As String, ByVal requestID As String, ByVal privilegeID As String, ByVal privilegeName As String, ByVal useAmount As Integer, ByVal remainAmount As Integer, ByVal expireDate As DateTime) As GARLARIA_PrivilegeOrderDetail
        Dim newPrivilege As New GARLARIA_PrivilegeOrderDetail
        newPrivilege.MemberID = memberID
        newPrivilege.MemberCode = memberCode
        newPrivilege.PrivilegeRequestID = requestID
        newPrivilege.PrivilegeID = privilegeID
        newPrivilege.PrivilegeName = privilegeName
        newPrivilege.UseAmount = useAmount
        newPrivilege.RemainAmount = remainAmount
        newPrivilege.ExpireDate = expireDate

        Return newPrivilege
    End Function
End Class
