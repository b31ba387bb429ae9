''' <summary>
''' Turns one row of a member-group settings table into expiry rules. Defaults are used when the row
''' or an optional column is missing. Whether the expire date may be changed is derived from the
''' expiry type and count.
''' </summary>
Public Class Data_MemberActivateRenewSetting
    Public ForMemberGroupID As Integer
    Public IsAllowToChangeExpireDate As Boolean
    Public MemberExpireDateType As Integer
    Public NumberOfExpireDate As Integer
    Public IsAtEndOfMonthYear As Integer

    Public Shared Function NewMemberActivateRenewSetting(ByVal dtSetting As DataTable, ByVal index As Integer) As Data_MemberActivateRenewSetting
        Dim temp As New Data_MemberActivateRenewSetting
        ' These defaults are returned unchanged, with ForMemberGroupID left at 0, when the table
        ' is empty or index is past the last row.
        temp.MemberExpireDateType = 0
        temp.IsAllowToChangeExpireDate = True
        temp.NumberOfExpireDate = 0
        temp.IsAtEndOfMonthYear = 0
        If dtSetting.Rows.Count = 0 Then
            Return temp
        End If
        If index >= dtSetting.Rows.Count Then
            Return temp
        End If

        temp.ForMemberGroupID = CInt(dtSetting.Rows(index).Item("MemberGroupID"))
        If dtSetting.Columns.Contains("MemberExpireDateType") = True Then
            temp.MemberExpireDateType = CInt(dtSetting.Rows(index).Item("MemberExpireDateType"))
        End If

        If dtSetting.Columns.Contains("NumberOfExpireDate") = True Then
            temp.NumberOfExpireDate = CInt(dtSetting.Rows(index).Item("NumberOfExpireDate"))
        End If

        If dtSetting.Columns.Contains("IsAtEndOfMonthYear") = True Then
            temp.IsAtEndOfMonthYear = CInt(dtSetting.Rows(index).Item("IsAtEndOfMonthYear"))
        End If

        ' A count of zero or less cancels the expiry type. Example: type 2 with NumberOfExpireDate
        ' 0 becomes type 0, so the date stays changeable.
        If temp.NumberOfExpireDate <= 0 Then
            temp.MemberExpireDateType = 0
        End If

        ' Only types 1, 2 and 3 lock the expire date; any other type leaves it changeable.
        Select Case temp.MemberExpireDateType
            Case 1, 2, 3
                temp.IsAllowToChangeExpireDate = False
        End Select

        Return temp
    End Function

End Class
