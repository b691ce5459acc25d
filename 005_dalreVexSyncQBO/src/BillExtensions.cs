/*
 * Bill setters for due date and terms; both skip empty text and log, rather than throw, on bad
 * input.
 */
using dalreVex.Sync.QBO.Properties;
using Intuit.Ipp.Core;
using Intuit.Ipp.Data;
using System;
using System.Collections;

namespace dalreVex.Sync.QBO
{
    public static class BillExtensions
    {
        /// <summary>
        /// DateTime.TryParse reads day and month order according to the machine's culture. A failed
        /// parse is only logged, and DueDate and DueDateSpecified are left unset.
        /// </summary>
        public static void SetDueDate(this Bill t, string val, ref ArrayList logData)
        {
            if (val != "")
            {
                DateTime _DueDate;
                if (DateTime.TryParse(val, out _DueDate))
                {
                    t.DueDate = _DueDate;
                    t.DueDateSpecified = true;
                }
                else
                {
                    logData.Add(string.Format(Resources.ErrorDueDate, val));
                }
            }
        }

        /// <summary>
        /// Terms are matched by Name, and the reference stores the matched term's Name and Id.
        /// </summary>
        public static void SetSalesTermRef(this Bill t, string val, ref ArrayList logData, ServiceContext context)
        {
            if (val != "")
            {
                Term obj = context.QueryTermByName(val);
                if (obj != null)
                {
                    t.SalesTermRef = new ReferenceType { name = obj.Name, Value = obj.Id };
                }
                else
                {
                    logData.Add(string.Format(Resources.ErrorTerm, val));
                }
            }
        }
    }
}
