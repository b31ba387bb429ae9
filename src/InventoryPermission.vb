''' <summary>
''' Exposes shared integer constants, grouped by region, that other code references as codes.
''' </summary>
Public Class InventoryPermission


#Region "Menu and authorization role"

    Public Const INV_PREFINISH_STOCKREPORT = 15200 ' Finish goods stock report

#End Region

#Region "Document"

    Public Const INV_DOCUMENTTEMPLATESETTING_CONFIG = 18000

#End Region
End Class
