''' <summary>
''' Covers the readers that parse delimited setting strings into objects and the merge methods that
''' write them back. The tests check field order, the defaults kept for missing or non-numeric
''' parts, and round trips from merge to parse. Most readers split on "|", some fall back to ",",
''' and flags are mostly set only by 1.
''' </summary>
Public Class SettingStringTests

    <Fact>
    Public Sub ExportMemberSettingReadsEachField()
        ' The fields are export path, comma-separated pay types, voucher path, income type ID and
        ' import path. In "2,x,,5" the non-numeric and empty items are dropped, leaving {2, 5}.
        Dim s = Data_ExportMemberTextFileIndoSetting.NewExportMemberTextFileIndoSetting("C:\exp|2,x,,5|C:\v|7|C:\imp")
        Assert.Equal("C:\exp", s.ExportFilePath)
        Assert.Equal(New Integer() {2, 5}, s.PayTypeForWritePointTextFile)
        Assert.Equal("C:\v", s.BuyVoucher_ExportVoucherFilePath)
        Assert.Equal(7, s.BuyVoucher_OtherIncomeTypeID)
        Assert.Equal("C:\imp", s.UseVoucher_ImportFilePath)
    End Sub

    <Fact>
    Public Sub ExportMemberSettingKeepsDefaultsForMissingOrNonNumericFields()
        ' With only one field, the defaults stay: an empty pay type array and empty paths.
        Dim s = Data_ExportMemberTextFileIndoSetting.NewExportMemberTextFileIndoSetting("C:\exp")
        Assert.Equal("C:\exp", s.ExportFilePath)
        Assert.Empty(s.PayTypeForWritePointTextFile)
        Assert.Equal("", s.BuyVoucher_ExportVoucherFilePath)
        Assert.Equal("", s.UseVoucher_ImportFilePath)
        ' "x" is not a number, so the income type ID stays 0, and with no fifth field the import
        ' path stays empty.
        s = Data_ExportMemberTextFileIndoSetting.NewExportMemberTextFileIndoSetting("a|1|b|x")
        Assert.Equal(0, s.BuyVoucher_OtherIncomeTypeID)
        Assert.Equal("", s.UseVoucher_ImportFilePath)
    End Sub

    <Fact>
    Public Sub ExportMemberMergeFillsObjectAndParsesBack()
        Dim target As New Data_ExportMemberTextFileIndoSetting
        ' The merge writes the values into the target object and also returns them joined with
        ' "|", with the pay types joined by ",".
        Dim text = Data_ExportMemberTextFileIndoSetting.MergeExportFileProperySettingToString("A", {1, 3}, "B", 7, "C", target)
        Assert.Equal("A|1,3|B|7|C", text)
        Assert.Equal(New Integer() {1, 3}, target.PayTypeForWritePointTextFile)
        Assert.Equal(7, target.BuyVoucher_OtherIncomeTypeID)
        ' Parsing the merged text returns the same five values, so merge and parse agree on field
        ' order.
        Dim parsed = Data_ExportMemberTextFileIndoSetting.NewExportMemberTextFileIndoSetting(text)
        Assert.Equal(target.ExportFilePath, parsed.ExportFilePath)
        Assert.Equal(target.PayTypeForWritePointTextFile, parsed.PayTypeForWritePointTextFile)
        Assert.Equal(target.BuyVoucher_ExportVoucherFilePath, parsed.BuyVoucher_ExportVoucherFilePath)
        Assert.Equal(target.BuyVoucher_OtherIncomeTypeID, parsed.BuyVoucher_OtherIncomeTypeID)
        Assert.Equal(target.UseVoucher_ImportFilePath, parsed.UseVoucher_ImportFilePath)
        ' An empty pay type list still keeps the later fields in place.
        Assert.Equal("A||B|0|C", Data_ExportMemberTextFileIndoSetting.MergeExportFileProperySettingToString("A", {}, "B", 0, "C", target))
    End Sub

    <Theory>
    <InlineData("1", False)>
    <InlineData("1|0", False)>
    <InlineData("0", True)>
    <InlineData("", True)>
    <InlineData("abc", True)>
    Public Sub PrintBillReferenceOnlyOneMeansDoNotPrint(text As String, expected As Boolean)
        Assert.Equal(expected, Data_ExportMemberTextFileIndoSetting.IsPrintBillReferenceInReceipt(text))
        Dim merged = Data_ExportMemberTextFileIndoSetting.MergePrintBillReferenceInReceiptSettingToString(expected)
        Assert.Equal(expected, Data_ExportMemberTextFileIndoSetting.IsPrintBillReferenceInReceipt(merged))
    End Sub

    <Fact>
    Public Sub DepositCashSettingReadsFiveFields()
        ' The five fields are amount, lock code, clear-on-close code, current-session flag (true
        ' only for 1) and display code; an amount above 0 turns the feature on.
        Dim d = DepositCashSetting.SetDepositCashSetting("500|1|2|1|3")
        Assert.True(d.HasDepositCashFeature)
        Assert.Equal(500D, d.DepositAmount)
        Assert.Equal(1, d.LockAfterSaleTransaction)
        Assert.Equal(2, d.ClearDepositWhenCloseSession)
        Assert.True(d.CalculateOnlyInCurrentSession)
        Assert.Equal(3, d.DisplayAtScreen)
        ' With no "|" present the text is split on ",", and a fourth field of 2 leaves
        ' CalculateOnlyInCurrentSession false.
        d = DepositCashSetting.SetDepositCashSetting("500,1,2,2")
        Assert.Equal(500D, d.DepositAmount)
        Assert.Equal(2, d.ClearDepositWhenCloseSession)
        Assert.False(d.CalculateOnlyInCurrentSession)
    End Sub

    <Fact>
    Public Sub DepositCashSettingRules()
        ' "|" wins over ",": the second field is "x,1", not a number.
        Dim d = DepositCashSetting.SetDepositCashSetting("300|x,1")
        Assert.Equal(300D, d.DepositAmount)
        Assert.Equal(0, d.LockAfterSaleTransaction)
        ' The feature follows the amount alone.
        d = DepositCashSetting.SetDepositCashSetting("0|1|2|1|0")
        Assert.False(d.HasDepositCashFeature)
        Assert.Equal(1, d.LockAfterSaleTransaction)
        ' A non-numeric amount reads as 0 and so keeps the feature off.
        Assert.False(DepositCashSetting.SetDepositCashSetting("abc|1").HasDepositCashFeature)
        d = DepositCashSetting.SetDepositCashSetting("")
        Assert.False(d.HasDepositCashFeature)
        Assert.Equal(0D, d.DepositAmount)
    End Sub

    <Fact>
    Public Sub EVoucherSettingReadsRetryAndMode()
        ' The first argument 1 turns the feature on; the text holds the retry count and then the
        ' mode, where 1 gives Offline and 2 gives Online.
        Dim e = EVoucherSetting.SetEVoucherPropertySetting(1, "5|1")
        Assert.True(e.HasEVoucherFeature)
        Assert.Equal(5, e.OnlineRetryTime)
        Assert.Equal(EVoucherSetting.ManualEVoucherOnlineMode.Offline, e.OnlineModeForManualEVoucher)
        ' A first argument of 0 keeps the feature off, but the text is still read, here split on
        ' ",".
        e = EVoucherSetting.SetEVoucherPropertySetting(0, "4,2")
        Assert.False(e.HasEVoucherFeature)
        Assert.Equal(4, e.OnlineRetryTime)
        Assert.Equal(EVoucherSetting.ManualEVoucherOnlineMode.Online, e.OnlineModeForManualEVoucher)
        ' Empty text keeps the feature off whatever the value.
        e = EVoucherSetting.SetEVoucherPropertySetting(1, "")
        Assert.False(e.HasEVoucherFeature)
        Assert.Equal(EVoucherSetting.ManualEVoucherOnlineMode.Offline, e.OnlineModeForManualEVoucher)
    End Sub

    <Theory>
    <InlineData("1|0", True, False)>
    <InlineData("2,1", False, True)>
    <InlineData("", False, False)>
    Public Sub PayTypeFormatOnlyOneSetsAFlag(text As String, report As Boolean, session As Boolean)
        ' Field 0 drives DisplayInPaymentNoteReport and field 1 DisplayPaymentNoteInSession, each
        ' true only when it is 1. The index check on the raw text agrees with the parsed object.
        Dim p = PayTypeFormat_Data.SetPaymentFormatProperty(text)
        Assert.Equal(report, p.DisplayInPaymentNoteReport)
        Assert.Equal(session, p.DisplayPaymentNoteInSession)
        Assert.Equal(report, PayTypeFormat_Data.IsSetThisPropertyInPaymentProperty(text, PayTypeFormat_Data.PROPERTY_DISPLAYINPAYMENTNOTEREPORT))
        Assert.Equal(session, PayTypeFormat_Data.IsSetThisPropertyInPaymentProperty(text, PayTypeFormat_Data.PROPERTY_DISPLAYPAYMENTNOTE_INSESSION))
    End Sub

    <Fact>
    Public Sub PayTypePropertyPastTheLastItemIsFalse()
        ' Asking for index 1 of a one-field string returns false instead of failing.
        Assert.False(PayTypeFormat_Data.IsSetThisPropertyInPaymentProperty("1", 1))
        Assert.True(PayTypeFormat_Data.IsSetThisPropertyInPaymentProperty("1", 0))
    End Sub
End Class
