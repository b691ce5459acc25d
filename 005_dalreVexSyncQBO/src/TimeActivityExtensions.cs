/*
 * Extension setters that fill a TimeActivity from text values. Each ignores an empty string.
 * Otherwise it parses the value or looks up a named record through ServiceContext, then sets the
 * field together with its Specified flag, or appends a formatted error to the shared log and
 * leaves the field unset. SetCustomerRef and SetItemRef instead throw ApplicationException for a
 * name that is not found, which stops the calling builder. The employee or vendor goes into a
 * single choice slot whose element name records which kind it is.
 */
using System;
using System.Collections;
using Intuit.Ipp.Data;
using Intuit.Ipp.Core;

namespace dalreVex.Sync.QBO
{
    public static class TimeActivityExtensions
    {
        public static void SetTxnDate(this TimeActivity t, string val, ref ArrayList logData)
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
        /// The employee takes precedence: when both names are given, the vendor value is ignored.
        /// NameOf is set before the lookup, so a name that is not found still marks the activity as
        /// Employee or Vendor. In that case no reference is attached, and only a log entry records
        /// the miss.
        /// </summary>
        public static void SetEmployeeOrVendorRef(this TimeActivity t, string employeeVal, string vendorVal, ref ArrayList logData, ServiceContext context)
        {
            if (employeeVal != "")
            {
                t.NameOf = TimeActivityTypeEnum.Employee;
                t.NameOfSpecified = true;
                Employee e = context.QueryEmployeeByDisplayName(employeeVal);
                if (e != null)
                {
                    // The reference goes into the shared AnyIntuitObject slot. ItemElementName
                    // tells the serializer to write it as EmployeeRef rather than VendorRef.
                    t.ItemElementName = ItemChoiceType5.EmployeeRef;
                    var eRef = new ReferenceType
                    {
                        name = e.DisplayName,
                        Value = e.Id
                    };
                    t.AnyIntuitObject = eRef;
                }
                else
                {
                    logData.Add(string.Format(Properties.Resources.ErrorEmployee, employeeVal));
                }
            }
            else if (vendorVal != "")
            {
                t.NameOf = TimeActivityTypeEnum.Vendor;
                t.NameOfSpecified = true;
                Vendor v = context.QueryVendorByDisplayName(vendorVal);
                if (v != null)
                {
                    t.ItemElementName = ItemChoiceType5.VendorRef;
                    var eRef = new ReferenceType
                    {
                        name = v.DisplayName,
                        Value = v.Id
                    };
                    t.AnyIntuitObject = eRef;
                }
                else
                {
                    logData.Add(string.Format(Properties.Resources.ErrorVendor, vendorVal));
                }
            }
            else
            {
                // Reached only when both inputs are empty. TimeActivityBuilder.ValidateTable
                // already rejects such rows before calling.
                logData.Add(Properties.Resources.ErrorEmployeeVendorRequired);
            }
        }

        /// <summary>
        /// Both parsed values are recorded: true gives Billable and false gives NotBillable. This
        /// differs from the sales print and email flags, where false sets nothing.
        /// </summary>
        public static void SetBillableStatus(this TimeActivity t, string val, ref ArrayList logData)
        {
            if (val != "")
            {
                bool temp;
                if (bool.TryParse(val, out temp))
                {
                    if (temp)
                    {
                        t.BillableStatus = BillableStatusEnum.Billable;
                    }
                    else
                    {
                        t.BillableStatus = BillableStatusEnum.NotBillable;
                    }
                    t.BillableStatusSpecified = true;
                }
                else
                {
                    logData.Add(string.Format(Properties.Resources.ErrorBillable, val));
                }
            }
        }

        /// <summary>
        /// An empty customer is allowed here, unlike the sales version. A non-empty name the query
        /// cannot find still throws rather than being logged.
        /// </summary>
        public static void SetCustomerRef(this TimeActivity t, string val, ref ArrayList logData, ServiceContext context)
        {
            if (val != "")
            {
                Customer customer = context.QueryCustomerByDisplayName(val);
                if (customer != null)
                {
                    var cRef = new ReferenceType
                    {
                        name = customer.DisplayName,
                        Value = customer.Id
                    };
                    t.CustomerRef = cRef;
                }
                else
                {
                    throw new System.ApplicationException(string.Format(Properties.Resources.ErrorCustomer, val));
                }
            }
        }

        public static void SetDepartmentRef(this TimeActivity t, string val, ref ArrayList logData, ServiceContext context)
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
        /// A name the item query cannot find throws, like the customer setter. Department and class
        /// misses are only logged.
        /// </summary>
        public static void SetItemRef(this TimeActivity t, string val, ref ArrayList logData, ServiceContext context)
        {
            if (val != "")
            {
                Item item = context.QueryItemByName(val);
                if (item != null)
                {
                    var iRef = new ReferenceType
                    {
                        name = item.Name,
                        Value = item.Id
                    };
                    t.ItemRef = iRef;
                }
                else
                {
                    throw new System.ApplicationException(string.Format(Properties.Resources.ErrorItem, val));
                }
            }
        }

