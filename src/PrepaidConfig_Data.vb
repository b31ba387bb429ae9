''' <summary>
''' Builds prepaid-card options from the first row of a config table, plus a flag saying whether a
''' top-up detail table exists.
''' </summary>
Public Class PrepaidConfig_Data
    Public HasPrepaidCardTopupDetailTable As Boolean = False
    ''' <summary>
    ''' Has no initializer, so it is False unless the loader reads a nonzero value.
    ''' </summary>
    Public RefundFromTopupReceiptFeature As Boolean
    Public SelectTopupReceiptWhenPayment As Boolean = False

    Public Shared Function NewPrepaidConfig(ByVal dtConfig As DataTable, ByVal hasPrepaidCardTopupDetail As Boolean) As PrepaidConfig_Data
        Dim prepaidConfig As PrepaidConfig_Data
        prepaidConfig = New PrepaidConfig_Data
        ' Set from the argument even when the table has no rows.
        prepaidConfig.HasPrepaidCardTopupDetailTable = hasPrepaidCardTopupDetail

        If dtConfig.Rows.Count <> 0 Then
            ' A missing column or a stored 0 gives False, and any other number gives True. The
            ' same rule applies to the RefundFromTopupFeature column below.
            If dtConfig.Columns.Contains("SelectTopupReceiptWhenPayment") = False Then
                prepaidConfig.SelectTopupReceiptWhenPayment = False
            ElseIf dtConfig.Rows(0).Item("SelectTopupReceiptWhenPayment") = 0 Then
                prepaidConfig.SelectTopupReceiptWhenPayment = False
            Else
                prepaidConfig.SelectTopupReceiptWhenPayment = True
            End If

            If dtConfig.Columns.Contains("RefundFromTopupFeature") = False Then
                prepaidConfig.RefundFromTopupReceiptFeature = False
            ElseIf dtConfig.Rows(0).Item("RefundFromTopupFeature") = 0 Then
                prepaidConfig.RefundFromTopupReceiptFeature = False
            Else
                prepaidConfig.RefundFromTopupReceiptFeature = True
            End If


        End If

        Return prepaidConfig
    End Function
End Class
