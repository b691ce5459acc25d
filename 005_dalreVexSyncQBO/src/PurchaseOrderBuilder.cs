/*
 * Builds one QuickBooks Online purchase order from a DataTable and creates it through the
 * DataService. ValidateTable first requires at least one row, exactly 48 columns, and a vendor and
 * an item value in every row. The first row supplies the header, and every row becomes an
 * item-based expense line. If the service returns custom field definitions and the table fills any
 * of them, a sparse update then writes the custom field values. This class does not catch
 * exceptions from setters or from the service.
 */
namespace dalreVex.Sync.QBO
{
    using System.Collections;
    using System.Data;

    using Intuit.Ipp.Core;
    using Intuit.Ipp.Data;
    using Intuit.Ipp.DataService;
    ///////////////////////////////////////////////////////////////////////

    internal class PurchaseOrderBuilder
    {
        public PurchaseOrderBuilder()
        { }

        /// <summary>
        /// Returns false only when validation fails. Otherwise it returns true after logging the
        /// order's document number, or it lets an exception propagate.
        /// </summary>
        public bool AddRecord(DataTable dt, ServiceContext context, DataService service, ref ArrayList logData)
        {
            // basic check is done so next level can assume correctness.
            if (!ValidateTable(dt, logData)) { return (false); }

            // validate PurchaseOrder Header 
            PurchaseOrder t = new();
            // Header values come from row 0 only, read by fixed column position and cast to
            // string.
            object[] row = dt.Rows[0].ItemArray;
            t.SetVendorRef((string)row[ 9], ref logData, context);
            t.SetDocNumber((string)row[10]);
            t.SetTxnDate  ((string)row[11], ref logData);
            t.SetPrivateNote((string)row[12]);
            t.SetAPAccountRef((string)row[13], ref logData, context);
            t.SetClassRef((string)row[14], ref logData, context);
            t.SetSalesTermRef((string)row[15], ref logData, context);
            t.SetVendorAddr((string)row[17], (string)row[18], (string)row[19], (string)row[20],
                            (string)row[21], (string)row[22], (string)row[23], (string)row[24]);
            t.SetShipAddr  ((string)row[25], (string)row[26], (string)row[27], (string)row[28], 
                            (string)row[29], (string)row[30], (string)row[31], (string)row[32]);
            t.SetShipMethodRef((string)row[33], ref logData, context);
            t.SetPOStatus((string)row[34], ref logData);
            t.SetTaxCodeRef((string)row[35], ref logData, context);
            t.SetGlobalTaxCalculation((string)row[36], ref logData);
            t.SetExchangeRate((string)row[37], ref logData);

            // validate Item Lines 
            Line[] lines = new Line[dt.Rows.Count];
            // Each table row becomes one line, so three rows give a purchase order with three
            // lines under one header.
            for (int i = 0; i < dt.Rows.Count; i++)
            {
                row = dt.Rows[i].ItemArray;
                Line l = new() { DetailType = LineDetailTypeEnum.ItemBasedExpenseLineDetail, DetailTypeSpecified = true };

                // validate Item Based Expense Lines 
                ItemBasedExpenseLineDetail sl = new();
                sl.SetItemRef((string)row[41], ref logData, context);
                sl.SetClassRef((string)row[42], ref logData, context);
                sl.SetTaxCodeRef((string)row[43], ref logData);
                string valAmount = sl.SetQtyUnitpriceReturnAmount(
                                          (string)row[45], (string)row[44], (string)row[46], ref logData);
                // The reconciled amount text returned above becomes the line's Amount.
                l.SetAmount(valAmount, ref logData);
                sl.SetBillableStatus((string)row[47], ref logData);

                l.AnyIntuitObject = sl;

                lines[i] = l;
            }

            t.Line = lines;
            // The created order supplies the Id, SyncToken and custom field definitions used
            // below.
            PurchaseOrder result = service.Add<PurchaseOrder>(t);

            // stop if no custom fields need to be added
            if (result.CustomField == null || result.CustomField.Length == 0)
            {
                logData.Add(string.Format(Properties.Resources.PurchaseOrderAdded, result.DocNumber));
                return (true);
            }

            // create second custom field config
            string[] values = new[] { ((string)row[38]), ((string)row[39]), ((string)row[40]) };
            // After the loop, row refers to the last table row, so columns 38 to 40 of that row
            // provide the custom field values. Nothing is updated when all three are empty.
            if (values[0] != "" || values[1] != "" || values[2] != "")
            {
                // The sparse update carries only Id, SyncToken and CustomField, so the header and
                // lines that were just created are left as they are.
                PurchaseOrder result2 = new()
                {
                    Id = result.Id,
                    SyncToken = result.SyncToken,
                    sparse = true,
                    sparseSpecified = true,
                    CustomField = new CustomField[result.CustomField.Length]
                };

                // Values are matched to the returned definitions by position: the first definition
                // gets column 38, the second 39 and the third 40.
                for (int i = 0; i < result.CustomField.Length; i++)
                {
                    result2.CustomField[i] = result.CustomField[i];
                    result2.CustomField[i].AnyIntuitObject = values[i];
                }
                
                service.Update<PurchaseOrder>(result2);
            }

            logData.Add(string.Format(Properties.Resources.PurchaseOrderAdded, result.DocNumber));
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
            // AddRecord reads columns by fixed position up to index 47, which is why exactly 48
            // columns are required.
            if (dt.Columns.Count != 48)
            {
                logData.Add(Properties.Resources.ErrorSchema);
                return (false);
            }

            // validate each row
            foreach (DataRow row in dt.Rows)
            {
                // Every row must have a vendor in column 9 and an item in column 41. One empty
                // value in any row rejects the whole table.
                if (((string)row[ 9]) == "") 
                {
                    logData.Add(Properties.Resources.ErrorVendorRequired);
                    return (false);
                }
                if (((string)row[41]) == "") 
                {
                    logData.Add(Properties.Resources.ErrorItemRequired);
                    return (false);
                }
            }

            return (true);
        }
    }
}