        public static void SetClassRef(this TimeActivity t, string val, ref ArrayList logData, ServiceContext context)
        {
            if (val != "")
            {
                Class c = context.QueryClassByName(val);
                if (c != null)
                {
                    var cRef = new ReferenceType
                    {
                        name = c.Name,
                        Value = c.Id
                    };
                    t.ClassRef = cRef;
                }
                else
                {
                    logData.Add(string.Format(Properties.Resources.ErrorClass, val));
                }
            }
        }

        public static void SetTaxable(this TimeActivity t, string val, ref ArrayList logData)
        {
            if (val != "")
            {
                bool temp;
                if (bool.TryParse(val, out temp))
                {
                    t.Taxable = temp;
                    t.TaxableSpecified = true;
                }
                else
                {
                    logData.Add(string.Format(Properties.Resources.ErrorTaxable, val));
                }
            }
        }

        /// <summary>
        /// decimal.TryParse follows the current culture, so the same text can yield different rates
        /// on machines with different decimal separators.
        /// </summary>
        public static void SetHourlyRate(this TimeActivity t, string val, ref ArrayList logData)
        {
            if (val != "")
            {
                decimal temp;
                if (decimal.TryParse(val, out temp))
                {
                    t.HourlyRate = temp;
                    t.HourlyRateSpecified = true;
                }
                else
                {
                    logData.Add(string.Format(Properties.Resources.ErrorHourlyRate, val));
                }
            }
        }

        /// <summary>
        /// Accepts whole numbers only. A value such as 1.5 fails int.TryParse and is logged, so
        /// fractions of an hour have to be given through SetMinutes.
        /// </summary>
        public static void SetHours(this TimeActivity t, string val, ref ArrayList logData)
        {
            if (val != "")
            {
                int temp;
                if (int.TryParse(val, out temp))
                {
                    t.Hours = temp;
                    t.HoursSpecified = true;
                }
                else
                {
                    logData.Add(string.Format(Properties.Resources.ErrorHours, val));
                }
            }
        }

        public static void SetMinutes(this TimeActivity t, string val, ref ArrayList logData)
        {
            if (val != "")
            {
                int temp;
                if (int.TryParse(val, out temp))
                {
                    t.Minutes = temp;
                    t.MinutesSpecified = true;
                }
                else
                {
                    logData.Add(string.Format(Properties.Resources.ErrorMinutes, val));
                }
            }
        }

        /// <summary>
        /// Parsed as a full DateTime, so a bare time such as 09:30 lands on the current date.
        /// </summary>
        public static void SetStartTime(this TimeActivity t, string val, ref ArrayList logData)
        {
            if (val != "")
            {
                DateTime temp;
                if (DateTime.TryParse(val, out temp))
                {
                    t.StartTime = temp;
                    t.StartTimeSpecified = true;
                }
                else
                {
                    logData.Add(string.Format(Properties.Resources.ErrorStartTime, val));
                }
            }
        }

        public static void SetEndTime(this TimeActivity t, string val, ref ArrayList logData)
        {
            if (val != "")
            {
                DateTime temp;
                if (DateTime.TryParse(val, out temp))
                {
                    t.EndTime = temp;
                    t.EndTimeSpecified = true;
                }
                else
                {
                    logData.Add(string.Format(Properties.Resources.ErrorEndTime, val));
                }
            }
        }

        /// <summary>
        /// Break hours and break minutes are stored independently, with no check that they fit
        /// between the start and end times.
        /// </summary>
        public static void SetBreakHours(this TimeActivity t, string val, ref ArrayList logData)
        {
            if (val != "")
            {
                int temp;
                if (int.TryParse(val, out temp))
                {
                    t.BreakHours = temp;
                    t.BreakHoursSpecified = true;
                }
                else
                {
                    logData.Add(string.Format(Properties.Resources.ErrorBreakHours, val));
                }
            }
        }

        public static void SetBreakMinutes(this TimeActivity t, string val, ref ArrayList logData)
        {
            if (val != "")
            {
                int temp;
                if (int.TryParse(val, out temp))
                {
                    t.BreakMinutes = temp;
                    t.BreakMinutesSpecified = true;
                }
                else
                {
                    logData.Add(string.Format(Properties.Resources.ErrorBreakMinutes, val));
                }
            }
        }

        /// <summary>
        /// Descriptions over 4000 characters are dropped whole, not truncated. For example, 4000
        /// characters are kept, while 4001 are logged with the full text and Description stays
        /// unset.
        /// </summary>
        public static void SetDescription(this TimeActivity t, string val, ref ArrayList logData)
        {
            if (val != "")
            {
                if (val.Length > 4000)
                {
                    logData.Add(string.Format(Properties.Resources.ErrorDescription, val));
                }
                else
                {
                    t.Description = val;
                }
            }
        }
    }
}
