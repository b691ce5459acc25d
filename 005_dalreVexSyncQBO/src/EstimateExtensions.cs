/*
 * Estimate setters for expiration date, accepted-by and accepted date; empty text leaves each
 * property untouched.
 */
using dalreVex.Sync.QBO.Properties;
using Intuit.Ipp.Core;
using Intuit.Ipp.Data;
using System;
using System.Collections;

namespace dalreVex.Sync.QBO
{
    public static class EstimateExtensions
    {
        /// <summary>
        /// A date that DateTime.TryParse cannot read under the current culture is logged, and
        /// ExpirationDate and its Specified flag stay unset, so the builder carries on without it.
        /// </summary>
        public static void SetExpirationDate(this Estimate t, string val, ref ArrayList logData)
        {
            if (val != "")
            {
                DateTime _ExpirationDate;
                if (DateTime.TryParse(val, out _ExpirationDate))
                {
                    t.ExpirationDate = _ExpirationDate;
                    t.ExpirationDateSpecified = true;
                }
                else
                {
                    logData.Add(string.Format(Resources.ErrorExpirationDate, val));
                }
            }
        }

        /// <summary>
        /// Copies the text as-is, with no validation.
        /// </summary>
        public static void SetAcceptedBy(this Estimate t, string val)
        {
            if (val != "")
            {
                t.AcceptedBy = val;
            }
        }

        /// <summary>
        /// Follows the same parse-or-log rule as the expiration date, and AcceptedDateSpecified is
        /// set only when parsing succeeds.
        /// </summary>
        public static void SetAcceptedDate(this Estimate t, string val, ref ArrayList logData)
        {
            if (val != "")
            {
                DateTime _AcceptedDate;
                if (DateTime.TryParse(val, out _AcceptedDate))
                {
                    t.AcceptedDate = _AcceptedDate;
                    t.AcceptedDateSpecified = true;
                }
                else
                {
                    logData.Add(string.Format(Resources.ErrorAcceptedDate, val));
                }
            }
        }
    }
}
