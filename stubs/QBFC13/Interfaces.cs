// Stands in for the QBFC13 request, response and list objects that the QuickBooks code uses (members as the callers name them).
namespace QBFC13Lib
{
    // WARN ITimeTrackingRet Duration
    public interface IAddress
    {
        /// <summary>
        /// QuickBooks' IAddress also has Addr5, which this stub lacks; IShipToAddress here lacks it
        /// too.
        /// </summary>
        IQBStringType Addr1 { get; }
        IQBStringType Addr2 { get; }
        IQBStringType Addr3 { get; }
        IQBStringType Addr4 { get; }
        IQBStringType City { get; }
        IQBStringType Country { get; }
        IQBStringType Note { get; }
        IQBStringType PostalCode { get; }
        IQBStringType State { get; }
    }
    public interface IAddressBlock
    {
        IQBStringType Addr1 { get; }
        IQBStringType Addr2 { get; }
        IQBStringType Addr3 { get; }
        IQBStringType Addr4 { get; }
        IQBStringType Addr5 { get; }
    }
    public interface IAppliedToTxnAdd
    {
        IQBBaseRef DiscountAccountRef { get; }
        IQBAmountType DiscountAmount { get; }
        IQBBaseRef DiscountClassRef { get; }
        IQBAmountType PaymentAmount { get; }
        IQBIDType TxnID { get; }
    }
    public interface IAppliedToTxnAddList
    {
        IAppliedToTxnAdd Append();
    }
    public interface IAttributes
    {
        ENRqOnError OnError { get; set; }
    }
    public interface IBSTRList
    {
        void Add(string value);
        int Count { get; }
        string GetAt(int index);
    }
    public interface IBillAdd
    {
        IQBBaseRef APAccountRef { get; }
        IQBDateType DueDate { get; }
        IQBFloatType ExchangeRate { get; }
        IExpenseLineAddList ExpenseLineAddList { get; }
        IQBBoolType IsTaxIncluded { get; }
        IQBStringType Memo { get; }
        IORItemLineAddList ORItemLineAddList { get; }
        IQBStringType RefNumber { get; }
        IQBBaseRef SalesTaxCodeRef { get; }
        IQBBaseRef TermsRef { get; }
        IQBDateType TxnDate { get; }
        IAddress VendorAddress { get; }
        IQBBaseRef VendorRef { get; }
    }
    public interface IBillPaymentCheckAdd
    {
        IQBBaseRef APAccountRef { get; }
        IAppliedToTxnAddList AppliedToTxnAddList { get; }
        IQBBaseRef BankAccountRef { get; }
        IQBStringType Memo { get; }
        IORCheckPrint ORCheckPrint { get; }
        IQBBaseRef PayeeEntityRef { get; }
        IQBDateType TxnDate { get; }
    }
    public interface IBillPaymentCheckRet
    {
        IQBBaseRef PayeeEntityRef { get; }
    }
    public interface IBillPaymentCreditCardAdd
    {
        IQBBaseRef APAccountRef { get; }
        IAppliedToTxnAddList AppliedToTxnAddList { get; }
        IQBBaseRef CreditCardAccountRef { get; }
        IQBStringType Memo { get; }
        IQBBaseRef PayeeEntityRef { get; }
        IQBStringType RefNumber { get; }
        IQBDateType TxnDate { get; }
    }
    public interface IBillPaymentCreditCardRet
    {
        IQBBaseRef PayeeEntityRef { get; }
    }
    public interface IBillRet
    {
        IQBAmountType AmountDue { get; }
        IQBDateType TxnDate { get; }
        IQBIDType TxnID { get; }
        IQBBaseRef VendorRef { get; }
    }
    public interface ICreditCardInfo
    {
        IQBStringType CreditCardAddress { get; }
        IQBStringType CreditCardNumber { get; }
        IQBStringType CreditCardPostalCode { get; }
        IQBIntType ExpirationMonth { get; }
        IQBIntType ExpirationYear { get; }
        IQBStringType NameOnCard { get; }
    }
    public interface ICustomerAdd
    {
        IQBStringType AccountNumber { get; }
        IQBStringType AltContact { get; }
        IQBStringType AltPhone { get; }
        IAddress BillAddress { get; }
        IQBStringType CompanyName { get; }
        IQBStringType Contact { get; }
        ICreditCardInfo CreditCardInfo { get; }
        IQBAmountType CreditLimit { get; }
        IQBBaseRef CustomerTypeRef { get; }
        IQBStringType Email { get; }
        IQBStringType Fax { get; }
        IQBStringType FirstName { get; }
        IQBBoolType IsActive { get; }
        IQBBaseRef ItemSalesTaxRef { get; }
        IQBStringType JobDesc { get; }
        IQBDateType JobEndDate { get; }
        IQBDateType JobProjectedEndDate { get; }
        IQBDateType JobStartDate { get; }
        IQBIntType JobStatus { get; }
        IQBBaseRef JobTypeRef { get; }
        IQBStringType LastName { get; }
        IQBStringType MiddleName { get; }
        IQBStringType Name { get; }
        IQBAmountType OpenBalance { get; }
        IQBDateType OpenBalanceDate { get; }
        IQBBaseRef ParentRef { get; }
        IQBStringType Phone { get; }
        IQBBaseRef PreferredPaymentMethodRef { get; }
        IQBBaseRef PriceLevelRef { get; }
        IQBStringType ResaleNumber { get; }
        IQBBaseRef SalesRepRef { get; }
        IQBBaseRef SalesTaxCodeRef { get; }
        IQBStringType Salutation { get; }
        IAddress ShipAddress { get; }
        IQBBaseRef TermsRef { get; }
    }
    /// <summary>
    /// QuickBooks' ICustomerListFilter also offers MaxReturned, ToModifiedDate and name filters.
    /// Here only ActiveStatus and FromModifiedDate can be set, although the stub's Company code
    /// would honour MaxReturned and ToModifiedDate.
    /// </summary>
    public interface ICustomerListFilter
    {
        IQBENActiveStatusType ActiveStatus { get; }
        IQBDateTimeType FromModifiedDate { get; }
    }
    public interface ICustomerMod
    {
        IQBStringType AccountNumber { get; }
        IQBStringType AltContact { get; }
        IQBStringType AltPhone { get; }
        IAddress BillAddress { get; }
        IQBStringType CompanyName { get; }
        IQBStringType Contact { get; }
        ICreditCardInfo CreditCardInfo { get; }
        IQBAmountType CreditLimit { get; }
        IQBBaseRef CustomerTypeRef { get; }
        IQBStringType EditSequence { get; }
        IQBStringType Email { get; }
        IQBStringType Fax { get; }
        IQBStringType FirstName { get; }
        IQBBoolType IsActive { get; }
        IQBBaseRef ItemSalesTaxRef { get; }
        IQBStringType JobDesc { get; }
        IQBDateType JobEndDate { get; }
        IQBDateType JobProjectedEndDate { get; }
        IQBDateType JobStartDate { get; }
        IQBIntType JobStatus { get; }
        IQBBaseRef JobTypeRef { get; }
        IQBStringType LastName { get; }
        IQBIDType ListID { get; }
        IQBStringType MiddleName { get; }
        IQBStringType Name { get; }
        IQBStringType Phone { get; }
        IQBBaseRef PreferredPaymentMethodRef { get; }
        IQBBaseRef PriceLevelRef { get; }
        IQBStringType ResaleNumber { get; }
        IQBBaseRef SalesRepRef { get; }
        IQBBaseRef SalesTaxCodeRef { get; }
        IQBStringType Salutation { get; }
        IAddress ShipAddress { get; }
        IQBBaseRef TermsRef { get; }
    }
    public interface ICustomerQuery
    {
        IBSTRList IncludeRetElementList { get; }
        IORCustomerListQuery ORCustomerListQuery { get; }
        IBSTRList OwnerIDList { get; }
    }
    /// <summary>
    /// QuickBooks' ICustomerRet also exposes ParentRef, Sublevel, TimeCreated and TimeModified.
    /// This stub has none of them, although its ICustomerAdd takes a ParentRef.
    /// </summary>
    public interface ICustomerRet
    {
        IQBStringType AccountNumber { get; }
        IQBStringType AltContact { get; }
        IQBStringType AltPhone { get; }
        IQBAmountType Balance { get; }
        IAddress BillAddress { get; }
        IAddressBlock BillAddressBlock { get; }
        IQBStringType Cc { get; }
        IQBStringType CompanyName { get; }
        IQBStringType Contact { get; }
        IQBBaseRef CustomerTypeRef { get; }
        IDataExtRetList DataExtRetList { get; }
        IQBStringType EditSequence { get; }
        IQBStringType Email { get; }
        IQBStringType Fax { get; }
        IQBStringType FirstName { get; }
        IQBStringType FullName { get; }
        IQBBoolType IsActive { get; }
        IQBBaseRef ItemSalesTaxRef { get; }
        IQBStringType JobDesc { get; }
        IQBDateType JobEndDate { get; }
        IQBDateType JobProjectedEndDate { get; }
        IQBDateType JobStartDate { get; }
        IQBIntType JobStatus { get; }
        IQBStringType JobTitle { get; }
        IQBBaseRef JobTypeRef { get; }
        IQBStringType LastName { get; }
        IQBIDType ListID { get; }
        IQBStringType MiddleName { get; }
        IQBStringType Mobile { get; }
        IQBStringType Name { get; }
        IQBStringType Phone { get; }
        IQBBaseRef PreferredPaymentMethodRef { get; }
        IQBBaseRef PriceLevelRef { get; }
        IQBBaseRef SalesRepRef { get; }
        IQBBaseRef SalesTaxCodeRef { get; }
        IQBStringType Salutation { get; }
        IAddress ShipAddress { get; }
        IAddressBlock ShipAddressBlock { get; }
        IShipToAddressList ShipToAddressList { get; }
        IQBBaseRef TermsRef { get; }
        IQBAmountType TotalBalance { get; }
    }
    public interface ICustomerRetList
    {
        int Count { get; }
        ICustomerRet GetAt(int index);
    }
    public interface IDataExtMod
    {
        IQBStringType DataExtName { get; }
        IQBStringType DataExtValue { get; }
        IORListTxn ORListTxn { get; }
        IQBIDType OwnerID { get; }
    }
    public interface IDataExtRet
    {
        IQBStringType DataExtName { get; }
        IQBStringType DataExtValue { get; }
    }
    public interface IDataExtRetList
    {
        int Count { get; }
        IDataExtRet GetAt(int index);
    }
    public interface IEmployeeQuery
    {
        IBSTRList IncludeRetElementList { get; }
        IORListQuery ORListQuery { get; }
        IBSTRList OwnerIDList { get; }
    }
    public interface IEmployeeRet
    {
        IQBStringType AccountNumber { get; }
        IQBStringType AltPhone { get; }
        IDataExtRetList DataExtRetList { get; }
        IQBStringType Department { get; }
        IQBStringType Email { get; }
        IAddress EmployeeAddress { get; }
        IQBStringType Fax { get; }
        IQBStringType FirstName { get; }
        IQBBoolType IsActive { get; }
        IQBStringType JobTitle { get; }
        IQBStringType LastName { get; }
        IQBIDType ListID { get; }
        IQBStringType MiddleName { get; }
        IQBStringType Mobile { get; }
        IQBStringType Name { get; }
        IQBStringType Phone { get; }
        IQBStringType Salutation { get; }
    }
    public interface IEmployeeRetList
    {
        int Count { get; }
        IEmployeeRet GetAt(int index);
    }
    public interface IEstimateAdd
    {
        IAddress BillAddress { get; }
        IQBBaseRef ClassRef { get; }
        IQBBaseRef CustomerMsgRef { get; }
        IQBBaseRef CustomerRef { get; }
        IQBBaseRef CustomerSalesTaxCodeRef { get; }
        IQBDateType DueDate { get; }
        IQBStringType FOB { get; }
        IQBBoolType IsActive { get; }
        IQBBoolType IsToBeEmailed { get; }
        IQBBaseRef ItemSalesTaxRef { get; }
        IQBStringType Memo { get; }
        IOREstimateLineAddList OREstimateLineAddList { get; }
        IQBStringType Other { get; }
        IQBStringType PONumber { get; }
        IQBStringType RefNumber { get; }
        IQBBaseRef SalesRepRef { get; }
        IAddress ShipAddress { get; }
        IQBBaseRef TemplateRef { get; }
        IQBBaseRef TermsRef { get; }
        IQBDateType TxnDate { get; }
    }
    public interface IEstimateLineAdd
    {
        IQBAmountType Amount { get; }
        IQBBaseRef ClassRef { get; }
        IQBStringType Desc { get; }
        IQBBaseRef ItemRef { get; }
        IORMarkupRatePriceLevel ORMarkupRatePriceLevel { get; }
        IORRate ORRate { get; }
        IQBStringType Other1 { get; }
        IQBStringType Other2 { get; }
        IQBQuanType Quantity { get; }
        IQBBaseRef SalesTaxCodeRef { get; }
        IQBStringType UnitOfMeasure { get; }
    }
    public interface IEstimateRet
    {
        IQBStringType RefNumber { get; }
    }
    public interface IExpenseLineAdd
    {
        IQBBaseRef AccountRef { get; }
        IQBAmountType Amount { get; }
        IQBENBillableStatusType BillableStatus { get; }
        IQBBaseRef ClassRef { get; }
        IQBBaseRef CustomerRef { get; }
        IQBStringType Memo { get; }
        IQBBaseRef SalesRepRef { get; }
        IQBBaseRef SalesTaxCodeRef { get; }
    }
    public interface IExpenseLineAddList
    {
        IExpenseLineAdd Append();
    }
    public interface IHostQuery { }
    /// <summary>
    /// QuickBooks' IHostRet also has ProductName, MajorVersion, MinorVersion, Country and
    /// QBFileMode. This stub exposes only the supported version list.
    /// </summary>
    public interface IHostRet
    {
        IBSTRList SupportedQBXMLVersionList { get; }
    }
    public interface IInvoiceAdd
    {
        IQBBaseRef ARAccountRef { get; }
        IAddress BillAddress { get; }
        IQBBaseRef ClassRef { get; }
        IQBBaseRef CustomerMsgRef { get; }
        IQBBaseRef CustomerRef { get; }
        IQBBaseRef CustomerSalesTaxCodeRef { get; }
        IQBDateType DueDate { get; }
        IQBStringType FOB { get; }
        IQBBoolType IsPending { get; }
        IQBBoolType IsToBeEmailed { get; }
        IQBBoolType IsToBePrinted { get; }
        IQBBaseRef ItemSalesTaxRef { get; }
        IBSTRList LinkToTxnIDList { get; }
        IQBStringType Memo { get; }
        IORInvoiceLineAddList ORInvoiceLineAddList { get; }
        IQBStringType Other { get; }
        IQBStringType PONumber { get; }
        IQBStringType RefNumber { get; }
        IQBBaseRef SalesRepRef { get; }
        IAddress ShipAddress { get; }
        IQBBaseRef ShipMethodRef { get; }
        IQBBaseRef TemplateRef { get; }
        IQBBaseRef TermsRef { get; }
        IQBDateType TxnDate { get; }
    }
    public interface IInvoiceFilter
    {
        IORDateRangeFilter ORDateRangeFilter { get; }
        IQBENPaidStatusType PaidStatus { get; }
    }
    public interface IInvoiceLineAdd
    {
        IQBAmountType Amount { get; }
        IQBBaseRef ClassRef { get; }
        IQBStringType Desc { get; }
        IQBBaseRef InventorySiteLocationRef { get; }
        IQBBaseRef InventorySiteRef { get; }
        IQBBaseRef ItemRef { get; }
        ILinkToTxn LinkToTxn { get; }
        IORRatePriceLevel ORRatePriceLevel { get; }
        IQBStringType Other1 { get; }
        IQBStringType Other2 { get; }
        IQBQuanType Quantity { get; }
        IQBBaseRef SalesTaxCodeRef { get; }
        IQBDateType ServiceDate { get; }
        IQBStringType UnitOfMeasure { get; }
    }
    public interface IInvoiceQuery
    {
        IBSTRList IncludeRetElementList { get; }
        IORInvoiceQuery ORInvoiceQuery { get; }
        IBSTRList OwnerIDList { get; }
    }
    public interface IInvoiceRet
    {
        IQBBaseRef ARAccountRef { get; }
        IQBAmountType AppliedAmount { get; }
        IQBAmountType BalanceRemaining { get; }
        IAddress BillAddress { get; }
        IQBBaseRef ClassRef { get; }
        IQBBaseRef CustomerMsgRef { get; }
        IQBBaseRef CustomerRef { get; }
        IQBBaseRef CustomerSalesTaxCodeRef { get; }
        IDataExtRetList DataExtRetList { get; }
        IQBDateType DueDate { get; }
        IQBStringType FOB { get; }
        IQBBaseRef ItemSalesTaxRef { get; }
        IQBStringType Memo { get; }
        IQBStringType Other { get; }
        IQBStringType PONumber { get; }
        IQBStringType RefNumber { get; }
        IQBBaseRef SalesRepRef { get; }
        IQBPercentType SalesTaxPercentage { get; }
        IQBAmountType SalesTaxTotal { get; }
        IAddress ShipAddress { get; }
        IQBDateType ShipDate { get; }
        IQBBaseRef ShipMethodRef { get; }
        IQBAmountType Subtotal { get; }
        IQBAmountType SuggestedDiscountAmount { get; }
        IQBDateType SuggestedDiscountDate { get; }
        IQBBaseRef TemplateRef { get; }
        IQBBaseRef TermsRef { get; }
        IQBDateType TxnDate { get; }
        IQBIDType TxnID { get; }
    }
    public interface IInvoiceRetList
    {
        int Count { get; }
        IInvoiceRet GetAt(int index);
    }
    public interface IItemDiscountRet
    {
        IDataExtRetList DataExtRetList { get; }
        IQBStringType FullName { get; }
        IQBBoolType IsActive { get; }
        IQBStringType ItemDesc { get; }
        IQBIDType ListID { get; }
        IQBStringType Name { get; }
        IORDiscountRate ORDiscountRate { get; }
        IQBBaseRef SalesTaxCodeRef { get; }
    }
    public interface IItemInventoryAssemblyRet
    {
        IDataExtRetList DataExtRetList { get; }
        IQBStringType FullName { get; }
        IQBBoolType IsActive { get; }
        IQBIDType ListID { get; }
        IQBStringType Name { get; }
        IQBQuanType QuantityOnHand { get; }
        IQBQuanType QuantityOnOrder { get; }
        IQBQuanType QuantityOnSalesOrder { get; }
        IQBStringType SalesDesc { get; }
        IQBPriceType SalesPrice { get; }
        IQBBaseRef SalesTaxCodeRef { get; }
    }
    public interface IItemInventoryRet
    {
        IDataExtRetList DataExtRetList { get; }
        IQBStringType FullName { get; }
        IQBBoolType IsActive { get; }
        IQBIDType ListID { get; }
        IQBStringType Name { get; }
        IQBQuanType QuantityOnHand { get; }
        IQBQuanType QuantityOnOrder { get; }
        IQBQuanType QuantityOnSalesOrder { get; }
        IQBStringType SalesDesc { get; }
        IQBPriceType SalesPrice { get; }
        IQBBaseRef SalesTaxCodeRef { get; }
    }
    public interface IItemLineAdd
    {
        IQBAmountType Amount { get; }
        IQBENBillableStatusType BillableStatus { get; }
        IQBBaseRef ClassRef { get; }
        IQBPriceType Cost { get; }
        IQBBaseRef CustomerRef { get; }
        IQBStringType Desc { get; }
        IQBBaseRef InventorySiteLocationRef { get; }
        IQBBaseRef InventorySiteRef { get; }
        IQBBaseRef ItemRef { get; }
        IORSerialLotNumber ORSerialLotNumber { get; }
        IQBBaseRef OverrideItemAccountRef { get; }
        IQBQuanType Quantity { get; }
        IQBBaseRef SalesRepRef { get; }
        IQBBaseRef SalesTaxCodeRef { get; }
        IQBStringType UnitOfMeasure { get; }
    }
    public interface IItemNonInventoryRet
    {
        IDataExtRetList DataExtRetList { get; }
        IQBStringType FullName { get; }
        IQBBoolType IsActive { get; }
        IQBIDType ListID { get; }
        IQBStringType Name { get; }
        IORSalesPurchase ORSalesPurchase { get; }
        IQBBaseRef SalesTaxCodeRef { get; }
    }
    public interface IItemOtherChargeRet
    {
        IDataExtRetList DataExtRetList { get; }
        IQBStringType FullName { get; }
        IQBBoolType IsActive { get; }
        IQBIDType ListID { get; }
        IQBStringType Name { get; }
        IORSalesPurchase ORSalesPurchase { get; }
        IQBBaseRef SalesTaxCodeRef { get; }
    }
    public interface IItemQuery
    {
        IBSTRList IncludeRetElementList { get; }
        IORListQuery ORListQuery { get; }
        IBSTRList OwnerIDList { get; }
    }
    public interface IItemReceiptAdd
    {
        IQBBaseRef APAccountRef { get; }
        IQBFloatType ExchangeRate { get; }
        IExpenseLineAddList ExpenseLineAddList { get; }
        IQBBoolType IsTaxIncluded { get; }
        IQBStringType Memo { get; }
        IORItemLineAddList ORItemLineAddList { get; }
        IQBStringType RefNumber { get; }
        IQBBaseRef SalesTaxCodeRef { get; }
        IQBDateType TxnDate { get; }
        IQBBaseRef VendorRef { get; }
    }
    public interface IItemReceiptRet
    {
        IQBBaseRef VendorRef { get; }
    }
    /// <summary>
    /// Empty here, so an item sales tax query can carry no filter. QuickBooks' IItemSalesTaxQuery
    /// offers ORListQuery and IncludeRetElementList.
    /// </summary>
    public interface IItemSalesTaxQuery { }
    public interface IItemSalesTaxRet
    {
        IQBStringType Name { get; }
        IQBPercentType TaxRate { get; }
    }
    public interface IItemSalesTaxRetList
    {
        int Count { get; }
        IItemSalesTaxRet GetAt(int index);
    }
    public interface IItemServiceRet
    {
        IDataExtRetList DataExtRetList { get; }
        IQBStringType FullName { get; }
        IQBBoolType IsActive { get; }
        IQBIDType ListID { get; }
        IQBStringType Name { get; }
        IORSalesPurchase ORSalesPurchase { get; }
        IQBBaseRef SalesTaxCodeRef { get; }
    }
    public interface IItemSubtotalRet
    {
        IQBBoolType IsActive { get; }
        IQBIDType ListID { get; }
        IQBStringType Name { get; }
    }
    public interface ILinkToTxn
    {
        IQBIDType TxnID { get; }
        IQBIDType TxnLineID { get; }
    }
    /// <summary>
    /// QuickBooks' IListFilter also has MaxReturned, ToModifiedDate and name filters, which this
    /// stub lacks.
    /// </summary>
    public interface IListFilter
    {
        IQBENActiveStatusType ActiveStatus { get; }
        IQBDateTimeType FromModifiedDate { get; }
    }
    /// <summary>
    /// QuickBooks' IModifiedDateRangeFilter also has ToModifiedDate. This stub can set only the
    /// start of the range.
    /// </summary>
    public interface IModifiedDateRangeFilter
    {
        IQBDateTimeType FromModifiedDate { get; }
    }
    public interface IMsgSetRequest
    {
        IBillAdd AppendBillAddRq();
        IBillPaymentCheckAdd AppendBillPaymentCheckAddRq();
        IBillPaymentCreditCardAdd AppendBillPaymentCreditCardAddRq();
        ICustomerAdd AppendCustomerAddRq();
        ICustomerMod AppendCustomerModRq();
        ICustomerQuery AppendCustomerQueryRq();
        IDataExtMod AppendDataExtModRq();
        IEmployeeQuery AppendEmployeeQueryRq();
        IEstimateAdd AppendEstimateAddRq();
        IHostQuery AppendHostQueryRq();
        IInvoiceAdd AppendInvoiceAddRq();
        IInvoiceQuery AppendInvoiceQueryRq();
        IItemQuery AppendItemQueryRq();
        IItemReceiptAdd AppendItemReceiptAddRq();
        IItemSalesTaxQuery AppendItemSalesTaxQueryRq();
        IPriceLevelQuery AppendPriceLevelQueryRq();
        IPurchaseOrderAdd AppendPurchaseOrderAddRq();
        IReceivePaymentAdd AppendReceivePaymentAddRq();
        ISalesOrderAdd AppendSalesOrderAddRq();
        ISalesOrderQuery AppendSalesOrderQueryRq();
        ISalesReceiptAdd AppendSalesReceiptAddRq();
        ISalesRepQuery AppendSalesRepQueryRq();
        ISalesTaxCodeQuery AppendSalesTaxCodeQueryRq();
        ITimeTrackingAdd AppendTimeTrackingAddRq();
        IVendorAdd AppendVendorAddRq();
        IVendorMod AppendVendorModRq();
        IVendorQuery AppendVendorQueryRq();
        IAttributes Attributes { get; }
        void ClearRequests();
        string ToXMLString();
    }
    public interface IMsgSetResponse
    {
        IResponseList ResponseList { get; }
        string ToXMLString();
    }
    public interface IMultiCurrencyPreferences
    {
        IQBBaseRef HomeCurrencyRef { get; }
        IQBBoolType IsMultiCurrencyOn { get; }
    }
    public interface IORApplyPayment
    {
        IAppliedToTxnAddList AppliedToTxnAddList { get; }
        IQBBoolType IsAutoApply { get; }
    }
    public interface IORCheckPrint
    {
        IQBBoolType IsToBePrinted { get; }
        IQBStringType RefNumber { get; }
    }
    public interface IORCustomerListQuery
    {
        ICustomerListFilter CustomerListFilter { get; }
        IBSTRList FullNameList { get; }
        IBSTRList ListIDList { get; }
    }
    /// <summary>
    /// QuickBooks' IORDateRangeFilter also offers TxnDateRangeFilter for filtering by transaction
    /// date. This stub has only the modified-date branch.
    /// </summary>
    public interface IORDateRangeFilter
    {
        IModifiedDateRangeFilter ModifiedDateRangeFilter { get; }
    }
    public interface IORDiscountRate
    {
        IQBPriceType DiscountRate { get; }
        IQBPercentType DiscountRatePercent { get; }
    }
    public interface IOREstimateLineAdd
    {
        IEstimateLineAdd EstimateLineAdd { get; }
    }
    public interface IOREstimateLineAddList
    {
        IOREstimateLineAdd Append();
    }
    public interface IORInventorySiteORShipToEntity
    {
        IQBBaseRef InventorySiteRef { get; }
        IQBBaseRef ShipToEntityRef { get; }
    }
    /// <summary>
    /// QuickBooks' IORInvoiceLineAdd also has InvoiceLineGroupAdd for adding a group item. This
    /// stub can add only single lines.
    /// </summary>
    public interface IORInvoiceLineAdd
    {
        IInvoiceLineAdd InvoiceLineAdd { get; }
    }
    public interface IORInvoiceLineAddList
    {
        IORInvoiceLineAdd Append();
    }
    /// <summary>
    /// QuickBooks' IORInvoiceQuery also offers TxnIDList and RefNumberList. This stub can only
    /// filter.
    /// </summary>
    public interface IORInvoiceQuery
    {
        IInvoiceFilter InvoiceFilter { get; }
    }
    /// <summary>
    /// QuickBooks' IORItemLineAdd also has ItemGroupLineAdd, which this stub lacks.
    /// </summary>
    public interface IORItemLineAdd
    {
        IItemLineAdd ItemLineAdd { get; }
    }
    public interface IORItemLineAddList
    {
        IORItemLineAdd Append();
    }
    /// <summary>
    /// QuickBooks' IORItemRet also exposes ItemGroupRet, ItemPaymentRet, ItemSalesTaxRet and
    /// others. So an ortype such as orirItemGroupRet or orirItemPaymentRet has no matching property
    /// in this stub.
    /// </summary>
    public interface IORItemRet
    {
        IItemDiscountRet ItemDiscountRet { get; }
        IItemInventoryAssemblyRet ItemInventoryAssemblyRet { get; }
        IItemInventoryRet ItemInventoryRet { get; }
        IItemNonInventoryRet ItemNonInventoryRet { get; }
        IItemOtherChargeRet ItemOtherChargeRet { get; }
        IItemServiceRet ItemServiceRet { get; }
        IItemSubtotalRet ItemSubtotalRet { get; }
        ENORItemRet ortype { get; }
    }
    public interface IORItemRetList
    {
        int Count { get; }
        IORItemRet GetAt(int index);
    }
    public interface IORListQuery
    {
        IBSTRList FullNameList { get; }
        IListFilter ListFilter { get; }
        IBSTRList ListIDList { get; }
    }
    /// <summary>
    /// QuickBooks' IORListTxn also has ListDataExt for custom fields on list entries. This stub can
    /// only reach transaction custom fields, although its Company code also accepts a ListID owner.
    /// </summary>
    public interface IORListTxn
    {
        ITxnDataExt TxnDataExt { get; }
    }
    public interface IORMarkupRatePriceLevel
    {
        IQBPriceType MarkupRate { get; }
        IQBPercentType MarkupRatePercent { get; }
        IQBBaseRef PriceLevelRef { get; }
    }
    /// <summary>
    /// QuickBooks' IORORCustomPrice also has CustomPricePercent, which this stub lacks.
    /// </summary>
    public interface IORORCustomPrice
    {
        IQBPriceType CustomPrice { get; }
    }
    public interface IORPrice
    {
        IQBPriceType Price { get; }
        IQBPercentType PricePercent { get; }
    }
    public interface IORPriceLevelQuery
    {
        IPriceLevelFilter PriceLevelFilter { get; }
    }
    public interface IORPriceLevelRet
    {
        IQBPercentType PriceLevelFixedPercentage { get; }
        IPriceLevelPerItemRetCurrency PriceLevelPerItemRetCurrency { get; }
    }
    public interface IORPurchaseOrderLineAdd
    {
        IPurchaseOrderLineAdd PurchaseOrderLineAdd { get; }
    }
    public interface IORPurchaseOrderLineAddList
    {
        IORPurchaseOrderLineAdd Append();
    }
    public interface IORRate
    {
        IQBPriceType Rate { get; }
        IQBPercentType RatePercent { get; }
    }
    public interface IORRatePriceLevel
    {
        IQBBaseRef PriceLevelRef { get; }
        IQBPriceType Rate { get; }
        IQBPercentType RatePercent { get; }
    }
    public interface IORSalesOrderLineAdd
    {
        ISalesOrderLineAdd SalesOrderLineAdd { get; }
    }
    public interface IORSalesOrderLineAddList
    {
        IORSalesOrderLineAdd Append();
    }
    public interface IORSalesOrderLineRet
    {
        ISalesOrderLineGroupRet SalesOrderLineGroupRet { get; }
        ISalesOrderLineRet SalesOrderLineRet { get; }
        ENORSalesOrderLineRet ortype { get; }
    }
    public interface IORSalesOrderLineRetList
    {
        int Count { get; }
        IORSalesOrderLineRet GetAt(int index);
    }
    public interface IORSalesPurchase
    {
        ISalesAndPurchase SalesAndPurchase { get; }
        ISalesOrPurchase SalesOrPurchase { get; }
    }
    public interface IORSalesReceiptLineAdd
    {
        ISalesReceiptLineAdd SalesReceiptLineAdd { get; }
    }
    public interface IORSalesReceiptLineAddList
    {
        IORSalesReceiptLineAdd Append();
    }
    public interface IORSerialLotNumber
    {
        IQBStringType LotNumber { get; }
        IQBStringType SerialNumber { get; }
    }
    /// <summary>
    /// QuickBooks' IORTxnNoAccountQuery also offers TxnIDList, which this stub lacks.
    /// </summary>
    public interface IORTxnNoAccountQuery
    {
        IBSTRList RefNumberList { get; }
        ITxnFilterNoAccount TxnFilterNoAccount { get; }
    }
    public interface IORVendorListQuery
    {
        IBSTRList FullNameList { get; }
        IBSTRList ListIDList { get; }
        IVendorListFilter VendorListFilter { get; }
    }
    public interface IPreferencesRet
    {
        IMultiCurrencyPreferences MultiCurrencyPreferences { get; }
    }
    public interface IPriceLevelFilter
    {
        IQBENActiveStatusType ActiveStatus { get; }
    }
    public interface IPriceLevelPerItemRet
    {
        IQBBaseRef ItemRef { get; }
        IORORCustomPrice ORORCustomPrice { get; }
    }
    public interface IPriceLevelPerItemRetCurrency
    {
        IPriceLevelPerItemRetList PriceLevelPerItemRetList { get; }
    }
    public interface IPriceLevelPerItemRetList
    {
        int Count { get; }
        IPriceLevelPerItemRet GetAt(int index);
    }
    public interface IPriceLevelQuery
    {
        IORPriceLevelQuery ORPriceLevelQuery { get; }
    }
    public interface IPriceLevelRet
    {
        IQBStringType Name { get; }
        IORPriceLevelRet ORPriceLevelRet { get; }
        IQBENPriceLevelTypeType PriceLevelType { get; }
    }
    public interface IPriceLevelRetList
    {
        int Count { get; }
        IPriceLevelRet GetAt(int index);
    }
    public interface IPurchaseOrderAdd
    {
        IQBBaseRef ClassRef { get; }
        IQBDateType DueDate { get; }
        IQBFloatType ExchangeRate { get; }
        IQBDateType ExpectedDate { get; }
        IQBStringType FOB { get; }
        IQBBoolType IsToBeEmailed { get; }
        IQBBoolType IsToBePrinted { get; }
        IQBStringType Memo { get; }
        IORInventorySiteORShipToEntity ORInventorySiteORShipToEntity { get; }
        IORPurchaseOrderLineAddList ORPurchaseOrderLineAddList { get; }
        IQBStringType Other1 { get; }
        IQBStringType Other2 { get; }
        IQBStringType RefNumber { get; }
        IAddress ShipAddress { get; }
        IQBBaseRef ShipMethodRef { get; }
        IQBBaseRef TemplateRef { get; }
        IQBBaseRef TermsRef { get; }
        IQBDateType TxnDate { get; }
        IAddress VendorAddress { get; }
        IQBStringType VendorMsg { get; }
        IQBBaseRef VendorRef { get; }
    }
    public interface IPurchaseOrderLineAdd
    {
        IQBAmountType Amount { get; }
        IQBBaseRef ClassRef { get; }
        IQBBaseRef CustomerRef { get; }
        IQBStringType Desc { get; }
        IQBBaseRef InventorySiteLocationRef { get; }
        IQBBaseRef ItemRef { get; }
        IQBStringType ManufacturerPartNumber { get; }
        IQBStringType Other1 { get; }
        IQBStringType Other2 { get; }
        IQBBaseRef OverrideItemAccountRef { get; }
        IQBQuanType Quantity { get; }
        IQBPriceType Rate { get; }
        IQBBaseRef SalesTaxCodeRef { get; }
        IQBDateType ServiceDate { get; }
        IQBStringType UnitOfMeasure { get; }
    }
    public interface IPurchaseOrderRet
    {
        IQBStringType RefNumber { get; }
    }
    public interface IQBAuthPreferences
    {
        void PutAuthFlags(int v);
        void PutPersonalDataPref(ENPersonalDataPrefType v);
        void PutUnattendedModePref(ENUnattendedModePrefType v);
    }
    public interface IQBBaseRef
    {
        IQBStringType FullName { get; }
        IQBIDType ListID { get; }
    }
    public interface IReceivePaymentAdd
    {
        IQBBaseRef ARAccountRef { get; }
        IQBBaseRef CustomerRef { get; }
        IQBBaseRef DepositToAccountRef { get; }
        IQBStringType Memo { get; }
        IORApplyPayment ORApplyPayment { get; }
        IQBBaseRef PaymentMethodRef { get; }
        IQBStringType RefNumber { get; }
        IQBAmountType TotalAmount { get; }
        IQBDateType TxnDate { get; }
    }
    public interface IReceivePaymentRet
    {
        IQBStringType RefNumber { get; }
    }
    /// <summary>
    /// QuickBooks' IResponse also has RequestID, retCount and iterator members. This stub has only
    /// status, type and detail, although its Company code echoes each requestID.
    /// </summary>
    public interface IResponse
    {
        object Detail { get; }
        int StatusCode { get; }
        string StatusMessage { get; }
        string StatusSeverity { get; }
        IQBENResponseTypeType Type { get; }
    }
    public interface IResponseList
    {
        int Count { get; }
        IResponse GetAt(int index);
    }
    public interface ISalesAndPurchase
    {
        IQBStringType SalesDesc { get; }
        IQBPriceType SalesPrice { get; }
    }
    public interface ISalesOrPurchase
    {
        IQBStringType Desc { get; }
        IORPrice ORPrice { get; }
    }
    public interface ISalesOrderAdd
    {
        IAddress BillAddress { get; }
        IQBBaseRef ClassRef { get; }
        IQBBaseRef CustomerMsgRef { get; }
        IQBBaseRef CustomerRef { get; }
        IQBBaseRef CustomerSalesTaxCodeRef { get; }
        IQBDateType DueDate { get; }
        IQBStringType FOB { get; }
        IQBBoolType IsToBeEmailed { get; }
        IQBBoolType IsToBePrinted { get; }
        IQBBaseRef ItemSalesTaxRef { get; }
        IQBStringType Memo { get; }
        IORSalesOrderLineAddList ORSalesOrderLineAddList { get; }
        IQBStringType Other { get; }
        IQBStringType PONumber { get; }
        IQBStringType RefNumber { get; }
        IQBBaseRef SalesRepRef { get; }
        IAddress ShipAddress { get; }
        IQBDateType ShipDate { get; }
        IQBBaseRef ShipMethodRef { get; }
        IQBBaseRef TemplateRef { get; }
        IQBBaseRef TermsRef { get; }
        IQBDateType TxnDate { get; }
    }
    public interface ISalesOrderLineAdd
    {
        IQBAmountType Amount { get; }
        IQBBaseRef ClassRef { get; }
        IQBStringType Desc { get; }
        IQBBaseRef InventorySiteLocationRef { get; }
        IQBBaseRef InventorySiteRef { get; }
        IQBBaseRef ItemRef { get; }
        IORRatePriceLevel ORRatePriceLevel { get; }
        IQBStringType Other1 { get; }
        IQBStringType Other2 { get; }
        IQBQuanType Quantity { get; }
        IQBBaseRef SalesTaxCodeRef { get; }
        IQBStringType UnitOfMeasure { get; }
    }
    public interface ISalesOrderLineGroupRet
    {
        ISalesOrderLineRetList SalesOrderLineRetList { get; }
    }
    public interface ISalesOrderLineRet
    {
        IQBAmountType Amount { get; }
        IQBBaseRef ClassRef { get; }
        IDataExtRetList DataExtRetList { get; }
        IQBStringType Desc { get; }
        IQBBaseRef ItemRef { get; }
        IORRate ORRate { get; }
        IQBStringType Other1 { get; }
        IQBStringType Other2 { get; }
        IQBQuanType Quantity { get; }
        IQBBaseRef SalesTaxCodeRef { get; }
        IQBAmountType TaxAmount { get; }
        IQBIDType TxnLineID { get; }
    }
    public interface ISalesOrderLineRetList
    {
        int Count { get; }
        ISalesOrderLineRet GetAt(int index);
    }
    public interface ISalesOrderQuery
    {
        IQBBoolType IncludeLineItems { get; }
        IBSTRList IncludeRetElementList { get; }
        IORTxnNoAccountQuery ORTxnNoAccountQuery { get; }
        IBSTRList OwnerIDList { get; }
    }
    public interface ISalesOrderRet
    {
        IAddress BillAddress { get; }
        IQBBaseRef ClassRef { get; }
        IQBBaseRef CustomerMsgRef { get; }
        IQBBaseRef CustomerRef { get; }
        IQBBaseRef CustomerSalesTaxCodeRef { get; }
        IDataExtRetList DataExtRetList { get; }
        IQBDateType DueDate { get; }
        IQBStringType FOB { get; }
        IQBBaseRef ItemSalesTaxRef { get; }
        IQBStringType Memo { get; }
        IORSalesOrderLineRetList ORSalesOrderLineRetList { get; }
        IQBStringType Other { get; }
        IQBStringType PONumber { get; }
        IQBStringType RefNumber { get; }
        IQBBaseRef SalesRepRef { get; }
        IQBPercentType SalesTaxPercentage { get; }
        IQBAmountType SalesTaxTotal { get; }
        IAddress ShipAddress { get; }
        IQBBaseRef ShipMethodRef { get; }
        IQBAmountType Subtotal { get; }
        IQBBaseRef TermsRef { get; }
        IQBAmountType TotalAmount { get; }
        IQBDateType TxnDate { get; }
        IQBIDType TxnID { get; }
    }
    public interface ISalesOrderRetList
    {
        int Count { get; }
        ISalesOrderRet GetAt(int index);
    }
    public interface ISalesReceiptAdd
    {
        IAddress BillAddress { get; }
        IQBStringType CheckNumber { get; }
        IQBBaseRef ClassRef { get; }
        IQBBaseRef CustomerMsgRef { get; }
        IQBBaseRef CustomerRef { get; }
        IQBBaseRef CustomerSalesTaxCodeRef { get; }
        IQBDateType DueDate { get; }
        IQBStringType FOB { get; }
        IQBBoolType IsToBeEmailed { get; }
        IQBBoolType IsToBePrinted { get; }
        IQBBaseRef ItemSalesTaxRef { get; }
        IQBStringType Memo { get; }
        IORSalesReceiptLineAddList ORSalesReceiptLineAddList { get; }
        IQBStringType Other { get; }
        IQBBaseRef PaymentMethodRef { get; }
        IQBStringType RefNumber { get; }
        IQBBaseRef SalesRepRef { get; }
        IAddress ShipAddress { get; }
        IQBBaseRef ShipMethodRef { get; }
        IQBBaseRef TemplateRef { get; }
        IQBDateType TxnDate { get; }
    }
    public interface ISalesReceiptLineAdd
    {
        IQBAmountType Amount { get; }
        IQBBaseRef ClassRef { get; }
        IQBStringType Desc { get; }
        IQBBaseRef InventorySiteLocationRef { get; }
        IQBBaseRef InventorySiteRef { get; }
        IQBBaseRef ItemRef { get; }
        IORRatePriceLevel ORRatePriceLevel { get; }
        IQBStringType Other1 { get; }
        IQBStringType Other2 { get; }
        IQBQuanType Quantity { get; }
        IQBBaseRef SalesTaxCodeRef { get; }
        IQBDateType ServiceDate { get; }
        IQBStringType UnitOfMeasure { get; }
    }
    public interface ISalesReceiptRet
    {
        IQBStringType RefNumber { get; }
    }
    public interface ISalesRepQuery
    {
        IORListQuery ORListQuery { get; }
    }
    /// <summary>
    /// QuickBooks' ISalesRepRet also has ListID, Initial and IsActive. This stub has only the
    /// entity reference.
    /// </summary>
    public interface ISalesRepRet
    {
        IQBBaseRef SalesRepEntityRef { get; }
    }
    public interface ISalesRepRetList
    {
        int Count { get; }
        ISalesRepRet GetAt(int index);
    }
    /// <summary>
    /// Empty here, so a sales tax code query can carry no filter. QuickBooks' ISalesTaxCodeQuery
    /// offers ORListQuery and IncludeRetElementList.
    /// </summary>
    public interface ISalesTaxCodeQuery { }
    public interface ISalesTaxCodeRet
    {
        IQBBoolType IsTaxable { get; }
        IQBStringType Name { get; }
    }
    public interface ISalesTaxCodeRetList
    {
        int Count { get; }
        ISalesTaxCodeRet GetAt(int index);
    }
    public interface IShipToAddress
    {
        IQBStringType Addr1 { get; }
        IQBStringType Addr2 { get; }
        IQBStringType Addr3 { get; }
        IQBStringType Addr4 { get; }
        IQBStringType City { get; }
        IQBStringType Country { get; }
        IQBBoolType DefaultShipTo { get; }
        IQBStringType Name { get; }
        IQBStringType Note { get; }
        IQBStringType PostalCode { get; }
        IQBStringType State { get; }
    }
    public interface IShipToAddressList
    {
        int Count { get; }
        IShipToAddress GetAt(int index);
    }
    public interface ITimeTrackingAdd
    {
        IQBENBillableStatusType BillableStatus { get; }
        IQBBaseRef ClassRef { get; }
        IQBBaseRef CustomerRef { get; }
        IQBTimeIntervalType Duration { get; }
        IQBBaseRef EntityRef { get; }
        IQBBaseRef ItemServiceRef { get; }
        IQBStringType Notes { get; }
        IQBBaseRef PayrollItemWageRef { get; }
        IQBDateType TxnDate { get; }
    }
    public interface ITimeTrackingRet
    {
        IQBTimeIntervalType Duration { get; }
        IQBBaseRef EntityRef { get; }
        IQBDateType TxnDate { get; }
    }
    public interface ITxnDataExt
    {
        IQBENTxnDataExtTypeType TxnDataExtType { get; }
        IQBIDType TxnID { get; }
    }
    public interface ITxnFilterNoAccount
    {
        IORDateRangeFilter ORDateRangeFilter { get; }
    }
    public interface IVendorAdd
    {
        IQBStringType AccountNumber { get; }
        IQBStringType AltContact { get; }
        IQBStringType AltPhone { get; }
        IQBBaseRef BillingRateRef { get; }
        IQBBaseRef ClassRef { get; }
        IQBStringType CompanyName { get; }
        IQBStringType Contact { get; }
        IQBAmountType CreditLimit { get; }
        IQBBaseRef CurrencyRef { get; }
        IQBStringType Email { get; }
        IQBStringType Fax { get; }
        IQBStringType FirstName { get; }
        IQBBoolType IsActive { get; }
        IQBBoolType IsVendorEligibleFor1099 { get; }
        IQBStringType JobTitle { get; }
        IQBStringType LastName { get; }
        IQBStringType MiddleName { get; }
        IQBStringType Name { get; }
        IQBStringType NameOnCheck { get; }
        IQBStringType Notes { get; }
        IQBStringType Phone { get; }
        IQBStringType Salutation { get; }
        IAddress ShipAddress { get; }
        IQBBaseRef TermsRef { get; }
        IAddress VendorAddress { get; }
        IQBStringType VendorTaxIdent { get; }
        IQBBaseRef VendorTypeRef { get; }
    }
    public interface IVendorListFilter
    {
        IQBENActiveStatusType ActiveStatus { get; }
        IQBDateTimeType FromModifiedDate { get; }
    }
    public interface IVendorMod
    {
        IQBStringType AccountNumber { get; }
        IQBStringType AltContact { get; }
        IQBStringType AltPhone { get; }
        IQBBaseRef BillingRateRef { get; }
        IQBBaseRef ClassRef { get; }
        IQBStringType CompanyName { get; }
        IQBStringType Contact { get; }
        IQBAmountType CreditLimit { get; }
        IQBBaseRef CurrencyRef { get; }
        IQBStringType EditSequence { get; }
        IQBStringType Email { get; }
        IQBStringType Fax { get; }
        IQBStringType FirstName { get; }
        IQBBoolType IsActive { get; }
        IQBBoolType IsVendorEligibleFor1099 { get; }
        IQBStringType JobTitle { get; }
        IQBStringType LastName { get; }
        IQBIDType ListID { get; }
        IQBStringType MiddleName { get; }
        IQBStringType Name { get; }
        IQBStringType NameOnCheck { get; }
        IQBStringType Notes { get; }
        IQBStringType Phone { get; }
        IQBStringType Salutation { get; }
        IAddress ShipAddress { get; }
        IQBBaseRef TermsRef { get; }
        IAddress VendorAddress { get; }
        IQBStringType VendorTaxIdent { get; }
        IQBBaseRef VendorTypeRef { get; }
    }
    public interface IVendorQuery
    {
        IBSTRList IncludeRetElementList { get; }
        IORVendorListQuery ORVendorListQuery { get; }
        IBSTRList OwnerIDList { get; }
    }
    public interface IVendorRet
    {
        IDataExtRetList DataExtRetList { get; }
        IQBStringType EditSequence { get; }
        IQBStringType Email { get; }
        IQBBoolType IsActive { get; }
        IQBIDType ListID { get; }
        IQBStringType Name { get; }
        IAddress VendorAddress { get; }
    }
    public interface IVendorRetList
    {
        int Count { get; }
        IVendorRet GetAt(int index);
    }
}
