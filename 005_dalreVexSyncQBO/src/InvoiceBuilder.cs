/*
 * Turns a DataTable of invoice rows into one QuickBooks Online invoice and creates it through the
 * DataService. ValidateTable runs first and rejects the table, with one log entry, if it has no
 * rows, does not have exactly 55 columns, or has a row without a customer or item value. The first
 * row supplies the header fields, and every row becomes one sales item line. After the invoice is
 * created, a sparse update writes custom field values, but only if the service returns custom
 * field definitions and the table fills at least one of them. Most setters log values they cannot
 * use; this class does not catch exceptions from setters or from the service.
 */
namespace dalreVex.Sync.QBO
{
    using System.Collections;
    using System.Data;

    using Intuit.Ipp.Core;
    using Intuit.Ipp.Data;
    using Intuit.Ipp.DataService;
    ///////////////////////////////////////////////////////////////////////

    internal class InvoiceBuilder
    {
        public InvoiceBuilder()
        { }

        /// <summary>
        /// Returns false only when validation fails. Otherwise it returns true after logging the
        /// new invoice's number, or it lets an exception propagate. Every setter shares logData, so
        /// all messages for one record end up in the same list.
        /// </summary>
        public bool AddRecord(DataTable dt, ServiceContext context, DataService service, ref ArrayList logData)
        {
            // basic check is done so next level can assume correctness.
            if (!ValidateTable(dt, logData)) { return (false); }

            // validate Invoice Header 
            Invoice t = new();
            // Header values come from the first row only, read by fixed column position and cast
            // to string.
            object[] row = dt.Rows[0].ItemArray;
            t.SetCustomerRef((string)row[ 9], ref logData, context);
            t.SetDocNumber ((string)row[54]);
            t.SetDepartmentRef((string)row[10], ref logData, context);
            t.SetBillAddr((string)row[11], (string)row[12], (string)row[13],
                          (string)row[14], (string)row[15], (string)row[17], (string)row[16]);
            t.SetShipAddr((string)row[18], (string)row[19], (string)row[20],
                          (string)row[21], (string)row[22], (string)row[24], (string)row[23]);
            t.SetTxnDate((string)row[25], ref logData);
            t.SetSalesTermRef((string)row[26], ref logData, context);
            t.SetDueDate((string)row[27], ref logData);
            t.SetShipDate((string)row[28], ref logData);
            t.SetShipMethodRef((string)row[29]);
            t.SetTrackingNum((string)row[30]);
            t.SetFOB((string)row[31]);
            t.SetPONumber((string)row[32]);
            t.SetTxnTaxCodeRef((string)row[33], ref logData, context);
            t.SetApplyTaxAfterDiscount((string)row[34], ref logData);
            t.SetPrintStatus((string)row[35], ref logData);
            t.SetEmailStatus((string)row[36], ref logData);
            t.SetBillEmail((string)row[37]);
            t.SetDeposit((string)row[38], ref logData);
            t.SetAllowIPNPayment((string)row[39], ref logData);
            t.SetPrivateNote((string)row[ 40]);
            t.SetCustomerMemo((string)row[ 41]);
            t.SetClassRef((string)row[ 42], ref logData, context);

            // validate Invoice Lines 
            Line[] lines = new Line[dt.Rows.Count];
            // Each table row gives one Line, so a 3-row table gives an invoice with 3 lines under
            // the header taken from row 0.
            for (int i = 0; i < dt.Rows.Count; i++)
            {
                row = dt.Rows[i].ItemArray;
                // DetailTypeSpecified is set together with DetailType, the same pairing the
                // setters use with their Specified flags, so that the value is serialized.
                Line l = new() { DetailType = LineDetailTypeEnum.SalesItemLineDetail, DetailTypeSpecified = true };

                // validate Sales Item Lines 
                SalesItemLineDetail sl = new();
                sl.SetItemRef((string)row[46], ref logData, context);
                sl.SetServiceDate((string)row[47], ref logData);
                // The amount reconciled from the quantity, unit price and amount columns comes
                // back as text, and SetAmount parses it into the line total.
                string valAmount = sl.SetQtyUnitpriceReturnAmount(
                                          (string)row[49], (string)row[50], (string)row[53], ref logData);
                l.SetAmount(valAmount, ref logData);
                sl.SetClassRef((string)row[51], ref logData, context);
                sl.SetTaxCodeRef((string)row[52], ref logData);
                l.SetDescription((string)row[48]);

                l.AnyIntuitObject = sl;

                lines[i] = l;
            }

            t.Line = lines;

            // The created invoice supplies the Id, SyncToken and custom field definitions that the
            // follow-up update needs.
            Invoice result = service.Add<Invoice>(t);

            // stop if no custom fields need to be added
            if (result.CustomField == null || result.CustomField.Length == 0)
            {
                logData.Add(string.Format(Properties.Resources.InvoiceAdded, result.DocNumber));
                return (true);
            }

            // create second custom field config
            string[] values = new[] { ((string)row[43]), ((string)row[44]), ((string)row[45]) };
            // After the loop, row still holds the last table row, so columns 43 to 45 of that row
            // supply the custom field values. The update is skipped when all three are empty.
            if (values[0] != "" || values[1] != "" || values[2] != "")
            {
                // A sparse update that carries only Id, SyncToken and CustomField leaves the
                // header and lines that were just created as they are.
                Invoice result2 = new()
                {
                    Id = result.Id,
                    SyncToken = result.SyncToken,
                    sparse = true,
                    sparseSpecified = true,
                    CustomField = new CustomField[result.CustomField.Length]
                };

                // Values are matched to the returned definitions by position: the first definition
                // gets column 43, the second column 44 and the third column 45.
                for (int i = 0; i < result.CustomField.Length; i++)
                {
                    result2.CustomField[i] = result.CustomField[i];
                    result2.CustomField[i].AnyIntuitObject = values[i];
                }

                service.Update<Invoice>(result2);
            }

            logData.Add(string.Format(Properties.Resources.InvoiceAdded, result.DocNumber));
            return (true);
        }
    
        ///////////////////////////////////////////////////////////////////
    
        private bool ValidateTable(DataTable dt, ArrayList logData)
        {
            // The checks stop at the first failure, so a rejected table logs exactly one message.
            if (dt.Rows.Count == 0)
            {
                logData.Add(Properties.Resources.ErrorRows);
                return (false);
            }
            // AddRecord reads columns by fixed position up to index 54, which is why exactly 55
            // columns are required.
            if (dt.Columns.Count != 55)
            {
                logData.Add(Properties.Resources.ErrorSchema);
                return (false);
            }

            // validate each row
            foreach (DataRow row in dt.Rows)
            {
                // Every row must have a customer in column 9 and an item in column 46. One empty
                // value in any row rejects the whole table.
                if (((string)row[ 9]) == "") 
                {
                    logData.Add(Properties.Resources.ErrorCustomerRequired);
                    return (false);
                }
                if (((string)row[46]) == "") 
                {
                    logData.Add(Properties.Resources.ErrorItemRequired);
                    return (false);
                }
            }

            return (true);
        }
    }
}
