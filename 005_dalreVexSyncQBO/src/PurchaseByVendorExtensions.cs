/*
 * Setters for the vendor, payable account and tax calculation mode of vendor purchase documents.
 * SetVendorRef is strict: it throws an ApplicationException for an empty value or an unknown
 * display name, so it returns only after VendorRef is set. SetAPAccountRef and
 * SetGlobalTaxCalculation skip empty text and log values they cannot resolve.
 */
namespace dalreVex.Sync.QBO
{
    using System;
    using System.Collections;

    using Intuit.Ipp.Core;
    using Intuit.Ipp.Data;
    using Intuit.Ipp.DataService;
    ///////////////////////////////////////////////////////////////////////

    public static class PurchaseByVendorExtensions
    {
        public static void SetVendorRef(this PurchaseByVendor t, string val, ref ArrayList logData, ServiceContext context)
        {
            if (val != "")
            {
                // The vendor is matched by display name, and the reference keeps the match's
                // DisplayName and Id.
                var result = context.QueryVendorByDisplayName(val);
                if (result != null)
                {
                    t.VendorRef = new()
                    {
                        name  = result.DisplayName,
                        Value = result.Id
                    };
                    return;
                }
                throw new ApplicationException(string.Format(Properties.Resources.ErrorVendor, val));
            }
            throw new ApplicationException(Properties.Resources.ErrorVendorRequired );
        }
        public static void SetAPAccountRef(this PurchaseByVendor t, string val, ref ArrayList logData, ServiceContext context)
        {
            if (val != "")
            {
                // The account is matched by name. With no match, APAccountRef stays unset and the
                // text is logged.
                var result = context.QueryAccountByName(val);
                if (result != null)
                {
                    t.APAccountRef = new()
                    {
                        name = result.Name,
                        Value = result.Id
                    };
                    return;
                }
                logData.Add(string.Format(Properties.Resources.ErrorAccount, val));
            }
        }
        public static void SetGlobalTaxCalculation(this PurchaseByVendor t, string val, ref ArrayList logData)
        {
            if (val != "")
            {
                // Upper-casing makes the match case-insensitive, so TaxInclusive and taxinclusive
                // both map to TaxInclusive. Spellings with spaces or other variations fall through
                // to the log.
                switch (val.ToUpper())
                {
                    case "TAXEXCLUDED"   : t.GlobalTaxCalculation = GlobalTaxCalculationEnum.TaxExcluded   ; t.GlobalTaxCalculationSpecified = true; return;
                    case "TAXINCLUSIVE"  : t.GlobalTaxCalculation = GlobalTaxCalculationEnum.TaxInclusive  ; t.GlobalTaxCalculationSpecified = true; return;
                    case "NOTAPPLICABLE" : t.GlobalTaxCalculation = GlobalTaxCalculationEnum.NotApplicable ; t.GlobalTaxCalculationSpecified = true; return;
                }
                logData.Add(string.Format(Properties.Resources.ErrorGlobalTaxCalculation, val));
            }
        }
    }
}
