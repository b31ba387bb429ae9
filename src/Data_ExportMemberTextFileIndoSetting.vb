' Reads and writes two settings strings. The first is a "|"-separated member export and voucher
' file setting. NewExportMemberTextFileIndoSetting splits it and reads each field by its position
' constant, and fields missing from the end keep their defaults.
' MergeExportFileProperySettingToString builds the same layout in the same order and also stores
' the values on the object it is given. IsPrintBillReferenceInReceipt and
' MergePrintBillReferenceInReceiptSettingToString form the matching pair for a second, receipt
' printing setting.
Option Strict Off
Imports System.Data.SqlClient.SqlParameter

Public Class Data_ExportMemberTextFileIndoSetting
    Public ExportFilePath As String = ""
    ''' <summary>
    ''' Starts as an empty array rather than Nothing, so ReDim Preserve can grow it from length 0
    ''' and readers get an empty list when no pay types are given.
    ''' </summary>
    Public PayTypeForWritePointTextFile() As Integer = New Integer() {}
    Public BuyVoucher_ExportVoucherFilePath As String = ""
    Public BuyVoucher_OtherIncomeTypeID As Integer
    Public UseVoucher_ImportFilePath As String = ""

    ''' <summary>
    ''' Field positions within the "|"-separated string. Both the parser and the merge function
    ''' depend on this order, so any change must be made in both.
    ''' </summary>
    Private Const POS_EXPORTFILEPATH As Integer = 0
    Private Const POS_PAYTYPEFORWRITEPOINTFILE As Integer = 1
    Private Const POS_VOUCHER_EXPORTVOUCHERFILEPATH As Integer = 2
    Private Const POS_VOUCHER_OTHERINCOMETYPEID As Integer = 3
    Private Const POS_USEVOUCHER_IMPORTFILEPATH As Integer = 4


    Public Const MEMBERTEXTFILE_FENMENIX As Integer = 1
    Public Const MEMBERTEXTFILE_JALMENO As Integer = 2


    ''' <summary>
    ''' Example: "P|1,x,3|V|5" gives ExportFilePath "P" and pay types {1, 3}. It also gives voucher
    ''' path "V" and income ID 5, while UseVoucher_ImportFilePath stays "". A string with no "|"
    ''' sets only ExportFilePath.
    ''' </summary>
    Public Shared Function NewExportMemberTextFileIndoSetting(ByVal exportTextFileProperty As String) As Data_ExportMemberTextFileIndoSetting
        Dim newExportMemberIndoSetting As New Data_ExportMemberTextFileIndoSetting

        Dim ExportTextExportFileItem As String() = Split(exportTextFileProperty, "|")


        newExportMemberIndoSetting.ExportFilePath = ExportTextExportFileItem(POS_EXPORTFILEPATH)
        ' Each later field is read only when the split produced enough items, so shorter strings
        ' are accepted.
        If ExportTextExportFileItem.Length > POS_PAYTYPEFORWRITEPOINTFILE Then
            Dim ExportTextExportPayTypeItem As String() = Split(ExportTextExportFileItem(POS_PAYTYPEFORWRITEPOINTFILE), ",")
            For i = 0 To ExportTextExportPayTypeItem.Length - 1
                If IsNumeric(ExportTextExportPayTypeItem(i)) Then

                    ' Grows the array by one slot for each numeric item. Non-numeric items are
                    ' skipped, so the kept values stay in order with no gaps.
                    ReDim Preserve newExportMemberIndoSetting.PayTypeForWritePointTextFile(newExportMemberIndoSetting.PayTypeForWritePointTextFile.Length)
                    ' Stores a string into an Integer slot, which relies on Option Strict Off for
                    ' the implicit conversion.
                    newExportMemberIndoSetting.PayTypeForWritePointTextFile(newExportMemberIndoSetting.PayTypeForWritePointTextFile.Length - 1) = ExportTextExportPayTypeItem(i)
                End If
            Next
        End If

        If ExportTextExportFileItem.Length > POS_VOUCHER_EXPORTVOUCHERFILEPATH Then
            newExportMemberIndoSetting.BuyVoucher_ExportVoucherFilePath = ExportTextExportFileItem(POS_VOUCHER_EXPORTVOUCHERFILEPATH)
        End If
        If ExportTextExportFileItem.Length > POS_VOUCHER_OTHERINCOMETYPEID Then
            ' A non-numeric income type ID leaves the field at 0.
            If IsNumeric(ExportTextExportFileItem(POS_VOUCHER_OTHERINCOMETYPEID)) Then
                newExportMemberIndoSetting.BuyVoucher_OtherIncomeTypeID = ExportTextExportFileItem(POS_VOUCHER_OTHERINCOMETYPEID)
            End If
        End If

        If ExportTextExportFileItem.Length > POS_USEVOUCHER_IMPORTFILEPATH Then
            newExportMemberIndoSetting.UseVoucher_ImportFilePath = ExportTextExportFileItem(POS_USEVOUCHER_IMPORTFILEPATH)
        End If


        Return newExportMemberIndoSetting
    End Function

    ''' <summary>
    ''' Example: "P", {1, 3}, "V", 5, "I" gives "P|1,3|V|5|I". An empty pay type array gives
    ''' "P||V|5|I", which parses back to an empty list. exportFileData must point to an object,
    ''' because its fields are set here.
    ''' </summary>
    Public Shared Function MergeExportFileProperySettingToString(ByVal exportFilePath As String, ByVal payTypeForVoucherFile() As Integer, ByVal buyVoucherFilePath As String, ByVal otherIncomeForVoucherID As Integer, ByVal useVoucherImportFile As String, ByRef exportFileData As Data_ExportMemberTextFileIndoSetting) As String
        Dim result As String = ""

        'Set Path 
        result = exportFilePath
        exportFileData.ExportFilePath = exportFilePath

        'Set PayType
        Dim i As Integer
        Dim tempPayTypeString As String = ""
        For i = 0 To payTypeForVoucherFile.Length - 1
            tempPayTypeString &= payTypeForVoucherFile(i) & ","
        Next
        ' Drops the trailing comma added by the loop. The check skips this when the array was
        ' empty.
        If tempPayTypeString <> "" Then
            tempPayTypeString = Mid(tempPayTypeString, 1, Len(tempPayTypeString) - 1)
        End If
        result &= "|" & tempPayTypeString
        ' Assigns the caller's array itself, so the object and the caller share it.
        exportFileData.PayTypeForWritePointTextFile = payTypeForVoucherFile

        result &= "|" & buyVoucherFilePath
        exportFileData.BuyVoucher_ExportVoucherFilePath = buyVoucherFilePath
        result &= "|" & CStr(otherIncomeForVoucherID)
        exportFileData.BuyVoucher_OtherIncomeTypeID = otherIncomeForVoucherID

        result &= "|" & useVoucherImportFile
        exportFileData.UseVoucher_ImportFilePath = useVoucherImportFile

        Return result
    End Function


    ''' <summary>
    ''' Only a first field that is numeric and equal to 1 returns False. For example, "1|..." gives
    ''' False, while "0", "abc" or "" give True.
    ''' </summary>
    Public Shared Function IsPrintBillReferenceInReceipt(ByVal printReceiptReferenceNoTextValue As String) As Boolean
        Dim isPrintFromReceiptNo As Integer

        IsPrintBillReferenceInReceipt = True

        Dim printGroupItem() As String = Split(printReceiptReferenceNoTextValue, "|")
        If printGroupItem.Length > 0 Then
            If IsNumeric(printGroupItem(0)) = True Then
                isPrintFromReceiptNo = CInt(printGroupItem(0))
            Else
                isPrintFromReceiptNo = 0
            End If

            If isPrintFromReceiptNo = 1 Then
                IsPrintBillReferenceInReceipt = False
            End If
        End If

    End Function


    ''' <summary>
    ''' The inverse of IsPrintBillReferenceInReceipt: True gives "0" and False gives "1", so a
    ''' merged value parses back to the same Boolean.
    ''' </summary>
    Public Shared Function MergePrintBillReferenceInReceiptSettingToString(ByVal isPrintBillReferenceInReceipt As Boolean) As String
        Dim result As String = ""
        If isPrintBillReferenceInReceipt = True Then
            result = "0"
        Else
            result = "1"
        End If
        Return result
    End Function

End Class
