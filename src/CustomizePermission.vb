''' <summary>
''' Holds integer constants where 500 stands alone, while five NAV_HOTPOT entries run consecutively
''' from 23001 to 23005 without gaps.
''' </summary>
Public Class CustomizePermission
    Public Const NAV_PERMISSIONGROUP As Integer = 500
    Public Const NAV_HOTPOT_EXPORTDATATONAV As Integer = 23001
    Public Const NAV_HOTPOT_EDIT_DEBITCREDIT As Integer = 23002
    Public Const NAV_HOTPOT_POSTSALEVOUCHER As Integer = 23003
    Public Const NAV_HOTPOT_VOIDSALEVOUCHER As Integer = 23004
    Public Const NAV_HOTPOT_BACKTOEDITSALEVOUCHER As Integer = 23005
End Class
