''' <summary>
''' Codes for reports and report options. The 700 block runs to 724, and 719 is not assigned in it.
''' </summary>
Public Class BackOfficeReportPermission
    Public Const SALEREPORT_MEALCODE As Integer = 700
    Public Const CASHINOUT_REPORT As Integer = 701
    Public Const MEMBERDISCOUNT_REPORT As Integer = 702
    Public Const STAFFDISCOUNT_REPORT As Integer = 703
    Public Const SESSION_CONSOLIDATE As Integer = 704
    Public Const SALEREPORT_HOURGROUP As Integer = 705 'ฟิวเตอร์ตามช่วงเวลาจาก Slot เวลา
    Public Const DORO_PRICESHIFT As Integer = 706 '//กำหนดราคาสวิต
    Public Const MANUAL_OPENCASHDRAWER As Integer = 707 '//เปิดลิ้นชัก
    Public Const SALEREPORT_FIELTERBYSALEMODE As Integer = 708
    Public Const MEMBER_SALEBYPRODUCT_REPORT As Integer = 709
    Public Const MEMBER_REDEEMPRODUCT As Integer = 710
    Public Const PREPAIDMANAGEMANT As Integer = 711
    Public Const RECEIPTPROCESSTIME_REPORT As Integer = 712
    Public Const SALEBYPRODUCTGROUP_URBAN_REPORT As Integer = 713
    Public Const SUMMARYSALEREPORT_PASTE_REPORT As Integer = 714 '// รายงานสรุปยอดขาย
    Public Const SUMMARYSALEREPORT_CYTEREN_REPORT As Integer = 715 '//รายงานสรุปยอดขาย
    Public Const BUZZEBEE_REPORT_REDEEM As Integer = 716 '//รายงาน Redeem
    Public Const BUZZEBEE_REPORT_SALE As Integer = 717 '//รายงาน Transsale
    Public Const VALUEDESIGN_REPORT_LOG As Integer = 718 '//รายงาน VALUEDESIGN
    Public Const PRODUCTDETAILINFLEXIBLESET_REPORT As Integer = 720 ' //รายงานแสดงรายละเอียดสินค้าค่าอาหาร
    Public Const OCANDISCOUNTREPORT_GAYSORN_REPORT As Integer = 721
    Public Const PREPAIDCARD_REFUND_REPORT As Integer = 722 ' ///Prepaid Refund Report
    Public Const REPORT_MEMBERUSEINONEDAY As Integer = 723 ' // รายงานการใช้สิทธิลูกค้าสมาชิก ในหนึ่งวันและเบอร์เดียวกัน
    Public Const REPORT_MEMBER_HISTORYOFCHANGEMEMBERCODE As Integer = 724 ' // รายงานประวัติการเปลี่ยน แปลง ลงทะเบียนสมาชิก

    ''' <summary>
    ''' Codes from 30100 form a separate block for PTTREPORT and TELROMEX items. 30101 is not
    ''' assigned in this block.
    ''' </summary>
    Public Const PTTREPORT_VoidQRReport As Integer = 30100 ' //VoidQR
    Public Const PTTREPORT_PaymentByEWallet As Integer = 30102
    Public Const PTTREPORT_TELROMEXUsagePromotion As Integer = 30103
    Public Const TELROMEX_MappingSAPReconAccount As Integer = 30104 '//เชื่อมเลขบัญชี SAP Recon สำหรับ คิว E-Money

    ''' <summary>
    ''' GreyHoundReport codes start another block at 30200, apart from the 301xx block above.
    ''' </summary>
    Public Const GreyHoundReport_SaleReportByProductForMarketing As Integer = 30200 ' // รายงานยอดขายแยกตามสินค้า รับสิทธิ์ลูกค้าสมาชิกการตลาด

End Class
