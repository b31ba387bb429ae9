''' <summary>
''' Feeds one-row DataTables built by OneRow into the settings readers and checks how each column
''' maps to a property. The tests cover which integer codes become flags or enum values, and which
''' defaults remain when a column is missing, null or out of range. Readers given a row index read
''' that row, and an empty table gives defaults wherever it is tried.
''' </summary>
Public Class SettingTableTests

    <Fact>
    Public Sub APIOrderingSaleModeReadsRowAndBlanksNullNames()
        ' DBNull names become empty strings. Column names differ from property names here, and an
        ' auto-submit value of 1 reads true while a require-reference value of 2 reads false.
        Dim dt = OneRow("APISaleType", 3, "APISaleTypeName", DBNull.Value, "ToSaleMode", 2, "SaleModeName", DBNull.Value,
                        "AutoSubmitOrderWhenAddTransaction", 1, "RequireOrderReferenceNoWhenAddOrder", 2)
        Dim s = Data_APIOrderingSaleTypeSetting.NewAPIOrderingSaleModeSetting(dt, 0)
        Assert.Equal(3, s.APISaleType)
        Assert.Equal(2, s.ToSaleMode)
        Assert.Equal("", s.APISaleTypeName)
        Assert.Equal("", s.SaleModeName)
        Assert.True(s.AutoSubmitOrderWhenAddOrder)
        Assert.False(s.RequireOrderRefNoWhenAddOrder)
    End Sub

    <Fact>
    Public Sub MemberActivateRenewRules()
        ' The three rows are group 5 (type 2, count 12), group 6 (type 2, count 0) and group 7
        ' (type 4, count 3); row 0 has a set type and count, so its expire date is locked.
        Dim dt = OneRow("MemberGroupID", 5, "MemberExpireDateType", 2, "NumberOfExpireDate", 12, "IsAtEndOfMonthYear", 1)
        dt.Rows.Add(6, 2, 0, 0)
        dt.Rows.Add(7, 4, 3, 0)
        Dim s = Data_MemberActivateRenewSetting.NewMemberActivateRenewSetting(dt, 0)
        Assert.Equal(5, s.ForMemberGroupID)
        Assert.Equal(2, s.MemberExpireDateType)
        Assert.Equal(12, s.NumberOfExpireDate)
        Assert.Equal(1, s.IsAtEndOfMonthYear)
        Assert.False(s.IsAllowToChangeExpireDate)
        ' A count of 0 forces type 0, which keeps the date changeable.
        s = Data_MemberActivateRenewSetting.NewMemberActivateRenewSetting(dt, 1)
        Assert.Equal(0, s.MemberExpireDateType)
        Assert.True(s.IsAllowToChangeExpireDate)
        ' Only types 1 to 3 lock the date.
        Assert.True(Data_MemberActivateRenewSetting.NewMemberActivateRenewSetting(dt, 2).IsAllowToChangeExpireDate)
        ' Index 3 is past the last row, so the reader returns defaults: group 0 and a changeable
        ' date.
        s = Data_MemberActivateRenewSetting.NewMemberActivateRenewSetting(dt, 3)
        Assert.Equal(0, s.ForMemberGroupID)
        Assert.True(s.IsAllowToChangeExpireDate)
    End Sub

    <Fact>
    Public Sub MemberFrontFeatureReadsFirstRow()
        ' Add code 1 maps to ActivateExistMember. Cancel 2, renew 1, UDD 1 and history 3 all read
        ' true, and the two edit columns at 0 read false.
        Dim dt = OneRow("AddNewOrActivatedMember", 1, "CancelActivateMember", 2, "ReNewMember", 1, "NoDayCanReNewMember", 15,
                        "CanEditMember", 0, "AllowEditExpireDate", 0, "RetrieveFromHQ_UDD", 1, "RetrieveFromHQ_HistoryChangeMember", 3)
        Dim f = Data_MemberFrontFeature.NewMemberFrontFeature(dt)
        Assert.Equal(Data_MemberFrontFeature.AddMemberType.ActivateExistMember, f.AddMemberAtFront)
        Assert.True(f.CanCancelActivateMember)
        Assert.True(f.CanReNewMember)
        Assert.Equal(15, f.NoDayCanReNewMember)
        Assert.False(f.CanEditMember)
        Assert.False(f.AllowEditMemberExpireDate)
        Assert.True(f.RetrieveHQ_UDD)
        Assert.True(f.RetrieveHQ_HistoryChange)
    End Sub

    <Fact>
    Public Sub MemberFrontFeatureDefaultsAndAddMemberValues()
        ' An empty table gives AddNewMember and no cancel, with both edit flags defaulting to
        ' true.
        Dim f = Data_MemberFrontFeature.NewMemberFrontFeature(New DataTable)
        Assert.Equal(Data_MemberFrontFeature.AddMemberType.AddNewMember, f.AddMemberAtFront)
        Assert.False(f.CanCancelActivateMember)
        Assert.True(f.CanEditMember)
        Assert.True(f.AllowEditMemberExpireDate)
        ' Code 2 gives CanNotAddMember, and an unknown code 7 falls back to AddNewMember.
        Assert.Equal(Data_MemberFrontFeature.AddMemberType.CanNotAddMember, Data_MemberFrontFeature.NewMemberFrontFeature(OneRow("AddNewOrActivatedMember", 2)).AddMemberAtFront)
        Assert.Equal(Data_MemberFrontFeature.AddMemberType.AddNewMember, Data_MemberFrontFeature.NewMemberFrontFeature(OneRow("AddNewOrActivatedMember", 7)).AddMemberAtFront)
    End Sub

    <Fact>
    Public Sub DepositSettingReadsFirstRow()
        ' The printer column "3,7" is split on "," into the text array {"3", "7"}, and the pickup
        ' code 2 gives CanApply.
        Dim dt = OneRow("DepositProductID", 11, "DepositToProductID", 12, "DefaultSelectDepositDay", 3, "MaxNoDepositDay", 10,
                        "IsFixDepositDay", 1, "CheckPickupDepositWhenEndDay", 1, "ApplyDiscountAtPickupType", 2,
                        "PrintDepositDetailInJobOrder", DepositSaleModeSetting_Data.PRINTDETAILINJOBORDER_YES_WITHDAY, "PrinterIDForJobOrder", "3,7")
        Dim d = DepositSaleModeSetting_Data.NewDepositSetting(dt)
        Assert.Equal(11, d.DepositProductID)
        Assert.Equal(12, d.DepositToProductID)
        Assert.Equal(3, d.DefaultSelectDepositDay)
        Assert.Equal(10, d.MaxNoDepsitDay)
        Assert.True(d.IsFixDepositDay)
        Assert.True(d.CheckPickupDepositWhenEndDay)
        Assert.Equal(DepositSaleModeSetting_Data.ApplyDiscountWhenPickupType.CanApply, d.ApplyDiscountPickUp)
        Assert.Equal(DepositSaleModeSetting_Data.PRINTDETAILINJOBORDER_YES_WITHDAY, d.PrintDepositDetailInJobOrder)
        Assert.Equal(New String() {"3", "7"}, d.PrinterIDForJobOrder)
    End Sub

    <Theory>
    <InlineData(1, DepositSaleModeSetting_Data.ApplyDiscountWhenPickupType.No)>
    <InlineData(3, DepositSaleModeSetting_Data.ApplyDiscountWhenPickupType.OnlyNoDiscountAtDepositAndZeroDeposit)>
    Public Sub DepositSettingPickupCodeMapsOneLower(stored As Integer, expected As DepositSaleModeSetting_Data.ApplyDiscountWhenPickupType)
        Dim dt = OneRow("DepositProductID", 1, "DepositToProductID", 2, "ApplyDiscountAtPickupType", stored)
        Assert.Equal(expected, DepositSaleModeSetting_Data.NewDepositSetting(dt).ApplyDiscountPickUp)
    End Sub

    <Fact>
    Public Sub DepositSettingKeepsDefaultsForMissingOrNullColumns()
        ' Null or missing columns keep the defaults: 1 default day, 30 maximum days, fixed day
        ' off, PRINTDETAILINJOBORDER_NO and no printers.
        Dim dt = OneRow("DepositProductID", 1, "DepositToProductID", 2, "DefaultSelectDepositDay", DBNull.Value,
                        "IsFixDepositDay", DBNull.Value, "PrinterIDForJobOrder", DBNull.Value)
        Dim d = DepositSaleModeSetting_Data.NewDepositSetting(dt)
        Assert.Equal(1, d.DefaultSelectDepositDay)
        Assert.Equal(30, d.MaxNoDepsitDay)
        Assert.False(d.IsFixDepositDay)
        Assert.Equal(DepositSaleModeSetting_Data.PRINTDETAILINJOBORDER_NO, d.PrintDepositDetailInJobOrder)
        Assert.Empty(d.PrinterIDForJobOrder)
        ' CStr on a DBNull cell would throw, so reading "" shows that the reader writes an empty
        ' string into the null printer cell of the table it is given.
        Assert.Equal("", CStr(dt.Rows(0).Item("PrinterIDForJobOrder")))
        Assert.Equal(0, DepositSaleModeSetting_Data.NewDepositSetting(New DataTable).DepositProductID)
    End Sub

    <Fact>
    Public Sub ExchangeCurrencyConfigFlags()
        ' Each flag is true only for 1; a missing column or a value of 2 reads false.
        Dim c = ExchangeCurrencyConfig_Data.NewConfigFromDataTable(OneRow("PrintExchangeRateInBillDetail", 1, "PrintTotalPriceInReceipt", 1))
        Assert.True(c.PrintExchangeRateInBillDetail)
        Assert.True(c.PrintTotalPriceInReceipt)
        c = ExchangeCurrencyConfig_Data.NewConfigFromDataTable(OneRow("PrintExchangeRateInBillDetail", 1))
        Assert.True(c.PrintExchangeRateInBillDetail)
        Assert.False(c.PrintTotalPriceInReceipt)
        Assert.False(ExchangeCurrencyConfig_Data.NewConfigFromDataTable(OneRow("PrintExchangeRateInBillDetail", 2)).PrintExchangeRateInBillDetail)
        Assert.False(ExchangeCurrencyConfig_Data.NewConfigFromDataTable(OneRow("Other", 1)).PrintExchangeRateInBillDetail)
    End Sub

    <Fact>
    Public Sub PrepaidConfigFlags()
        ' A select value of 2 reads true and a refund value of 0 false;
        ' HasPrepaidCardTopupDetailTable comes from the second argument, not the table.
        Dim p = PrepaidConfig_Data.NewPrepaidConfig(OneRow("SelectTopupReceiptWhenPayment", 2, "RefundFromTopupFeature", 0), False)
        Assert.True(p.SelectTopupReceiptWhenPayment)
        Assert.False(p.RefundFromTopupReceiptFeature)
        Assert.False(p.HasPrepaidCardTopupDetailTable)
        p = PrepaidConfig_Data.NewPrepaidConfig(New DataTable, True)
        Assert.True(p.HasPrepaidCardTopupDetailTable)
        Assert.False(p.SelectTopupReceiptWhenPayment)
        Assert.True(PrepaidConfig_Data.NewPrepaidConfig(OneRow("RefundFromTopupFeature", 1), False).RefundFromTopupReceiptFeature)
    End Sub

    <Theory>
    <InlineData(5, 40, 5, 40)>
    <InlineData(9, 101, 2, 7)>
    <InlineData(-1, -1, 2, 7)>
    Public Sub PrintQRConfigResetsOutOfRangeValues(scale As Integer, version As Integer, expectedScale As Integer, expectedVersion As Integer)
        Dim q = PrintQRConfig_Data.NewQRConfig(OneRow("QRScale_ForQRSize", scale, "QRVersion", version))
        Assert.Equal(expectedScale, q.QRScale)
        Assert.Equal(expectedVersion, q.QRVersion)
    End Sub
End Class
