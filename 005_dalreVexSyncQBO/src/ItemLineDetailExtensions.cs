/*
 * Setters for an item line detail that resolve names to references, map tax flags, and reconcile
 * quantity, unit price and amount. Empty values are skipped, except by SetItemRef. SetItemRef
 * throws an ApplicationException both for an empty item and for a name with no match, so it
 * returns only after ItemRef is set. The other setters log unusable text and continue.
 * SetQtyUnitpriceReturnAmount fills in whichever of the three numbers is missing and returns the
 * amount as text for the enclosing Line.
 */
namespace dalreVex.Sync.QBO
{
    using System;
    using System.Collections;

    using Intuit.Ipp.Core;
    using Intuit.Ipp.Data;
    using Intuit.Ipp.DataService;
    using Intuit.Ipp.QueryFilter;
    ///////////////////////////////////////////////////////////////////////

    public static class ItemLineDetailExtensions
    {
        public static void SetItemRef(this ItemLineDetail t, string val, ref ArrayList logData, ServiceContext context)
        {
            if (val != "") 
            { 
                // A match gives a reference that carries the item's Name and Id.
                var result = context.QueryItemByName(val);
                if (result != null) 
                { 
                    t.ItemRef = new ReferenceType
                    { 
                        name  = result.Name,
                        Value = result.Id 
                    }; 
                    return;
                }
                throw new ApplicationException(string.Format(Properties.Resources.ErrorItem, val));
            }
            throw new ApplicationException(Properties.Resources.ErrorItemRequired);
        }

        ///////////////////////////////////////////////////////////////////

        public static void SetClassRef(this ItemLineDetail t, string val, ref ArrayList logData, ServiceContext context)
        {
            if (val != "")
            {
                // Unlike SetItemRef, an unknown class name is only logged, and ClassRef stays
                // unset.
                var result = context.QueryClassByName(val);
                if (result != null)
                {
                    t.ClassRef = new ReferenceType
                    {
                        name = result.Name,
                        Value = result.Id
                    }; 
                    return;
                }
                logData.Add(string.Format(Properties.Resources.ErrorClass, val));
            }
        }
        public static void SetTaxCodeRef(this ItemLineDetail t, string val, ref ArrayList logData)
        {
            if (val != "")
            {
                // The codes are matched case-sensitively, so tax falls through to the default
                // branch. There, bool.TryParse maps true to TAX and false to NON, and any other
                // text is logged.
                switch (val)
                {
                    case "TAX" : t.TaxCodeRef = new ReferenceType { Value = "TAX" }; return;
                    case "NON" : t.TaxCodeRef = new ReferenceType { Value = "NON" }; return;
                    default:
                        if (bool.TryParse(val, out bool result))
                        {
                            if (result) { t.TaxCodeRef = new ReferenceType { Value = "TAX" }; }
                            else        { t.TaxCodeRef = new ReferenceType { Value = "NON" }; }
                            return;
                        }
                        break;
                }
                logData.Add(string.Format(Properties.Resources.ErrorTaxable, val));
            }
        }

        ///////////////////////////////////////////////////////////////////

        public static string SetQtyUnitpriceReturnAmount(this ItemLineDetail t, string valQty, string valUnitprice, string valAmount, ref ArrayList logData)
        {
            // Each value starts at 0, which the rules below treat as absent. Unparseable text is
            // logged and also counts as 0.
            decimal qty, unitprice, amount;
            qty = unitprice = amount = 0;

            if (valQty != "")
            {
                if (decimal.TryParse(valQty, out decimal result))
                     { qty = result; }
                else { logData.Add(string.Format(Properties.Resources.ErrorQuantity, valQty)); }
            }

            if (valUnitprice != "")
            {
                if (decimal.TryParse(valUnitprice, out decimal result))
                     { unitprice = result; }
                else { logData.Add(string.Format(Properties.Resources.ErrorUnitPrice, valUnitprice)); }
            }

            if (valAmount != "")
            {
                if (decimal.TryParse(valAmount, out decimal result))
                     { amount = result; }
                else { logData.Add(string.Format(Properties.Resources.ErrorAmount, valAmount)); }
            }

            // different combination needs special consideration at times
            if      (qty != 0 && unitprice != 0)            { amount = qty * unitprice; }
            else if (qty != 0 && amount    != 0)            { unitprice = amount / qty; }
            else if (unitprice != 0 && amount != 0)         { qty = amount / unitprice; }
            else if (amount != 0)
                                                            { qty = 1; unitprice = amount; }

            // Worked cases: qty 2 and unitprice 5 give amount 10, even if the amount column said
            // 12. qty 4 and amount 10 give unitprice 2.5. unitprice 5 and amount 20 give qty 4.
            // amount 7 alone gives qty 1 and unitprice 7. Values that are still 0 are not written.
            if (qty        != 0) { t.Qty = qty;        t.QtySpecified = true; }
            if (unitprice  != 0) 
            { 
                // The unit price goes into the choice field AnyIntuitObject, and ItemElementName
                // marks it as UnitPrice.
                t.AnyIntuitObject = unitprice; 
                t.ItemElementName = ItemChoiceType.UnitPrice; 
            }

            // A zero amount still returns 0 as text, which SetAmount parses and marks as
            // specified. Both ToString and decimal.TryParse use the current culture.
            return (amount.ToString());
        }
    }
}
