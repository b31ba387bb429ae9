' Holds a member's group, contact, expiry and reward point details, with a list of the member's
' privileges. Each privilege is a GARLARIA_MemberPrivilegeData made by NewMemberPrivilege. Nothing
' here changes point or privilege counts.
Option Strict Off
Imports System.Data.SqlClient.SqlParameter

Public Class GARLARIA_MemberAndPrivilegeInfo
    Public MemberGroupID As Integer
    Public MemberGroupCode As String
    Public MemberGroupName As String

    Public MemberGroupType As String
    Public MemberID As Integer
    Public MemberCode As String
    Public MemberName As String
    Public Telephone As String
    Public EMail As String
    Public ExpireDate As DateTime
    Public CurrentRewardPoint As Integer

    ''' <summary>
    ''' A new list is created with each member info object, so privileges can be added without a
    ''' Nothing check.
    ''' </summary>
    Public PrivilegeList As List(Of GARLARIA_MemberPrivilegeData) = New List(Of GARLARIA_MemberPrivilegeData)

End Class


Public Class GARLARIA_MemberPrivilegeData
    Public PrivilegeRequestID As String
    Public PrivilegeID As String
    Public PrivilegeName As String
    Public PrivilegeCurrentAmount As Integer
    Public PrivilegeAlreadyUse As Integer
    Public ExpireDate As DateTime

    Public Note As String

    ''' <summary>
    ''' Copies the arguments as given. The current and used amounts are not checked against each
    ''' other.
    ''' </summary>
    Public Shared Function NewMemberPrivilege(ByVal requestID As String, ByVal privilegeID As String, ByVal privilegeName As String, ByVal currentAmount As Integer, ByVal alreadyUse As Integer, ByVal expireDate As DateTime, ByVal note As String) As GARLARIA_MemberPrivilegeData
        Dim result As New GARLARIA_MemberPrivilegeData

        result.PrivilegeRequestID = requestID
        result.PrivilegeID = privilegeID
        result.PrivilegeName = privilegeName
        result.PrivilegeCurrentAmount = currentAmount
        result.PrivilegeAlreadyUse = alreadyUse
        result.ExpireDate = expireDate
        result.Note = note

        Return result
    End Function
End Class
