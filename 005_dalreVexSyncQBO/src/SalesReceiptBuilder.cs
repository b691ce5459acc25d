/*
 * Turns a DataTable into one QuickBooks Online sales receipt and posts it through the Intuit SDK.
 * ValidateTable runs first and must pass before any cell is read. Header fields then come from the
 * first row, every row supplies one sales item line, and the receipt is sent with DataService.Add.
 * If the created receipt carries custom field definitions and the table gives any custom field
 * value, a second sparse Update writes those values. Validation errors and success are reported by
 * appending resource strings to the shared logData list.
 */
using Intuit.Ipp.Core;
using Intuit.Ipp.Data;
using Intuit.Ipp.DataService;
using dalreVex.Sync.QBO.Properties;
using System.Collections;
using System.Data;

namespace dalreVex.Sync.QBO
{
    internal class SalesReceiptBuilder
    {
        public SalesReceiptBuilder()
        {
        }
        /// <summary>
        /// Returns false without contacting the service when validation fails; otherwise it returns
        /// true after the Add, and any exception from Add or Update passes to the caller. Name
        /// lookups such as customer, department or tax code go through context, but their results
        /// are not checked here, so the receipt is sent anyway unless one of them throws.
        /// </summary>
        public bool AddRecord(DataTable dt, ServiceContext context, DataService service, ref ArrayList logData)
        {
            if (ValidateTable(dt, logData))
            {
                // Header columns are read by fixed position from the first row, for example 10 for
                // the customer, 26 for the transaction date and 43 to 45 for payment. Each cell
                // read must hold a string, since a DBNull value would make the cast throw.
                SalesReceipt salesReceipt = new SalesReceipt();
                //Header
                var rowHeader = dt.Rows[0].ItemArray;
                // A single loop counter is reused by the line loop and by the custom field loop.
                int i;

                //TxnStatus
                salesReceipt.SetTxnStatus((string)rowHeader[9]);

                //Customer
                salesReceipt.SetCustomerRef((string)rowHeader[10], ref logData, context);

                //DocNumber
                salesReceipt.SetDocNumber((string)rowHeader[54]);

                //Department
                salesReceipt.SetDepartmentRef((string)rowHeader[11], ref logData, context);

                //BillAddress BillLine1 BillLine2 BillLine3 BillCity BillCountrySubDivisionCode BillPostalCode
                salesReceipt.SetBillAddr((string)rowHeader[12], (string)rowHeader[13], (string)rowHeader[14], (string)rowHeader[15], (string)rowHeader[16], (string)rowHeader[18], (string)rowHeader[17]);

                //ShipAddress ShippingLine1 ShippingLine2 ShippingLine3 ShippingCity ShippingCountrySubDivisionCode ShippingPostalCode
                salesReceipt.SetShipAddr((string)rowHeader[19], (string)rowHeader[20], (string)rowHeader[21], (string)rowHeader[22], (string)rowHeader[23], (string)rowHeader[25], (string)rowHeader[24]);

                //TxnDate
                salesReceipt.SetTxnDate((string)rowHeader[26], ref logData);

                //ShipDate
                salesReceipt.SetShipDate((string)rowHeader[27], ref logData);

                //ShipMethod
                salesReceipt.SetShipMethodRef((string)rowHeader[28]);

                //TrackingNum
                salesReceipt.SetTrackingNum((string)rowHeader[29]);

                //FOB
                salesReceipt.SetFOB((string)rowHeader[30]);

                //PONumber
                salesReceipt.SetPONumber((string)rowHeader[31]);

                //TxnTaxCodeRef
                salesReceipt.SetTxnTaxCodeRef((string)rowHeader[32], ref logData, context);

                //ApplyTaxAfterDiscount
                salesReceipt.SetApplyTaxAfterDiscount((string)rowHeader[33], ref logData);

                //PrintStatus
                salesReceipt.SetPrintStatus((string)rowHeader[34], ref logData);

                //EmailStatus
                salesReceipt.SetEmailStatus((string)rowHeader[35], ref logData);

                //BillEmail
                salesReceipt.SetBillEmail((string)rowHeader[36]);

                //PrivateNote
                salesReceipt.SetPrivateNote((string)rowHeader[37]);

                //CustomerMemo
                salesReceipt.SetCustomerMemo((string)rowHeader[38]);

                //PaymentMethod
                salesReceipt.SetPaymentMethodRef((string)rowHeader[43], ref logData, context);

                //PaymentRefNum
                salesReceipt.SetPaymentRefNum((string)rowHeader[44]);

                //DepositToAccount
                salesReceipt.SetDepositToAccountRef((string)rowHeader[45], ref logData, context);

                //ClassRef
                salesReceipt.SetClassRef((string)rowHeader[39], ref logData, context);

                //Line items                
                Line[] lines = new Line[dt.Rows.Count];
                // Each row, including the first, becomes one line, so a three-row table yields a
                // receipt with three lines in table order. Line values come from columns 46 to 53.
                for (i = 0; i < dt.Rows.Count; i++)
                {
                    var row = rowHeader = dt.Rows[i].ItemArray;
                    Line line = new Line();
                    //DetailType
                    line.DetailType = LineDetailTypeEnum.SalesItemLineDetail;
                    // The Specified flag tells the SDK's XML serializer to emit DetailType;
                    // without it the value is left out of the request.
                    line.DetailTypeSpecified = true;
                    SalesItemLineDetail salesItemLineDetail = new SalesItemLineDetail();

                    //ItemRef
                    salesItemLineDetail.SetItemRef((string)row[46], ref logData, context);

                    //ServiceDate
                    salesItemLineDetail.SetServiceDate((string)row[47], ref logData);

                    //Qty UnitPrice.  Return Amount
                    var amount = salesItemLineDetail.SetQtyUnitpriceReturnAmount((string)row[49], (string)row[50], (string)row[53], ref logData);

                    //Amount
                    line.SetAmount(amount, ref logData);

                    //ClassRef
                    salesItemLineDetail.SetClassRef((string)row[51], ref logData, context);

                    //TaxCodeRef
                    salesItemLineDetail.SetTaxCodeRef((string)row[52], ref logData);

                    //Description
                    line.SetDescription((string)row[48]);

                    // The detail object is attached through AnyIntuitObject, which is the SDK's
                    // slot for a line's detail.
                    line.AnyIntuitObject = salesItemLineDetail;
                    lines[i] = line;
                }
                // Add transaction line items to parent level
                salesReceipt.Line = lines;

                // The returned receipt, not the one sent, carries the server-assigned Id, the
                // SyncToken and the custom field definitions used below.
                SalesReceipt salesReceiptResponse = service.Add(salesReceipt);


                if (salesReceiptResponse.CustomField != null && salesReceiptResponse.CustomField.Length != 0)
                {
                    string[] found = { (string)rowHeader[40], (string)rowHeader[41], (string)rowHeader[42] };
                    // The update is skipped when columns 40 to 42 are all empty, so receipts
                    // without custom values need only one call to the service.
                    if (found[0] != "" || found[1] != "" || found[2] != "")
                    {
                        SalesReceipt salesReceiptCF = new SalesReceipt();
                        //Custom fields
                        salesReceiptCF.Id = salesReceiptResponse.Id;
                        // The SyncToken from the Add response must accompany the update. Because
                        // sparse is set, only the fields given here, the custom fields, change on
                        // the stored receipt.
                        salesReceiptCF.SyncToken = salesReceiptResponse.SyncToken;
                        salesReceiptCF.sparse = true;
                        salesReceiptCF.sparseSpecified = true;
                        salesReceiptCF.CustomField = new CustomField[salesReceiptResponse.CustomField.Length];
                        for (i = 0; i < salesReceiptResponse.CustomField.Length; i++)
                        {
                            // Each definition is copied from the response and given the value at
                            // the same position in found, so the first definition gets column 40,
                            // the second column 41 and the third column 42.
                            salesReceiptCF.CustomField[i] = salesReceiptResponse.CustomField[i];
                            salesReceiptCF.CustomField[i].AnyIntuitObject = found[i];
                        }
                        service.Update(salesReceiptCF);
                    }
                }


                // Success is logged with the document number as returned by the service.
                logData.Add(string.Format(Resources.SalesReceiptAdded, salesReceiptResponse.DocNumber));
                return true;
            }
            return false;
        }
        /// <summary>
        /// The checks run in order: at least one row, exactly 54 columns, then a non-empty customer
        /// (column 10) and item (column 46) on every row. The first failure logs one message and
        /// returns false, so a table with several faults reports only the first.
        /// </summary>
        private bool ValidateTable(DataTable dt, ArrayList logData)
        {
            if (dt.Rows.Count == 0)
            {
                logData.Add(Resources.ErrorRows);
                return false;
            }
            else if (dt.Columns.Count != 54)
            {
                logData.Add(Resources.ErrorSchema);
                return false;
            }
            else
            {
                foreach (DataRow row in dt.Rows)
                {
                    //Customer
                    if ((string)row[10] == "")
                    {
                        logData.Add(Resources.ErrorCustomerRequired);
                        return false;
                    }
                    //Item
                    if ((string)row[46] == "")
                    {
                        logData.Add(Resources.ErrorItemRequired);
                        return false;
                    }
                }
            }
            return true;
        }
    }
}
