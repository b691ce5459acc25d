/*
 * Turns each row of a 26-column DataTable into a QuickBooks TimeActivity and adds it through the
 * DataService, with one service call per row. ValidateTable checks the whole table first. A table
 * with no rows, a different column count, or any row lacking both an employee and a vendor is
 * rejected before anything is sent. Fields come from columns 9 through 25 and are applied by the
 * TimeActivityExtensions setters. Those setters log bad values but throw for an unknown customer
 * or item.
 */
using System;
using System.Data;
using System.Collections;
using Intuit.Ipp.Data;
using Intuit.Ipp.Core;
using Intuit.Ipp.DataService;

namespace dalreVex.Sync.QBO
{
    class TimeActivityBuilder
    {
        public TimeActivityBuilder()
        {
        }

        public Boolean AddRecord(DataTable dt, ServiceContext context, DataService service, ref ArrayList logData)
        {
            if (ValidateTable(dt, logData))
            {
                for (int i = 0; i < dt.Rows.Count; i++)
                {
                    TimeActivity ta = new TimeActivity();
                    // Every cell read below is cast to string, so a DBNull or non-string value
                    // throws InvalidCastException. By that point, earlier rows have already been
                    // added to the service.
                    Object[] rowItems = dt.Rows[i].ItemArray;

                    ta.SetTxnDate((string)rowItems[9], ref logData);
                    ta.SetEmployeeOrVendorRef((string)rowItems[10], (string)rowItems[11], ref logData, context);
                    ta.SetBillableStatus((string)rowItems[12], ref logData);
                    ta.SetCustomerRef((string)rowItems[13], ref logData, context);
                    ta.SetDepartmentRef((string)rowItems[14], ref logData, context);
                    ta.SetItemRef((string)rowItems[15], ref logData, context);
                    ta.SetClassRef((string)rowItems[16], ref logData, context);
                    ta.SetTaxable((string)rowItems[17], ref logData);
                    ta.SetHourlyRate((string)rowItems[18], ref logData);
                    ta.SetHours((string)rowItems[19], ref logData);
                    ta.SetMinutes((string)rowItems[20], ref logData);
                    ta.SetStartTime((string)rowItems[21], ref logData);
                    ta.SetEndTime((string)rowItems[22], ref logData);
                    ta.SetBreakHours((string)rowItems[23], ref logData);
                    ta.SetBreakMinutes((string)rowItems[24], ref logData);
                    ta.SetDescription((string)rowItems[25], ref logData);

                    // Add returns the stored record, and its Id is logged as confirmation for this
                    // row.
                    TimeActivity addedTA = service.Add<TimeActivity>(ta);
                    logData.Add(string.Format(Properties.Resources.TimeActivityAdded, addedTA.Id));
                }
                return true;
            }
            return false;
        }

        /// <summary>
        /// The checks run in order and stop at the first failure, each logging one message. Column
        /// 10 holds the employee name and column 11 the vendor name, the same columns AddRecord
        /// passes to SetEmployeeOrVendorRef.
        /// </summary>
        private Boolean ValidateTable(DataTable dt, ArrayList logData)
        {
            if (dt.Rows.Count == 0)
            {
                logData.Add(Properties.Resources.ErrorRows);
                return false;
            }
            else if (dt.Columns.Count != 26)
            {
                logData.Add(Properties.Resources.ErrorSchema);
                return false;
            }
            else
            {
                //validate empl/vendor
                foreach (DataRow dr in dt.Rows)
                {
                    string eVal = (string)dr[10];
                    string vVal = (string)dr[11];

                    if (eVal == "" && vVal == "")
                    {
                        logData.Add(Properties.Resources.ErrorEmployeeVendorRequired);
                        return false;
                    }
                }
            }
            return true;
        }
    }
}
