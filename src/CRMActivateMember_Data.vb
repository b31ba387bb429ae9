''' <summary>
''' Plain container of four string values: a member code, first name, last name and PIN code.
''' </summary>
Public Class CRMActivateMember_Data
    Public MemberCode As String
    Public MemberFirstName As String
    Public MemberLastName As String
    Public PINCode As String


End Class
