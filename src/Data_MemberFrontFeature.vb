''' <summary>
''' Reads front-counter member options from a feature table into one object: how members may be
''' added, cancelling activation, renewal and its day count, editing rights, and two HQ retrieval
''' flags. Each column is optional, and a missing column or an empty table leaves the default set at
''' the start of the loader.
''' </summary>
Public Class Data_MemberFrontFeature
    ''' <summary>
    ''' Numeric values match the codes stored in the AddNewOrActivatedMember column.
    ''' </summary>
    Public Enum AddMemberType
        AddNewMember = 0
        ActivateExistMember = 1
        CanNotAddMember = 2
    End Enum
    Public AddMemberAtFront As AddMemberType
    Public CanCancelActivateMember As Boolean
    Public CanReNewMember As Boolean
    Public NoDayCanReNewMember As Integer
    Public CanEditMember As Boolean
    Public AllowEditMemberExpireDate As Boolean
    Public RetrieveHQ_UDD As Boolean
    Public RetrieveHQ_HistoryChange As Boolean
    Shared Function NewMemberFrontFeature(ByVal dtFeature As DataTable) As Data_MemberFrontFeature
        ' Defaults: members are added as new, editing members and expire dates is allowed, and
        ' cancel, renew and both HQ retrievals are off.
        Dim temp As New Data_MemberFrontFeature
        temp.AddMemberAtFront = AddMemberType.AddNewMember
        temp.CanCancelActivateMember = False
        temp.CanReNewMember = False
        temp.NoDayCanReNewMember = 0
        temp.CanEditMember = True
        temp.AllowEditMemberExpireDate = True
        temp.RetrieveHQ_UDD = False
        temp.RetrieveHQ_HistoryChange = False

        ' Only row 0 is read; any further rows are ignored.
        If dtFeature.Rows.Count = 0 Then
            Return temp
        End If

        If dtFeature.Columns.Contains("AddNewOrActivatedMember") = True Then
            ' Stored values other than 0, 1 or 2 leave the default AddNewMember.
            Dim addMemberValue = dtFeature.Rows(0).Item("AddNewOrActivatedMember")
            If addMemberValue = 0 Then
                temp.AddMemberAtFront = AddMemberType.AddNewMember
            ElseIf addMemberValue = 1 Then
                temp.AddMemberAtFront = AddMemberType.ActivateExistMember
            ElseIf addMemberValue = 2 Then
                temp.AddMemberAtFront = AddMemberType.CanNotAddMember
            End If
        End If

        ' For this flag and the ones below, a stored 0 means False and any other number, not just
        ' 1, means True.
        If dtFeature.Columns.Contains("CancelActivateMember") = True Then
            If dtFeature.Rows(0).Item("CancelActivateMember") = 0 Then
                temp.CanCancelActivateMember = False
            Else
                temp.CanCancelActivateMember = True
            End If
        End If

        If dtFeature.Columns.Contains("ReNewMember") = True Then
            If dtFeature.Rows(0).Item("ReNewMember") = 0 Then
                temp.CanReNewMember = False
            Else
                temp.CanReNewMember = True
            End If
        End If

        If dtFeature.Columns.Contains("NoDayCanReNewMember") = True Then
            ' Copied as stored with no range check, so zero or a negative count is kept.
            temp.NoDayCanReNewMember = dtFeature.Rows(0).Item("NoDayCanReNewMember")
        End If

        If dtFeature.Columns.Contains("CanEditMember") = True Then
            If dtFeature.Rows(0).Item("CanEditMember") = 0 Then
                temp.CanEditMember = False
            Else
                temp.CanEditMember = True
            End If
        End If


        If dtFeature.Columns.Contains("AllowEditExpireDate") = True Then
            If dtFeature.Rows(0).Item("AllowEditExpireDate") = 0 Then
                temp.AllowEditMemberExpireDate = False
            Else
                temp.AllowEditMemberExpireDate = True
            End If
        End If

        If dtFeature.Columns.Contains("RetrieveFromHQ_UDD") = True Then
            If dtFeature.Rows(0).Item("RetrieveFromHQ_UDD") = 0 Then
                temp.RetrieveHQ_UDD = False
            Else
                temp.RetrieveHQ_UDD = True
            End If
        End If

        If dtFeature.Columns.Contains("RetrieveFromHQ_HistoryChangeMember") = True Then
            If dtFeature.Rows(0).Item("RetrieveFromHQ_HistoryChangeMember") = 0 Then
                temp.RetrieveHQ_HistoryChange = False
            Else
                temp.RetrieveHQ_HistoryChange = True
            End If
        End If

        Return temp
    End Function

End Class
