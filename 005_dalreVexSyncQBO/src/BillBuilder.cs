/*
 * Turns one bill, held as rows of a 38-column DataTable, into a QuickBooks Online Bill and posts
 * it through the DataService. AddRecord first runs ValidateTable. Header values such as vendor,
 * dates, department, AP account, terms and note come from the first row only, while every row
 * contributes expense lines. The extension setters either throw ApplicationException or append to
 * logData, so the shared list collects warnings for the whole record. After Add, any custom field
 * text is written by a second, sparse Update into the custom field slots the created bill came
 * back with.
 */
using dalreVex.Sync.QBO.Properties;
using Intuit.Ipp.Core;
using Intuit.Ipp.Data;
using Intuit.Ipp.DataService;
using System;
using System.Collections;
using System.Data;

namespace dalreVex.Sync.QBO
{
    /// <summary>
    /// Holds no fields, so one instance can be reused for many calls; all per-bill state lives in
    /// AddRecord's locals.
    /// </summary>
    class BillBuilder
    {
        /// <summary>
        /// Creates new instance of BillBuilder
        /// </summary>
        public BillBuilder()
        {
        }

        /// <summary>
        /// Method to add new bill
        /// </summary>
        /// <param name="dt">datatable of bill</param>
        /// <returns>True if sucess, false otherwise</returns>
        public bool AddRecord(DataTable dt, ServiceContext context, DataService service, ref ArrayList logData)
        {
            // When validation fails, the method returns false with one logged reason, and nothing
            // is sent to the service.
            if (ValidateTable(dt, logData))
            {
                // Create the bill with only required data and item details 
                Bill bill = new Bill();
                // Every cell is cast straight to string, so each column read must hold text (empty
                // text, not DBNull); a DBNull cell makes the cast throw.
                object[] itemArray = dt.Rows[0].ItemArray;

                // VendorRef 
                bill.SetVendorRef((string)itemArray[9], ref logData, context);

                bill.SetDocNumber((string)itemArray[10]);
                bill.SetDueDate((string)itemArray[15], ref logData);
                bill.SetTxnDate((string)itemArray[11], ref logData);
                bill.SetDepartmentRef((string)itemArray[12],ref logData, context);
                bill.SetAPAccountRef((string)itemArray[13],ref logData, context);
                bill.SetSalesTermRef((string)itemArray[14],ref logData, context);
                bill.SetExchangeRate((string)itemArray[16], ref logData);
                bill.SetPrivateNote((string)itemArray[17]);

                // Set Liability Details
                // ItemRef 
                int line_count = 0;
                // This first pass only counts lines so the array can be sized. A row with both an
                // item (column 29) and an account (column 22) yields two lines, so rows of
                // item+account, item only and account only give 4.
                for (int i=0;i<dt.Rows.Count;i++)
                {
                    itemArray = dt.Rows[i].ItemArray;

                    string itemRef = (string)itemArray[29];
                    string accountRef = (string)itemArray[22];

                    if (itemRef != "") { line_count++; }
                    if (accountRef != "") { line_count++; }
                }
                Line[] lines = new Line[line_count];

                // The counter is reset and reused as the write index for the second pass, which
                // must visit the rows in the same order with the same two tests as the counting
                // pass so the array is filled exactly.
                line_count = 0;
                for (int i = 0; i < dt.Rows.Count; i++)
                {
                    itemArray = dt.Rows[i].ItemArray;

                    string itemRef = (string)itemArray[29];
                    string accountRef = (string)itemArray[22];

                    // Item-based line built from columns 29 to 37. Columns 33 to 35 feed
                    // SetQtyUnitpriceReturnAmount, and the value it returns becomes the line
                    // amount.
                    if (itemRef != "")
                    {
                        Line line = new Line();
                        line.DetailType = LineDetailTypeEnum.ItemBasedExpenseLineDetail;
                        line.DetailTypeSpecified = true;

                        ItemBasedExpenseLineDetail detail = new ItemBasedExpenseLineDetail();
                        detail.SetItemRef(itemRef, ref logData, context);
                        detail.SetClassRef((string)itemArray[30], ref logData, context);
                        detail.SetCustomerRef((string)itemArray[31], ref logData, context);

                        line.SetDescription((string)itemArray[32]);

                        var tmp = detail.SetQtyUnitpriceReturnAmount((string)itemArray[34], (string)itemArray[33], (string)itemArray[35], ref logData);
                        line.SetAmount(tmp, ref logData);

                        detail.SetTaxCodeRef((string)itemArray[36],ref logData);
                        detail.SetBillableStatus((string)itemArray[37],ref logData);

                        line.AnyIntuitObject = detail;
                        lines[line_count] = line;
                        line_count++;
                    }
                    // Account-based line built from columns 22 to 28, with the amount taken
                    // directly from column 27. Both blocks can fire for the same row, and the item
                    // line is then stored first.
                    if (accountRef != "")
                    {
                        Line line1 = new Line();
                        line1.DetailType = LineDetailTypeEnum.AccountBasedExpenseLineDetail;
                        line1.DetailTypeSpecified = true;

                        AccountBasedExpenseLineDetail detail = new AccountBasedExpenseLineDetail();
                        detail.SetAccountRef((string)itemArray[22],ref logData, context);
                        detail.SetClassRef((string)itemArray[23],ref logData, context);
                        detail.SetCustomerRef((string)itemArray[24],ref logData, context);

                        line1.SetDescription((string)itemArray[25]);
                        
                        detail.SetTaxCodeRef((string)itemArray[26],ref logData);

                        line1.SetAmount((string)itemArray[27],ref logData);
                        detail.SetBillableStatus((string)itemArray[28],ref logData);

                        line1.AnyIntuitObject = detail;
                        lines[line_count] = line1;
                        line_count++;

                    }
                }
              
                bill.Line = lines;
                // Add returns the bill as the service created it; its Id, SyncToken and
                // CustomField array are what the follow-up update relies on.
                Bill newBill = service.Add<Bill>(bill);
                
                // Set the custom fields
                if (newBill.CustomField != null && newBill.CustomField.Length > 0)
                {
                    // itemArray still holds the last row read by the line loop, so the three
                    // custom field values in columns 19 to 21 come from the last row, not the
                    // first.
                    string[] custom_strings = { (string)itemArray[19], (string)itemArray[20], (string)itemArray[21] };

                    // Only seem to be able to write into existing fields

                    // As String Exist need to refresh it
                    if (custom_strings[0] != "" ||
                        custom_strings[1] != "" ||
                        custom_strings[2] != "")
                    {
                        // Create a new object for circle ref issues
                        Bill tmpbill = new Bill();

                        // Id and the SyncToken just returned identify the saved bill, so the
                        // update applies to the version that Add produced.
                        tmpbill.Id = newBill.Id;
                        tmpbill.SyncToken = newBill.SyncToken;
                        // Sparse update: only the fields set on this otherwise empty Bill are
                        // changed, so the header and lines written by Add stay as they are.
                        tmpbill.sparse = true;
                        tmpbill.sparseSpecified = true;
                        tmpbill.CustomField = new CustomField[newBill.CustomField.Length];
                        for (int i = 0; i < newBill.CustomField.Length; i++)
                        {
                            tmpbill.CustomField[i] = newBill.CustomField[i];
                            // Slot i receives custom_strings[i], so the returned custom field
                            // definitions map in order to columns 19, 20 and 21, and an empty cell
                            // is written as empty text.
                            tmpbill.CustomField[i].AnyIntuitObject = custom_strings[i];
                        }
                        service.Update(tmpbill);
                    }
                }

                // The success message uses the DocNumber held by the created bill that the service
                // returned.
                logData.Add(string.Format(Resources.BillAdded, newBill.DocNumber));

                return true;
            }
            return false;
        }

        /// <summary>
        /// Validates the datatable for a new record
        /// </summary>
        /// <param name="dt">current datatable</param>
        /// <returns>true if valid, false otherwise</returns>
        private bool ValidateTable(DataTable dt, ArrayList logData)
        {
            // Checks stop at the first failure, so exactly one reason is logged.
            if (dt.Rows.Count <= 0)
            {
                logData.Add(Resources.ErrorRows);
                return false;
            }
            // Exactly 38 columns are required because AddRecord reads cells by fixed position, up
            // to index 37.
            if (dt.Columns.Count != 38)
            {
                logData.Add(Resources.ErrorSchema);
                return false;
            }

            // Every row must carry a vendor in column 9, even though AddRecord only uses the
            // vendor from row 0.
            foreach (DataRow row in dt.Rows)
            {
                if ((string)row[9] == "")
                {
                    logData.Add(Resources.ErrorVendorRequired);
                    return false;
                }
                // A row with neither an item nor an account is rejected, so each accepted row
                // yields at least one line.
                if ((string)row[29] == "" && (string)row[22] == "")
                {
                    logData.Add(Resources.ErrorItemAccountRequired);
                    return false;
                }
            }

            return true;
        }
    }
}
