''' <summary>
''' Defines a single integer constant, 18000, for document template setting.
''' </summary>
Public Class InventoryConfigPermission
    Public Const INV_DOCUMENTTEMPLATESETTING_CONFIG As Integer = 18000 '//ตั้งค่าเอกสารก่อนพิมพ์
End Class
