/*
 * Line setters that ignore empty text. SetAmount parses the amount string from the reconciled line
 * detail and logs it when it is not a number.
 */
namespace dalreVex.Sync.QBO
{
    using System.Collections;

    using Intuit.Ipp.Core;
    using Intuit.Ipp.Data;
    using Intuit.Ipp.DataService;
    ///////////////////////////////////////////////////////////////////////

    public static class LineExtensions
    {
        public static void SetDescription(this Line t, string val)
        {
            if (val != "") { t.Description = val; }
        }

        public static void SetAmount(this Line t, string val, ref ArrayList logData)
        {
            if (val != "") 
            {
                // Amount and AmountSpecified are set together so that the value is serialized. On
                // a parse failure both stay as they were.
                if (decimal.TryParse(val, out decimal result))
                    { t.Amount = result; t.AmountSpecified = true; return; }
                logData.Add(string.Format(Properties.Resources.ErrorAmount, val));
            }
        }
    }
}
