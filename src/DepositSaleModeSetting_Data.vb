''' <summary>
''' Loads deposit sale-mode options from the first row of a settings table: deposit products,
''' deposit days, an end-of-day pickup check, the pickup discount rule and job-order printing. The
''' two product IDs are read directly. Every other column is read in its own Try block, so a missing
''' or unreadable value falls back to a default.
''' </summary>
Public Class DepositSaleModeSetting_Data
    Public DepositProductID As Integer = 0
    Public DepositToProductID As Integer = 0
    Public DefaultSelectDepositDay As Integer = 1
    Public MaxNoDepsitDay As Integer = 30
    Public CheckPickupDepositWhenEndDay As Boolean = False
    Public IsFixDepositDay As Boolean = False

    Public Enum ApplyDiscountWhenPickupType
        No = 0
        CanApply = 1
        OnlyNoDiscountAtDepositAndZeroDeposit = 2
    End Enum

    Public ApplyDiscountPickUp As ApplyDiscountWhenPickupType = ApplyDiscountWhenPickupType.No

    ''' <summary>
    ''' Intended values for PrintDepositDetailInJobOrder; the loader copies the stored number
    ''' without checking it against them.
    ''' </summary>
    Public Const PRINTDETAILINJOBORDER_NO As Integer = 0
    Public Const PRINTDETAILINJOBORDER_YES As Integer = 1
    Public Const PRINTDETAILINJOBORDER_YES_WITHDAY As Integer = 2

    Public PrintDepositDetailInJobOrder As Integer = PRINTDETAILINJOBORDER_NO
    ''' <summary>
    ''' An empty array, not Nothing, when no printer list is configured.
    ''' </summary>
    Public PrinterIDForJobOrder() As String = {}

    Public Shared Function NewDepositSetting(ByVal dtDepositSetting As DataTable) As DepositSaleModeSetting_Data
        Dim depSetting As New DepositSaleModeSetting_Data
        ' With no rows, every field keeps its initializer: product IDs 0, default day 1, maximum
        ' 30 days, both flags off, no pickup discount, no job-order printing.
        If dtDepositSetting.Rows.Count = 0 Then
            Return depSetting
        Else
            ' Not wrapped in Try, so a missing column here throws to the caller instead of
            ' defaulting.
            depSetting.DepositProductID = dtDepositSetting.Rows(0).Item("DepositProductID")
            depSetting.DepositToProductID = dtDepositSetting.Rows(0).Item("DepositToProductID")

            Try
                depSetting.DefaultSelectDepositDay = dtDepositSetting.Rows(0).Item("DefaultSelectDepositDay")
            Catch ex As Exception
                depSetting.DefaultSelectDepositDay = 1
            End Try

            Try
                depSetting.MaxNoDepsitDay = dtDepositSetting.Rows(0).Item("MaxNoDepositDay")
            Catch ex As Exception
                depSetting.MaxNoDepsitDay = 30
            End Try

            Try
                ' Only 1 sets the flag; any other value, or an error while reading, gives False.
                If dtDepositSetting.Rows(0).Item("IsFixDepositDay") = 1 Then
                    depSetting.IsFixDepositDay = True
                Else
                    depSetting.IsFixDepositDay = False
                End If
            Catch ex As Exception
                depSetting.IsFixDepositDay = False
            End Try

            Try
                If dtDepositSetting.Rows(0).Item("CheckPickupDepositWhenEndDay") = 1 Then
                    depSetting.CheckPickupDepositWhenEndDay = True
                Else
                    depSetting.CheckPickupDepositWhenEndDay = False
                End If
            Catch ex As Exception
                depSetting.CheckPickupDepositWhenEndDay = False
            End Try

            Try
                ' Stored codes differ from the enum values: 2 maps to CanApply (1), 3 maps to
                ' OnlyNoDiscountAtDepositAndZeroDeposit (2), and anything else maps to No.
                Dim tempApplyDiscountPickUp = dtDepositSetting.Rows(0).Item("ApplyDiscountAtPickupType")
                If tempApplyDiscountPickUp = 2 Then
                    depSetting.ApplyDiscountPickUp = ApplyDiscountWhenPickupType.CanApply
                ElseIf tempApplyDiscountPickUp = 3 Then
                    depSetting.ApplyDiscountPickUp = ApplyDiscountWhenPickupType.OnlyNoDiscountAtDepositAndZeroDeposit
                Else
                    depSetting.ApplyDiscountPickUp = ApplyDiscountWhenPickupType.No
                End If
            Catch ex As Exception
                depSetting.ApplyDiscountPickUp = ApplyDiscountWhenPickupType.No
            End Try


            Try
                depSetting.PrintDepositDetailInJobOrder = dtDepositSetting.Rows(0).Item("PrintDepositDetailInJobOrder")
            Catch ex As Exception
                depSetting.PrintDepositDetailInJobOrder = PRINTDETAILINJOBORDER_NO
            End Try

            Dim printerIdStr As String
            Try
                ' A null printer list is replaced with "" in the caller's row before reading, so
                ' the table itself is changed.
                If IsDBNull(dtDepositSetting.Rows(0).Item("PrinterIDForJobOrder")) = True Then
                    dtDepositSetting.Rows(0).Item("PrinterIDForJobOrder") = ""
                End If
                printerIdStr = dtDepositSetting.Rows(0).Item("PrinterIDForJobOrder")
            Catch ex As Exception
                printerIdStr = ""
            End Try
            ' Split on commas without trimming: "3,7" gives {"3","7"}, while "3, 7" gives {"3","
            ' 7"}.
            If printerIdStr <> "" Then
                depSetting.PrinterIDForJobOrder = Split(printerIdStr, ",")
            End If
        End If
        Return depSetting
    End Function


End Class
