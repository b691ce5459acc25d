/*
 * Setters on the Transaction base type, usable by any derived transaction; SetDocNumberSales in
 * the sales extensions calls one of them. Each setter skips an empty string. Parsed or looked-up
 * values are set with their Specified flags where the field needs one. Failures are logged to the
 * shared list, not thrown.
 */
using System;
using System.Collections;
using Intuit.Ipp.Data;
using Intuit.Ipp.Core;

namespace dalreVex.Sync.QBO
{
    public static class TransactionExtensions
    {
        public static void SetDepartmentRef(this Transaction t, string val, ref ArrayList logData, ServiceContext context)
        {
            if (val != "")
            {
                Department d = context.QueryDepartmentByName(val);
                if (d != null)
                {
                    var dRef = new ReferenceType
                    {
                        name = d.Name,
                        Value = d.Id
                    };
                    t.DepartmentRef = dRef;
                }
                else
                {
                    logData.Add(string.Format(Properties.Resources.ErrorDepartment, val));
                }
            }
        }

        /// <summary>
        /// Sets only the number. SetDocNumberSales adds the switch that turns automatic numbering
        /// off.
        /// </summary>
        public static void SetDocNumber(this Transaction t, string val)
        {
            if (val != "")
            {
                t.DocNumber = val;
            }
        }

        /// <summary>
        /// Parsed with the current culture's decimal rules. An unparseable rate is logged, and
        /// ExchangeRate stays unspecified.
        /// </summary>
        public static void SetExchangeRate(this Transaction t, string val, ref ArrayList logData)
        {
            if (val != "")
            {
                decimal temp;
                if (decimal.TryParse(val, out temp))
                {
                    t.ExchangeRate = temp;
                    t.ExchangeRateSpecified = true;
                }
                else
                {
                    logData.Add(string.Format(Properties.Resources.ErrorExchangeRate, val));
                }
            }
        }

        public static void SetPrivateNote(this Transaction t, string val)
        {
            if (val != "")
            {
                t.PrivateNote = val;
            }
        }

        public static void SetTxnDate(this Transaction t, string val, ref ArrayList logData)
        {
            if (val != "")
            {
                DateTime temp;
                if (DateTime.TryParse(val, out temp))
                {
                    t.TxnDate = temp;
                    t.TxnDateSpecified = true;
                }
                else
                {
                    logData.Add(string.Format(Properties.Resources.ErrorTxnDate, val));
                }
            }
        }

        /// <summary>
        /// Replaces TxnTaxDetail with a new object holding only the tax code reference, so any tax
        /// detail set earlier on the transaction is discarded.
        /// </summary>
        public static void SetTxnTaxCodeRef(this Transaction t, string val, ref ArrayList logData, ServiceContext context)
        {
            if (val != "")
            {
                TaxCode tc = context.QueryTaxCodeByName(val);
                if (tc != null)
                {
                    var tcRef = new ReferenceType
                    {
                        name = tc.Name,
                        Value = tc.Id
                    };
                    var td = new TxnTaxDetail
                    {
                        TxnTaxCodeRef = tcRef
                    };
                    t.TxnTaxDetail = td;
                }
                else
                {
                    logData.Add(string.Format(Properties.Resources.ErrorTaxCode, val));
                }
            }
        }

        /// <summary>
        /// The status text is passed through as given, with no check against allowed values.
        /// </summary>
        public static void SetTxnStatus(this Transaction t, string val)
        {
            if (val != "")
            {
                t.TxnStatus = val;
            }
        }
    }
}
