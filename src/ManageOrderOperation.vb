''' <summary>
''' Operations on an order, from adding and editing products through table moves, billing, payment
''' and discounts, ending with the return to the main screen. Members take implicit values from 0 in
''' declaration order, so inserting one mid-list renumbers every later member.
''' </summary>
Public Enum ManageOrderOperation
    AddProduct
    SearchProduct
    AddOtherProduct
    EditProduct
    '' Delete button
    DeleteProduct
    ChageOrderSaleMode
    ChangeTable
    MoveOrder
    CombineTable
    SplitTableFromCombine
    HoldOrder
    ShowHoldOrder
    CheckBill
    VoidBill
    AddProductFromPackage
    CompleteInProcessSpaProduct
    RePrintOrder
    PrintBillDetail
    AddOrderComment
    AddTransactionComment
    ReturnProduct
    OutOfStockProduct
    HotPayByCash
    Payment
    StockOnlyPayment
    AddEditOtherIncome
    Discount
    AppliedDiscount
    CancelDiscount
    ChangeLanguage
    SwitchTable
    DisplayMemberDetail
    SubmitPrintOrder
    FrontUtility
    SubmitPayment
    EditCustomer
    SetSplitTransaction
    DiscountSplitTransaction
    BackToMain
End Enum
