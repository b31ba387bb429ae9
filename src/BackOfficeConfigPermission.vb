''' <summary>
''' Codes for back-office configuration screens and links to other systems. No value here repeats
''' one in the other permission classes, so each number names one permission.
''' </summary>
Public Class BackOfficeConfigPermission
    ''' <summary>
    ''' Group codes use small numbers, kept apart from the item codes from 16000 up.
    ''' </summary>
    Public Const PERMISSIONGROUP_LINKTOOTHERSYSTEM As Integer = 32 '//เชื่อมต่อระบบอื่นๆ
    Public Const PERMISSIONGROUP_BUZZEBEEREPORT As Integer = 33 '//รายงาน Buzzebee
    Public Const PERMISSIONGROUP_PREPAIDREPORT As Integer = 34 '//รายงาน Prepaid
    Public Const PRODUCTCOSTGROUPSETTING As Integer = 530 '//ตั้งค่ากลุ่มต้นทุนสินค้า
    Public Const SYSARIA_QRSURVEY As Integer = 16000 '/สแกน QR แบบสอบถาม
    Public Const INVENTORY_DEPARTMENT As Integer = 16001 '//กำหนดรหัสแผนก
    Public Const QUEUETRANSACTIONCONFIG As Integer = 22001 '//ตั้งค่าเงื่อนไขลำดับใบสั่งอาหาร
    Public Const MATERIAL_MINIMUMSTOCKGROUP As Integer = 22002 '//ตั่งค่าสินค้าขั้นต่ำ
    Public Const MATERIAL_MINIMUMSTOCKTABLE As Integer = 22003 '//แจ้งเตือนการชำรุดสินค้าขั้นต่ำ
    Public Const DELIVERYFORM_JOBORDER_SETTING As Integer = 22004 '//ตั่งค่าแผนก Job Order
    Public Const LINKTOOTHERSYSTEM_BUZZEBEE As Integer = 22005 '//เชื่อมต่อระบบ Buzzebee
    Public Const LINKTOOTHERSYSTEM_VALUEDESIGN As Integer = 22006 ' // EVC Link
    Public Const LINKTOOTHERSYSTEM_SETFEATURE As Integer = 22007 '//เชื่อมต่อระบบอื่นๆ
    Public Const LINKTOOTHERSYSTEM_BUZZEBEE_VOIDMANUAL As Integer = 22008 '//VoidทำLoinManual
    Public Const LINKTOOTHERSYSTEM_INETLOGA As Integer = 22009 '//เชื่อมต่อระบบ INETLOGA
    Public Const MEMBER_SETFRONTFEATURE As Integer = 22010 '//หน้าบ้าน
    Public Const PROMOTIONPACKAGE_SETUP As Integer = 22011 ' //PROMOTION PACKAGE CONFIST
End Class
