/*
 * Setters for an item-based expense line detail. An empty value leaves the field unset, a usable
 * value fills it, and anything else is logged rather than thrown.
 */
namespace dalreVex.Sync.QBO
{
    using System.Collections;

    using Intuit.Ipp.Core;
    using Intuit.Ipp.Data;
    using Intuit.Ipp.DataService;
    ///////////////////////////////////////////////////////////////////////

    public static class ItemBasedExpenseLineDetailExtensions
    {
        public static void SetBillableStatus(this ItemBasedExpenseLineDetail t, string val, ref ArrayList logData)
        {
            if (val != "")
            {
                // true maps to Billable and false maps to NotBillable. BillableStatusSpecified is
                // set only in this branch.
                if (bool.TryParse(val, out bool result))
                {
                    t.BillableStatus = result
                                     ? BillableStatusEnum.Billable
                                     : BillableStatusEnum.NotBillable;
                    t.BillableStatusSpecified = true; return;
                }
                logData.Add(string.Format(Properties.Resources.ErrorBillable, val));
            }
        }
        public static void SetCustomerRef(this ItemBasedExpenseLineDetail t, string val,
                                          ref ArrayList logData, ServiceContext context)
        {
            if (val != "")
            {
                // The customer is matched by display name. A match fills CustomerRef with its
                // DisplayName and Id. With no match, CustomerRef stays unset and the text is
                // logged.
                var result = context.QueryCustomerByDisplayName(val);
                if (result != null)
                {
                    t.CustomerRef = new ReferenceType
                    {
                        name  = result.DisplayName,
                        Value = result.Id
                    };
                    return;
                }
                logData.Add(string.Format(Properties.Resources.ErrorCustomer, val));
            }
        }
    }
}
