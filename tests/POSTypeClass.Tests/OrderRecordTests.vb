''' <summary>
''' Exercises the order-side record types by building them through their factories or list-update
''' methods and asserting where each value lands. It covers merges into lists keyed by product ID or
''' charge code, flags set by a single value, overloads that fill defaults, and audit setters
''' applied after construction. The Reserve helper is shared by two tests, and the delivery test
''' changes a shared default that it must restore.
''' </summary>
Public Class OrderRecordTests

    <Fact>
    Public Sub ProcessedOrderCountAddsToFirstMatchOrAppends()
        ' The table object only supplies the list; the update method works on whatever list is
        ' passed to it.
        Dim table As New Data_TableBarCodeAndTransactionOrderDetail
        table.NumberProcessForOrderList.Add(Data_NoProcessForProduct.NewNoProcessForProduct(7, 2, 5))
        table.NumberProcessForOrderList.Add(Data_NoProcessForProduct.NewNoProcessForProduct(7, 1, 1))
        ' Product 7 appears twice, and only the first entry gains the 3 (2 + 3 = 5). Its maximum
        ' stays 5 rather than taking the 9 passed, and the second entry for product 7 keeps 1.
        Data_NoProcessForProduct.UpdateNoProcessForProductInList(table.NumberProcessForOrderList, 7, 3, 9)
        Assert.Equal(5, table.NumberProcessForOrderList(0).iCurrentNoProcessOrder)
        Assert.Equal(5, table.NumberProcessForOrderList(0).iMaximumNoProcessOrder)
        Assert.Equal(1, table.NumberProcessForOrderList(1).iCurrentNoProcessOrder)
        ' Product 8 has no entry yet, so a new one is appended holding the passed count 1 and
        ' maximum 4 unchanged.
        Data_NoProcessForProduct.UpdateNoProcessForProductInList(table.NumberProcessForOrderList, 8, 1, 4)
        Assert.Equal(3, table.NumberProcessForOrderList.Count)
        Dim added = table.NumberProcessForOrderList(2)
        Assert.Equal({8, 1, 4}, {added.iProductID, added.iCurrentNoProcessOrder, added.iMaximumNoProcessOrder})
    End Sub

    <Fact>
    Public Sub PMSTotalsAddUpPerCode()
        Dim list As New List(Of Data_PMSProductChargeType)
        ' A code already in the list has its amounts summed field by field. For FOD that gives 100
        ' + 50 = 150 base, 10 + 5 = 15 service charge, 7 + 3 = 10 tax, 1 + 1 = 2 other tax and 2 +
        ' 4 = 6 items. BEV is a new code and is appended second.
        Data_PMSProductChargeType.UpdatePMSProductChargeTypeInList(list, "FOD", 100D, 10D, 7D, 1D, 2)
        Data_PMSProductChargeType.UpdatePMSProductChargeTypeInList(list, "FOD", 50D, 5D, 3D, 1D, 4)
        Data_PMSProductChargeType.UpdatePMSProductChargeTypeInList(list, "BEV", 20D, 0D, 1D, 0D, 1)
        Assert.Equal(2, list.Count)
        Assert.Equal({150D, 15D, 10D, 2D}, {list(0).fBaseAmount, list(0).fServicecharge, list(0).fTaxAmount, list(0).fOtherTax})
        Assert.Equal(6, list(0).iItemAmount)
        Assert.Equal("BEV", list(1).szPMSChargeTypeCode)
        Assert.Equal(20D, list(1).fBaseAmount)
    End Sub

    <Fact>
    Public Sub PromotionConvertToBonusProductSearchesTheIDs()
        Dim c As New ConvertNPromotionToBonusProduct_Data
        ' With no IDs assigned the check returns false instead of failing; once {3, 8} is
        ' assigned, only members of that array match.
        Assert.False(c.IsThisPromotionConvertToBonusProduct(3))
        c.ConvertNPromotionID = {3, 8}
        Assert.True(c.IsThisPromotionConvertToBonusProduct(8))
        Assert.False(c.IsThisPromotionConvertToBonusProduct(5))
    End Sub

    <Fact>
    Public Sub SplitTransactionCreatesListsAndDetails()
        ' The arguments fill the original IDs, split IDs, split number, sale date and customer
        ' count. The factory also creates the summary and discount objects and lists ready to take
        ' items, while the receipt number stays Nothing.
        Dim s = Data_SplitTransactionDetail.NewSplitTransactionData(100, 1, 200, 2, 1, #2026-12-01#, 4)
        Assert.Equal({100, 1, 200, 2, 1, 4}, {s.OriginalTransactionID, s.OriginalComputerID, s.SplitTransactionID, s.SplitComputerID, s.SplitNo, s.NoOfCustomer})
        Assert.Equal(#2026-12-01#, s.TransactionSaleDate)
        Assert.NotNull(s.SplitTransactionPriceSummary)
        Assert.NotNull(s.SplitTransactionDiscountDetail)
        s.SplitOrderDetailList.Add(New Data_OrderDetail)
        s.SplitPaymentList.Add(New PaymentDetail_Data)
        Assert.Single(s.SplitOrderDetailList)
        Assert.Single(s.SplitPaymentList)
        Assert.Null(s.SplitReceiptNo)
    End Sub

    ''' <summary>
    ''' Only the two link IDs vary, because together they decide HasPreOrder; the fixed arguments
    ''' let the tests check where each one is stored.
    ''' </summary>
    Private Shared Function Reserve(linkTransID As Integer, linkComID As Integer) As Data_ReserveDetail
        Return Data_ReserveDetail.NewReserveDetail(1, 2, #2026-12-24#, #2026-12-24 19:00#, 3, "Dinner", 4, "Ann", "Lee", "window", "0123", 1, 5, "T5", 6, linkTransID, linkComID, 800D, 200D)
    End Function

    <Fact>
    Public Sub ReservationKeepsItsValuesAndResetsTheAudit()
        Dim r = Reserve(15, 2)
        Assert.Equal(#2026-12-24 19:00#, r.ReserveTime)
        Assert.Equal(3, r.ReserveTimeTableID)
        Assert.Equal({1, 5, 6}, {r.ReserveStatus, r.TableID, r.NoOfCustomer})
        Assert.Equal({"Dinner", "Ann", "window", "0123", "T5"}, {r.ReserveTimeTableName, r.ReserveFirstName, r.ReserveNote, r.ReserveTelephone, r.TableName})
        Assert.Equal({800D, 200D}, {r.PreOrderTotalPrice, r.PreOrderDeposit})
        Assert.True(r.HasPreOrder)
        ' Before any setter runs, the insert time is Date.MinValue and the update staff code and
        ' cancel reason are empty strings, not Nothing.
        Assert.Equal(Date.MinValue, r.InsertDateTime)
        Assert.Equal("", r.UpdateStaffCode)
        Assert.Equal("", r.CancelReason)
        ' Each setter fills only its own group of time, staff ID, code and names, so calling all
        ' three leaves the insert, update and cancel details side by side.
        Data_ReserveDetail.SetInputStaffDetail(r, #2026-12-01#, 9, "S9", "Bo", "Ng")
        Data_ReserveDetail.SetUpdateStaffDetail(r, #2026-12-02#, 10, "S10", "Cy", "Ho")
        Data_ReserveDetail.SetCancelStaffDetail(r, #2026-12-03#, 11, "S11", "Di", "Lu", "no show")
        Assert.Equal({9, 10, 11}, {r.InsertStaffID, r.UpdateStaffID, r.CancelStaffID})
        Assert.Equal({#2026-12-01#, #2026-12-02#, #2026-12-03#}, {r.InsertDateTime, r.UpdateDateTime, r.CancelDateTime})
        Assert.Equal({"S9", "Cy", "Lu", "no show"}, {r.InsertStaffCode, r.UpdateStaffFirstName, r.CancelStaffLastName, r.CancelReason})
    End Sub

    <Theory>
    <InlineData(15, 0)>
    <InlineData(0, 2)>
    Public Sub ReservationHasPreOrderOnlyWhenBothLinksAreSet(linkTransID As Integer, linkComID As Integer)
        Assert.False(Reserve(linkTransID, linkComID).HasPreOrder)
    End Sub

    <Fact>
    Public Sub ShortTableDataFillsTheTwoValuesItLacks()
        ' This overload takes no computer name or unsubmitted order count, and they come out as an
        ' empty string and 0.
        Dim t = Data_TableDetail.NewTableData(1, 2, TableStatus.Occupied, "T1", 4, "Ann", 5, 3, 2, True, 1, #2026-12-01#, False, "", 10, 11, #2026-12-01 18:00#, #2026-12-01 20:00#, #2026-12-01 19:30#, 1, 0, 12, True, False)
        Assert.Equal("", t.szCurrentAccessComputerName)
        Assert.Equal(0, t.iNoUnSubmitOrder)
        Assert.Equal({10, 11, 12}, {t.iTransactionID, t.iComputerID, t.iCurrentAccessComputer})
        Assert.Equal({3, 2}, {t.iNoOfCustomer, t.iNoOfCustomerWhenOpen})
        Assert.Equal(TableStatus.Occupied, t.TableStatus)
        Assert.True(t.bIsDummy)
        Assert.False(t.bIsSplitTransaction)
    End Sub

    <Fact>
    Public Sub CommentsKeepDepartmentAsTextAndOnlyOneSetsTheFlag()
        ' Department ID 12 is kept as the text "12", and the last argument sets
        ' bRequireAddAmountForProduct only when it is 1.
        Dim c = Data_CommentProduct.NewCommentProduct(1, 12, "C1", "No ice", 0, 5D, 1)
        Assert.Equal("12", c.iCommentDeptID)
        Assert.True(c.bRequireAddAmountForProduct)
        Assert.False(Data_CommentProduct.NewCommentProduct(1, 12, "C1", "No ice", 0, 5D, 2).bRequireAddAmountForProduct)
        ' Order comments follow the same rule on their last argument: 1 sets the flag and -1
        ' leaves it false.
        Dim o = Data_CommentForOrder.NewCommentForOrderProduct(1, "No ice", 2D, 5D, 0, 3, 4, 1)
        Assert.True(o.bRequireAddAmountForProduct)
        Assert.Equal({3, 4}, {o.iCommentOrderStatus, o.iCommentPrintStatus})
        Assert.False(Data_CommentForOrder.NewCommentForOrderProduct(1, "No ice", 2D, 5D, 0, 3, 4, -1).bRequireAddAmountForProduct)
    End Sub

    <Fact>
    Public Sub HoldOverloadsPassTheirDefaults()
        ' The shortest overload leaves the reference number empty, both deposit amounts 0, the
        ' reserve time at Date.MinValue, the deposit flag false, and the additional type and API
        ' status 0.
        Dim h = Data_HoldTransaction.NewHoldTransactionData(1, 2, "Ann", "Q1", 3, 4, 5, #2026-12-01 12:00#, 6D, 7D, "POS1")
        Assert.Equal({1, 2, 3, 4, 5}, {h.iTransactionID, h.iComputerID, h.iNoOfCustomer, h.iMemberID, h.iTransactionStatus})
        Assert.Equal({"Ann", "Q1", "", "POS1"}, {h.szCustomerName, h.szQueueName, h.szReferenceNo, h.szFromComputerName})
        Assert.Equal({6D, 7D, 0D, 0D}, {h.fTotalAmount, h.fTotalSalePrice, h.fDeposit_TotalPrice, h.fDepositPrice})
        Assert.Equal(Date.MinValue, h.dReserveDateTime)
        Assert.False(h.bIsTransactionFromDeposit)
        Assert.Equal({0, 0}, {h.transactionAdditionalType, h.OrderAPIStatus})
        ' Adding the deposit flag and two amounts fills only those three fields; the reference
        ' number stays empty.
        h = Data_HoldTransaction.NewHoldTransactionData(1, 2, "Ann", "Q1", 3, 4, 5, #2026-12-01 12:00#, 6D, 7D, "POS1", True, 8D, 9D)
        Assert.True(h.bIsTransactionFromDeposit)
        Assert.Equal({8D, 9D}, {h.fDeposit_TotalPrice, h.fDepositPrice})
        Assert.Equal("", h.szReferenceNo)
        ' The longest overload takes the reference number after the queue name and the reserve
        ' time after the order time, and ends with the additional type and API status.
        h = Data_HoldTransaction.NewHoldTransactionData(1, 2, "Ann", "Q1", "R1", 3, 4, 5, #2026-12-01 12:00#, #2026-12-02 12:00#, 6D, 7D, "POS1", True, 8D, 9D, 10, 11)
        Assert.Equal("R1", h.szReferenceNo)
        Assert.Equal(#2026-12-02 12:00#, h.dReserveDateTime)
        Assert.Equal({3, 10, 11}, {h.iNoOfCustomer, h.transactionAdditionalType, h.OrderAPIStatus})
    End Sub

    <Fact>
    Public Sub ShortDeliveryReadsDefaultQuoteTimeAtEachCall()
        ' The lambda calls the short overload afresh each time, so each record reads the shared
        ' default as it stands at that call.
        Dim make = Function() Data_DeliveryTransaction.NewDeliveryTransactionData(1, 2, "Ann", "Q1", 3, "M3", "Ann", "Lee", "1 Road", "Flat 2", "Town", 4, "Province", "10100", "ring", "021", "081", 5, #2026-12-01 12:00#, 6D, 7D, "POS1")
        ' DEFAULT_QUOTETIME is shared state, so it is saved here and restored in Finally, even if
        ' an assert fails, to keep other tests unaffected.
        Dim saved = Data_DeliveryTransaction.DEFAULT_QUOTETIME
        Try
            Data_DeliveryTransaction.DEFAULT_QUOTETIME = 25
            Dim d = make()
            Assert.Equal(25, d.iQuoteTime)
            Data_DeliveryTransaction.DEFAULT_QUOTETIME = 40
            Assert.Equal(40, make().iQuoteTime)
            ' The earlier record still holds 25 after the default changes to 40, so the value is
            ' copied into each record when it is built.
            Assert.Equal(25, d.iQuoteTime)
            ' Customer, dispatcher and source IDs default to 0, and the address name, area,
            ' district and dispatcher code to empty strings.
            Assert.Equal({0, 3, 4, 5, 0, 0}, {d.iCustomerID, d.iMemberID, d.iProvinceID, d.iDeliveryStatus, d.iDispatcherID, d.iSourceID})
            Assert.Equal({"M3", "1 Road", "Flat 2", "", "", "", "Town", "10100", "ring", "021", "081", ""},
                         {d.szMemberCode, d.szAddress1, d.szAddress2, d.szAddressName, d.szAddressArea, d.szDistrict, d.szCity, d.szZipCode, d.szDeliveryNote, d.szTelephoneNumber, d.szMobileNumber, d.szDispatcherCode})
            Assert.Equal({Date.MinValue, Date.MinValue, Date.MinValue}, {d.dDispatchTime, d.dToCustomerTime, d.dCompleteTime})
            Assert.Equal({6D, 7D}, {d.fTotalAmount, d.fTotalSalePrice})
        Finally
            Data_DeliveryTransaction.DEFAULT_QUOTETIME = saved
        End Try
    End Sub

    <Theory>
    <InlineData(2, True)>
    <InlineData(0, False)>
    Public Sub ShortOrderAndProcessLineUsesOneNameEverywhere(hasServiceCharge As Integer, expected As Boolean)
        ' The one product name fills all five name fields, and hasServiceCharge is an integer: 2
        ' gives true and 0 gives false.
        Dim o = Data_OrderAndProcessDetail.NewOrderAndProcessDetailData(1, 2, 3, 4, 5, "LT", "Latte", 2D, 90D, 45D, 50D, 1, 0, 0, hasServiceCharge, 2,
                                                                        #2026-12-01 10:00#, #2026-12-01 10:05#, #2026-12-01 10:01#, #2026-12-01 10:02#, "10:00", "10:05", "10:01", "10:02")
        Assert.Equal({"Latte", "Latte", "Latte", "Latte", "Latte"}, {o.szProductName, o.szProductDisplayScreenName, o.szProductName1, o.szProductName2, o.szProductName3})
        Assert.Equal(expected, o.bHasServiceCharge)
        Assert.Equal({2D, 90D, 45D, 50D}, {o.fAmount, o.fTotalPrice, o.fPricePerUnit, o.fRetailPricePerUnit})
        Assert.Equal({"10:00", "10:05", "10:01", "10:02"}, {o.szSubmitDateTime, o.szFinishDateTime, o.szPrintOrder_InsertDate, o.szPrintOrder_PrintDateTime})
        ' The print time is kept both as the passed text and as a Date.
        Assert.Equal(#2026-12-01 10:02#, o.dPrintOrder_PrintDateTime)
    End Sub

    <Fact>
    Public Sub RedirectPrinterStoresShopAsLevelAndPrinterAsText()
        ' The first argument is stored as the product level and the from-printer ID as the text
        ' "5", while the to-printer ID compares equal to decimal 9.
        Dim r = Data_RedirectPrinterTo.NewRedirectPrinter(3, 1, 5, 9, "Bar", #2026-12-01#, 7, "S7", "Ann", "Lee")
        Assert.Equal(3, r.iProductLevelID)
        Assert.Equal("5", r.iFromPrinterID)
        Assert.Equal(9D, r.iToPrinterID)
        Assert.Equal({"Bar", "S7", "Ann", "Lee"}, {r.szToPrinterName, r.szStaffCode, r.szStaffFirstName, r.szStaffLastName})
    End Sub
End Class
