''' <summary>
''' Maps one row of an API-ordering sale-type DataTable onto a settings object: the API sale type,
''' the sale mode it maps to, both display names, and two flags for adding an order.
''' </summary>
Public Class Data_APIOrderingSaleTypeSetting
    Public APISaleType As Integer
    Public APISaleTypeName As String
    Public ToSaleMode As Integer
    Public SaleModeName As String
    Public AutoSubmitOrderWhenAddOrder As Boolean
    Public RequireOrderRefNoWhenAddOrder As Boolean

    Public Shared Function NewAPIOrderingSaleModeSetting(ByVal dtAPIOrderingSaleMode As DataTable, ByVal indexInDataTable As Integer) As Data_APIOrderingSaleTypeSetting
        Dim apiOrdering As New Data_APIOrderingSaleTypeSetting
        ' Null name columns are overwritten with "" in the caller's own row, so the table is
        ' changed. Without this, converting DBNull into a String field would throw. APISaleType
        ' and ToSaleMode get no such guard.
        If IsDBNull(dtAPIOrderingSaleMode.Rows(indexInDataTable).Item("SaleModeName")) = True Then
            dtAPIOrderingSaleMode.Rows(indexInDataTable).Item("SaleModeName") = ""
        End If
        If IsDBNull(dtAPIOrderingSaleMode.Rows(indexInDataTable).Item("APISaleTypeName")) = True Then
            dtAPIOrderingSaleMode.Rows(indexInDataTable).Item("APISaleTypeName") = ""
        End If

        apiOrdering.APISaleType = dtAPIOrderingSaleMode.Rows(indexInDataTable).Item("APISaleType")
        apiOrdering.APISaleTypeName = dtAPIOrderingSaleMode.Rows(indexInDataTable).Item("APISaleTypeName")
        apiOrdering.SaleModeName = dtAPIOrderingSaleMode.Rows(indexInDataTable).Item("SaleModeName")
        apiOrdering.ToSaleMode = dtAPIOrderingSaleMode.Rows(indexInDataTable).Item("ToSaleMode")

        ' Only a stored 1 sets a flag; 0, 2 or any other number gives False. The column read here
        ' is AutoSubmitOrderWhenAddTransaction, not ...AddOrder.
        If dtAPIOrderingSaleMode.Rows(indexInDataTable).Item("AutoSubmitOrderWhenAddTransaction") = 1 Then
            apiOrdering.AutoSubmitOrderWhenAddOrder = True
        Else
            apiOrdering.AutoSubmitOrderWhenAddOrder = False
        End If

        If dtAPIOrderingSaleMode.Rows(indexInDataTable).Item("RequireOrderReferenceNoWhenAddOrder") = 1 Then
            apiOrdering.RequireOrderRefNoWhenAddOrder = True
        Else
            apiOrdering.RequireOrderRefNoWhenAddOrder = False
        End If

        Return apiOrdering
    End Function
End Class
