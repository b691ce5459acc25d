/*
 * Invoice setters that parse optional text. On success they assign the value together with its
 * Specified flag; on failure they log the raw text.
 */
namespace dalreVex.Sync.QBO
{
    using System.Collections;

    using Intuit.Ipp.Core;
    using Intuit.Ipp.Data;
    using Intuit.Ipp.DataService;
    ///////////////////////////////////////////////////////////////////////

    public static class InvoiceExtensions
    {
        public static void SetDeposit(this Invoice t, string val, ref ArrayList logData)
        {
            if (val != "")
            {
                // decimal.TryParse uses the current culture. On failure, Deposit and
                // DepositSpecified are left unchanged.
                if (decimal.TryParse(val, out decimal result))
                    { t.Deposit = result; t.DepositSpecified = true; return; }
                logData.Add(string.Format(Properties.Resources.ErrorDeposit, val));
            }
        }

        public static void SetAllowIPNPayment(this Invoice t, string val, ref ArrayList logData)
        {
            if (val != "")
            {
                // bool.TryParse accepts only true or false, in any letter case, so text such as
                // yes or 1 is logged.
                if (bool.TryParse(val, out bool result))
                    { t.AllowIPNPayment = result; t.AllowIPNPaymentSpecified = true; return; }
                logData.Add(string.Format(Properties.Resources.ErrorIPNPayment, val));
            }
        }
    }
}
