// Stands in for the QBFC13 interop enumerations that the QuickBooks code names (numbers chosen by this stand-in, matching the codes the callers compare with).
namespace QBFC13Lib
{
    /// <summary>
    /// QuickBooks' ENActiveStatus also has asInactiveOnly, which this stub lacks.
    /// </summary>
    public enum ENActiveStatus { asActiveOnly, asAll }
    public enum ENBillableStatus { bsBillable, bsNotBillable }
    public enum ENOpenMode { omDontCare }
    /// <summary>
    /// QuickBooks' ENPaidStatus also has psPaidOnly, which this stub lacks.
    /// </summary>
    public enum ENPaidStatus { psAll, psNotPaidOnly }
    public enum ENPersonalDataPrefType { pdptNotNeeded }
    public enum ENPriceLevelType { pltFixedPercentage, pltPerItem }
    public enum ENRqOnError { roeStop, roeContinue }
    public enum ENTxnDataExtType { tdetSalesOrder }
    public enum ENUnattendedModePrefType { umptRequired }
    public enum ENORSalesOrderLineRet { orsolrSalesOrderLineRet, orsolrSalesOrderLineGroupRet }

    public enum ENORItemRet
    {
        orirItemServiceRet = 0, orirItemNonInventoryRet = 1, orirItemOtherChargeRet = 2, orirItemInventoryRet = 3,
        orirItemInventoryAssemblyRet = 4, orirItemSubtotalRet = 6, orirItemDiscountRet = 7, orirItemPaymentRet = 8, orirItemGroupRet = 11
    }

    // Each query response also answers to the name of the list it carries (rtXRetList = rtXQueryRs).
    public enum ENResponseType
    {
        rtCustomerQueryRs = 1015, rtCustomerAddRs = 1016, rtSalesReceiptAddRs = 1043, rtBillAddRs = 1048, rtCustomerModRs = 1057,
        rtPurchaseOrderAddRs = 1096, rtEstimateAddRs = 1104, rtBillPaymentCreditCardAddRs = 1131, rtBillPaymentCheckAddRs = 1140,
        rtDataExtModRs = 1201, rtEmployeeQueryRs, rtHostQueryRs, rtInvoiceAddRs, rtInvoiceQueryRs, rtItemQueryRs, rtItemReceiptAddRs,
        rtItemSalesTaxQueryRs, rtPriceLevelQueryRs, rtReceivePaymentAddRs, rtSalesOrderAddRs, rtSalesOrderQueryRs, rtSalesRepQueryRs,
        rtSalesTaxCodeQueryRs, rtTimeTrackingAddRs, rtVendorAddRs, rtVendorModRs, rtVendorQueryRs,
        rtCustomerRetList = rtCustomerQueryRs, rtEmployeeRetList = rtEmployeeQueryRs, rtInvoiceRetList = rtInvoiceQueryRs,
        rtItemSalesTaxRetList = rtItemSalesTaxQueryRs, rtORItemRetList = rtItemQueryRs, rtPriceLevelRetList = rtPriceLevelQueryRs,
        rtSalesOrderRetList = rtSalesOrderQueryRs, rtSalesRepRetList = rtSalesRepQueryRs, rtSalesTaxCodeRetList = rtSalesTaxCodeQueryRs,
        rtVendorRetList = rtVendorQueryRs
    }
}
