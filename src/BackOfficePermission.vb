''' <summary>
''' Holds twelve integer constants numbered consecutively from 211 to 222, with no gaps or
''' duplicates, covering front-area, full-tax, calculation-skip, buffet, prepaid and member entries.
''' Each value is a compile-time Const, so changing a number changes it everywhere the constant is
''' read.
''' </summary>
Public Class BackOfficePermission
    Public Const InputOfflineMember_Sysaria As Integer = 211 ' บันทึก Offline Member
    Public Const MergeOrChangePrepaidCard_Front As Integer = 212 '/หน้าลาน - รวม / เปลี่ยนบัตร
    Public Const FrontReport_XReading As Integer = 213 '/หน้าลาน - รายงาน X-Reading
    Public Const FrontReport_ZReading As Integer = 214 '/หน้าลาน - รายงาน Z-Reading
    Public Const IssuePreviousFullTax As Integer = 215
    Public Const EditFullTax As Integer = 216
    Public Const SkipCalculateServicecharge As Integer = 217
    Public Const SkipCalculateMemberDiscount As Integer = 218
    Public Const SkipCalculateExcludeVAT As Integer = 219
    Public Const Buffet_PrintTimeOnlyCanNotEdit As Integer = 220 '// บัฟเฟ่ต์-พิมพ์เวลาอย่างเดียวไม่สามารถแก้ไขได้
    Public Const Prepaid_Refund As Integer = 221
    Public Const Member_CancelActivateMember As Integer = 222
End Class
