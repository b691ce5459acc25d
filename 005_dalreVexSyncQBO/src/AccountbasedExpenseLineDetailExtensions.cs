/*
 * Extension setters that fill an AccountBasedExpenseLineDetail from text cells. Account, class and
 * customer are looked up by name through the ServiceContext and stored as a ReferenceType holding
 * the match's name and Id. Tax code and billable status are parsed from the text. Empty text
 * leaves a property untouched, except for the account, which is required. A missing or unknown
 * account throws ApplicationException and so stops the caller. An unknown class, customer, tax
 * code or billable value only appends a message to logData, and the line is still built without
 * that value.
 */
using dalreVex.Sync.QBO.Properties;
using Intuit.Ipp.Core;
using Intuit.Ipp.Data;
using System;
using System.Collections;

namespace dalreVex.Sync.QBO
{
    /// <summary>
    /// This package contains extension methods specific to the AccountBasedExpenseLineDetail object
    /// </summary>
    public static class AccountBasedExpenseLineDetailExtensions
    {
        /// <summary>
        /// Account is mandatory: both an empty value and a name with no match throw, so this setter
        /// never returns normally without having set AccountRef.
        /// </summary>
        public static void SetAccountRef(this AccountBasedExpenseLineDetail t, string val, ref ArrayList logData, ServiceContext context)
        {

            if (val != "")
            {
                // Lookup by Name
                Account obj = context.QueryAccountByName(val);

                if (obj != null)
                {
                    t.AccountRef = new ReferenceType { name = obj.Name, Value = obj.Id };
                }
                else
                    throw new ApplicationException(string.Format(Resources.ErrorAccount, val));
            }
            else
                throw new ApplicationException(Resources.ErrorItemRequired);
        }

        /// <summary>
        /// An unmatched class name is logged rather than thrown, so the line is still created, only
        /// without a ClassRef.
        /// </summary>
        public static void SetClassRef(this AccountBasedExpenseLineDetail t, string val, ref ArrayList logData, ServiceContext context)
        {
            if (val != "")
            {
                Class obj = context.QueryClassByName(val);
                if (obj != null)
                {
                    t.ClassRef = new ReferenceType { name = obj.Name, Value = obj.Id };
                }
                else
                {
                    logData.Add(string.Format(Resources.ErrorClass, val));
                }
            }
        }

        /// <summary>
        /// Customer is matched on DisplayName rather than Name, and the reference stores the
        /// DisplayName of the match as its name.
        /// </summary>
        public static void SetCustomerRef(this AccountBasedExpenseLineDetail t, string val, ref ArrayList logData, ServiceContext context)
        {
            if (val != "")
            {
                Customer obj = context.QueryCustomerByDisplayName(val);

                if (obj != null)
                {
                    t.CustomerRef = new ReferenceType { name = obj.DisplayName, Value = obj.Id };
                }
                else
                {
                    logData.Add(string.Format(Resources.ErrorCustomer, val));
                }
            }
        }

        public static void SetTaxCodeRef(this AccountBasedExpenseLineDetail t, string val, ref ArrayList logData)
        {

            if (val != "")
            {

                // The switch is case-sensitive. "TAX" and "NON" pass straight through as the code
                // value, and anything else is tried as a boolean. So "True" becomes TAX and
                // "false" becomes NON, while "tax" or "yes" fail TryParse and are only logged.
                switch(val)
                {
                    case "TAX":
                        t.TaxCodeRef = new ReferenceType { Value = "TAX" };
                        break;
                    case "NON":
                        t.TaxCodeRef = new ReferenceType { Value = "NON" };
                        break;
                    default:
                        bool tf;
                        if (bool.TryParse(val, out tf))
                        {
                            if (tf)
                            {
                                t.TaxCodeRef = new ReferenceType { Value = "TAX" };
                            }
                            else
                            {
                                t.TaxCodeRef = new ReferenceType { Value = "NON" };
                            }
                        }
                        else
                        {
                            logData.Add(string.Format(Resources.ErrorTaxable, val));
                        }
                        break;
                }
            }
        }

        public static void SetBillableStatus(this AccountBasedExpenseLineDetail t, string val, ref ArrayList logData)
        {
            if (val != "")
            {
                bool tf;
                if (bool.TryParse(val, out tf))
                {
                    if (tf)
                    {
                        t.BillableStatus = BillableStatusEnum.Billable;
                    }
                    else
                    {
                        t.BillableStatus = BillableStatusEnum.NotBillable;
                    }
                    // Setting BillableStatusSpecified marks the enum as present; without it the
                    // serializer would leave BillableStatus out even though it was assigned.
                    t.BillableStatusSpecified = true;
                }
                else
                {
                    logData.Add(string.Format(Resources.ErrorBillable, val));
                }
            }
        }
    }
}
