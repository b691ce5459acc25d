/*
 * Builds a QuickBooks Online Estimate from a 55-column DataTable in which every row is one sales
 * item line and the first row also carries the header. AddRecord validates the table and fills the
 * header fields from row 0. These include status, customer, department, both addresses, dates,
 * shipping, tax, print and email flags, memo, acceptance and class. It then builds one
 * SalesItemLineDetail line per row and sends the estimate with Add. Custom field text is written
 * afterwards by a sparse Update against the created estimate's Id and SyncToken, and setter
 * messages collect in the shared logData list.
 */
using System;
using System.Collections;
using System.Data;


using Intuit.Ipp.Core;
using Intuit.Ipp.Data;
using Intuit.Ipp.DataService;


using dalreVex.Sync.QBO.Properties;


namespace dalreVex.Sync.QBO
{
    class EstimateBuilder
    {
        /// <summary>
        /// Creates new instance of EstimateBuilder
        /// </summary>
        public EstimateBuilder()
        {
        }

        /// <summary>
        /// Method to add new estimate
        /// </summary>
        /// <param name="dt">datatable of estimate</param>
        /// <returns>True if sucess, false otherwise</returns>
        public bool AddRecord(DataTable dt, ServiceContext context, DataService service, ref ArrayList logData)
        {
            if (ValidateTable(dt, logData))
            {
                Estimate est = new Estimate();
                // Header values come from row 0 only, and each cell is cast to string, so DBNull
                // cells throw.
                object[] itemArray = dt.Rows[0].ItemArray;
          
                est.SetTxnStatus((string)itemArray[9]);
                est.SetCustomerRef((string)itemArray[10], ref logData, context);
                // DocNumber sits at the end of the row, in column 54, apart from the other header
                // columns.
                est.SetDocNumber((string)itemArray[54]);

                est.SetDepartmentRef((string)itemArray[11], ref logData, context);
                // Columns 12 to 18 feed the billing address and 19 to 25 the shipping address;
                // within each group the last two columns are passed in reverse order.
                est.SetBillAddr((string)itemArray[12], (string)itemArray[13], (string)itemArray[14],(string)itemArray[15],(string)itemArray[16],(string)itemArray[18],(string)itemArray[17]);
                est.SetShipAddr((string)itemArray[19], (string)itemArray[20],(string)itemArray[21], (string)itemArray[22], (string)itemArray[23], (string)itemArray[25], (string)itemArray[24]);
                est.SetTxnDate((string)itemArray[26], ref logData);
                est.SetExpirationDate((string)itemArray[27], ref logData);
                est.SetShipDate((string)itemArray[28], ref logData);
                est.SetShipMethodRef((string)itemArray[29]);
                est.SetTrackingNum((string)itemArray[30]);
                est.SetFOB((string)itemArray[31]);
                est.SetPONumber((string)itemArray[32]);
                est.SetTxnTaxCodeRef((string)itemArray[33],ref logData, context );
                est.SetApplyTaxAfterDiscount((string)itemArray[34], ref logData);
                est.SetPrintStatus((string)itemArray[35], ref logData);
                est.SetEmailStatus((string)itemArray[36],ref logData);
                est.SetBillEmail((string)itemArray[37]);
                est.SetPrivateNote((string)itemArray[38]);
                est.SetCustomerMemo((string)itemArray[39]);
                est.SetAcceptedBy((string)itemArray[40]);
                est.SetAcceptedDate((string)itemArray[41], ref logData);
                est.SetClassRef((string)itemArray[42], ref logData, context);

                // Set LineDetails
                Line[] lines = new Line[dt.Rows.Count];

                // The lines array was sized to the row count, so each row maps to exactly one line
                // at the same index; a three-row table gives three lines.
                for (int count = 0; count < dt.Rows.Count; count++)
                {
                    itemArray = dt.Rows[count].ItemArray;

                    Line line = new Line();
                    line.DetailType = LineDetailTypeEnum.SalesItemLineDetail;
                    line.DetailTypeSpecified = true;

                    SalesItemLineDetail detail = new SalesItemLineDetail();

                    detail.SetItemRef((string)itemArray[46], ref logData, context);
                    detail.SetServiceDate((string)itemArray[47], ref logData);

                    // Columns 49, 50 and 53 feed SetQtyUnitpriceReturnAmount, and the value it
                    // returns becomes the line amount.
                    var tmp = detail.SetQtyUnitpriceReturnAmount((string)itemArray[49], (string)itemArray[50], (string)itemArray[53], ref logData);
                    line.SetAmount(tmp, ref logData);

                    detail.SetClassRef((string)itemArray[51],ref logData, context);
                    detail.SetTaxCodeRef((string)itemArray[52], ref logData);
                    line.SetDescription((string)itemArray[48]);

                    line.AnyIntuitObject = detail;

                    lines[count] = line;

                }
                est.Line = lines;

                // Add returns the created estimate, whose Id, SyncToken and CustomField array
                // drive the follow-up update.
                Estimate newEstimate = service.Add(est);

                // Set the custom fields
                if (newEstimate.CustomField !=null && newEstimate.CustomField.Length > 0)
                {
                    // itemArray now holds the last row from the line loop, so the custom field
                    // values come from columns 43 to 45 of the last row.
                    string[] custom_strings = { (string)itemArray[43], (string)itemArray[44], (string)itemArray[45] };

                    // As String Exist need to refresh it
                    if (custom_strings[0] != "" ||
                        custom_strings[1] != "" ||
                        custom_strings[2] != "")
                    {
                        // Create a new object for circle ref issues
                        Estimate tmpest = new Estimate();

                        tmpest.Id = newEstimate.Id;
                        tmpest.SyncToken = newEstimate.SyncToken;
                        // The sparse update changes only the custom fields, leaving the header and
                        // lines written by Add in place.
                        tmpest.sparse = true;
                        tmpest.sparseSpecified = true;
                        tmpest.CustomField = new CustomField[newEstimate.CustomField.Length];
                        for (int i = 0; i < newEstimate.CustomField.Length; i++)
                        {
                            tmpest.CustomField[i] = newEstimate.CustomField[i];
                            // Slot i takes the i-th string, so the returned custom field
                            // definitions map in order to columns 43, 44 and 45.
                            tmpest.CustomField[i].AnyIntuitObject = custom_strings[i];
                        }
                        service.Update(tmpest);
                    }
                }

                 // The message logs the DocNumber held by the estimate the service returned.
                 logData.Add(string.Format(Resources.EstimateAdded, newEstimate.DocNumber));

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
            if (dt.Rows.Count <= 0)
            {
                logData.Add(Resources.ErrorRows);
                return false;
            }
            // Exactly 55 columns are needed because cells are read by fixed index, up to 54.
            if (dt.Columns.Count != 55)
            {
                logData.Add(Resources.ErrorSchema);
                return false;
            }

            // Every row must name a customer in column 10 and an item in column 46, because each
            // row becomes an item line. The customer is still read only from row 0.
            foreach (DataRow row in dt.Rows)
            {
                if ((string)row[10] == "")
                {
                    logData.Add(Resources.ErrorCustomerRequired);
                    return false;
                }
                if ((string)row[46] == "")
                {
                    logData.Add(Resources.ErrorItemRequired);
                    return false;
                }
            }

            return true;
        }
    }
}
