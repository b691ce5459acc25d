/*
 * Builds a QuickBooks Online Customer from the first row of a 46-column DataTable and then either
 * creates it or updates an existing one. Column 9 decides the mode: a display name there picks an
 * existing customer to update sparsely. Otherwise column 10 may name a parent, so that the new
 * record is created as a sub-customer (job). The remaining columns fill names, contact details,
 * tax code, two addresses, notes, terms, payment method, currency, delivery method and resale
 * number. Failed lookups done here throw ApplicationException, while setters that take logData can
 * append messages to it.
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
    /// <summary>
    /// Holds no fields; all per-record state lives in AddRecord's locals.
    /// </summary>
    class CustomerBuilder
    {
        /// <summary>
        /// Creates new instance of CustomerBuilder
        /// </summary>
        public CustomerBuilder()
        {
        }

        /// <summary>
        /// Method to add new customer
        /// </summary>
        /// <param name="dt">datatable of customer</param>
        /// <returns>True if sucess, false otherwise</returns>
        public bool AddRecord(DataTable dt, ServiceContext context, DataService service, ref ArrayList logData)
        {
            // When validation fails, the method returns false after logging one reason, and
            // nothing is sent.
            if (ValidateTable(dt, logData))
            {
                Customer cust = new Customer();

                PhysicalAddress BillAddr = null;
                PhysicalAddress ShipAddr = null;
                bool updating = false;

                // Only row 0 is read, and any further rows in the table are ignored. Every cell
                // used must hold text, because the casts throw on DBNull.
                object[] itemArray = dt.Rows[0].ItemArray;
                // Column 9 names a customer to update by DisplayName. On a match, that customer's
                // Id and SyncToken are copied so the later Update targets it. A name with no match
                // rejects the whole record by exception instead of creating a new customer.
                string tmp_string = (string)itemArray[9];
                // Existing customer by DisplayName
                if (tmp_string != "")
                {
                    Customer DestinationCustomer = context.QueryCustomerByDisplayName(tmp_string);
                    if (DestinationCustomer != null)
                    {
                        cust.Id = DestinationCustomer.Id;
                        cust.SyncToken = DestinationCustomer.SyncToken;
                        updating = true;
                    }
                    else
                        throw new ApplicationException(string.Format(Resources.ErrorCustomer, tmp_string));
                }
                else
                {
                    // Find Parent 
                    tmp_string = (string)itemArray[10];
                    // A parent is only considered when no existing customer was named, so an
                    // update through this path never sets ParentRef here.
                    if (tmp_string != "")
                    {
                        Customer DestinationCustomer = context.QueryCustomerByDisplayName(tmp_string);
                        if (DestinationCustomer != null)
                        {
                            // The parent reference uses the parent's FullyQualifiedName as its
                            // name, and Job together with JobSpecified marks the new customer as a
                            // sub-customer of it.
                            cust.ParentRef = new ReferenceType { name=DestinationCustomer.FullyQualifiedName, Value = DestinationCustomer.Id };
                            cust.Job = true;
                            cust.JobSpecified = true;
                        }
                        else
                            throw new ApplicationException(string.Format(Resources.ErrorCustomer, tmp_string));
                    }
                }

                cust.SetTitle((string)itemArray[11]);
                cust.SetGivenName((string)itemArray[12]);
                cust.SetMiddleName((string)itemArray[13]);
                cust.SetFamilyName((string)itemArray[14]);
                cust.SetSuffix((string)itemArray[15]);

                cust.SetCompanyName((string)itemArray[16]);
                cust.SetDisplayName((string)itemArray[17]);
                cust.SetActive((string)itemArray[18], ref logData);
                cust.SetPrimaryPhone((string)itemArray[19]);
                cust.SetAlternatePhone((string)itemArray[20]);
                cust.SetMobile((string)itemArray[21]);
                cust.SetFax((string)itemArray[22]);
                cust.SetPrimaryEmailAddr((string)itemArray[23]);
                cust.SetWebAddr((string)itemArray[24]);

                cust.SetDefaultTaxCodeRef((string)itemArray[25], ref logData,  context);


                // Billing address: Line1 in column 26 decides whether an address object exists at
                // all. Columns 27 to 32 are applied only if it does, so a row with a city and
                // postal code but no Line1 sends no billing address.
                tmp_string = (string)itemArray[26];
                if (tmp_string != "")
                {
                    BillAddr = new PhysicalAddress();
                    BillAddr.Line1 = tmp_string;
                }
                tmp_string = (string)itemArray[27];
                if (tmp_string != "" && BillAddr!=null)
                {
                    BillAddr.Line2 = tmp_string;
                }
                tmp_string = (string)itemArray[28];
                if (tmp_string != "" && BillAddr!=null)
                {
                    BillAddr.Line3 = tmp_string;
                }
                tmp_string = (string)itemArray[29];
                if (tmp_string != "" && BillAddr!=null)
                {
                    BillAddr.City = tmp_string;
                }
                tmp_string = (string)itemArray[30];
                if (tmp_string != "" && BillAddr != null)
                {
                    BillAddr.CountrySubDivisionCode = tmp_string;
                }
                // Column 32 (country) is read before column 31 (postal code); each cell still
                // lands in its own field, so this order has no effect.
                tmp_string = (string)itemArray[32];
                if (tmp_string != "" && BillAddr != null)
                {
                    BillAddr.Country = tmp_string;
                }
                tmp_string = (string)itemArray[31];
                if (tmp_string != "" && BillAddr != null)
                {
                    BillAddr.PostalCode = tmp_string;
                }
                // The address is attached only when it was built, so on a sparse update an empty
                // column 26 leaves the stored billing address unchanged.
                if (BillAddr != null)
                {
                    cust.BillAddr = BillAddr;
                }

                // The shipping address follows the same rule over columns 33 to 39, with Line1 in
                // column 33 gating the rest and column 39 (country) read before column 38 (postal
                // code).
                tmp_string = (string)itemArray[33];
                if (tmp_string != "")
                {
                    ShipAddr = new PhysicalAddress();
                    ShipAddr.Line1 = tmp_string;
                }
                tmp_string = (string)itemArray[34];
                if (tmp_string != "" && ShipAddr != null)
                {
                    ShipAddr.Line2 = tmp_string;
                }
                tmp_string = (string)itemArray[35];
                if (tmp_string != "" && ShipAddr != null)
                {
                    ShipAddr.Line3 = tmp_string;
                }
                tmp_string = (string)itemArray[36];
                if (tmp_string != "" && ShipAddr != null)
                {
                    ShipAddr.City = tmp_string;
                }
                tmp_string = (string)itemArray[37];
                if (tmp_string != "" && ShipAddr != null)
                {
                    ShipAddr.CountrySubDivisionCode = tmp_string;
                }
                tmp_string = (string)itemArray[39];
                if (tmp_string != "" && ShipAddr != null)
                {
                    ShipAddr.Country = tmp_string;
                }
                tmp_string = (string)itemArray[38];
                if (tmp_string != "" && ShipAddr != null)
                {
                    ShipAddr.PostalCode = tmp_string;
                }
                if (ShipAddr != null)
                {
                    cust.ShipAddr = ShipAddr;
                }

                tmp_string = (string)itemArray[40];
                if (tmp_string != "")
                {
                    cust.Notes  = tmp_string;
                }
                // Terms and payment method are looked up by name. An unknown value throws instead
                // of logging, so a misspelled term aborts the whole customer record.
                tmp_string = (string)itemArray[41];
                if (tmp_string != "")
                {
                    Term DestinationTerm = context.QueryTermByName(tmp_string);
                    if (DestinationTerm != null)
                    {
                        cust.SalesTermRef = new ReferenceType { name = DestinationTerm.Name,Value = DestinationTerm.Id };
                    }
                    else
                        throw new ApplicationException(string.Format(Resources.ErrorTerm, tmp_string));
                }
                tmp_string = (string)itemArray[42];
                if (tmp_string != "")
                {
                    PaymentMethod DestinationPayment = context.QueryPaymentMethodByName(tmp_string);
                    if (DestinationPayment != null)
                    {
                        cust.PaymentMethodRef = new ReferenceType { name = DestinationPayment.Name,Value = DestinationPayment.Id };
                    }
                    else
                        throw new ApplicationException(string.Format(Resources.ErrorPaymentMethod, tmp_string));
                }
                // The currency text from column 43 is used as both name and Value, without any
                // lookup.
                tmp_string = (string)itemArray[43];
                if (tmp_string != "")
                {
                    cust.CurrencyRef = new ReferenceType { name = tmp_string, Value = tmp_string };
                }
                tmp_string = (string)itemArray[44];
                if (tmp_string != "")
                {
                    cust.PreferredDeliveryMethod = tmp_string;
                }
                tmp_string = (string)itemArray[45];
                if (tmp_string != "")
                {
                    cust.ResaleNum = tmp_string;
                }

                // Update path: the sparse flag means only the properties set above are changed,
                // and the customer's other stored values stay as they are.
                if (updating)
                {
                    cust.sparse = true;
                    cust.sparseSpecified = true;

                    // The log entry uses the FullyQualifiedName returned by the service rather
                    // than any input cell.
                    Customer newCust = service.Update(cust);
                    logData.Add(string.Format(Resources.CustomerUpdated, newCust.FullyQualifiedName));
                }
                else
                {
                    Customer newCust = service.Add(cust);
                    logData.Add(string.Format(Resources.CustomerAdded, newCust.FullyQualifiedName));
                }
                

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
            // Only the row count and the 46-column shape are checked; no per-row field is
            // required, since both column 9 and column 10 are optional.
            if (dt.Rows.Count <= 0)
            {
                logData.Add(Resources.ErrorRows);
                return false;
            }
            // Exactly 46 columns are needed because AddRecord reads cells by fixed index, up to
            // 45.
            if (dt.Columns.Count != 46)
            {
                logData.Add(Resources.ErrorSchema);
                return false;
            }

            return true;
        }
    }
}
