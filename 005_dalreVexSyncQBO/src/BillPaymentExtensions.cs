/*
 * BillPayment setters that look up the vendor and AP account by name and parse the total amount.
 * Empty input is skipped for every field except the vendor, which is required.
 */
using dalreVex.Sync.QBO.Properties;
using Intuit.Ipp.Core;
using Intuit.Ipp.Data;
using System;
using System.Collections;

namespace dalreVex.Sync.QBO
{
    public static class BillPaymentExtensions
    {
        /// <summary>
        /// Vendor is required: empty text or a display name with no match throws
        /// ApplicationException, so this setter never returns normally without setting VendorRef.
        /// </summary>
        public static void SetVendorRef(this BillPayment t, string val, ref ArrayList logData, ServiceContext context)
        {

            if (val != "")
            {
                // Lookup by DisplayName
                Vendor obj = context.QueryVendorByDisplayName(val);

                if (obj != null)
                {
                    t.VendorRef = new ReferenceType { name = obj.DisplayName, Value = obj.Id };
                }
                else
                    throw new ApplicationException(string.Format(Resources.ErrorVendor, val));
            }
            else
                throw new ApplicationException(Resources.ErrorVendorRequired);
        }


        /// <summary>
        /// Unlike the vendor, an unknown AP account is only logged, and APAccountRef stays unset.
        /// </summary>
        public static void SetAPAccountRef(this BillPayment t, string val, ref ArrayList logData, ServiceContext context)
        {

            if (val != "")
            {
                // Lookup by Name
                Account obj = context.QueryAccountByName(val);

                if (obj != null)
                {
                    t.APAccountRef = new ReferenceType { name = obj.Name, Value = obj.Id };
                }
                else
                {
                    logData.Add(string.Format(Resources.ErrorAccount, val));
                }
            }
        }

        /// <summary>
        /// decimal.TryParse reads separators according to the machine's culture; for example,
        /// "1,234.50" gives 1234.50 under en-US. Text that fails to parse is logged, and TotalAmt
        /// and its Specified flag are left unset.
        /// </summary>
        public static void SetTotalAmt(this BillPayment t, string val, ref ArrayList logData)
        {

            if (val != "")
            {
                decimal _TotalAmt;
                if (decimal.TryParse(val, out _TotalAmt))
                {
                    t.TotalAmt = _TotalAmt;
                    t.TotalAmtSpecified = true;
                }
                else
                {
                    logData.Add(string.Format(Resources.ErrorAmount, val));
                }

            }
        }
    }
}
