/*
 * Reads the first row of a DataTable, maps the cells at fixed positions 9 to 37 onto an Intuit
 * Vendor, and then either sparse-updates an existing vendor or adds a new one through the
 * DataService. ValidateTable runs first and is the only path that makes AddRecord return false.
 * Lookups of the existing vendor and of the payment term go through the ServiceContext, and a
 * failed lookup throws ApplicationException rather than being logged. Outcome messages and soft
 * errors are appended to the caller's logData list. Columns 0 to 8 are not read here.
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
    /// Adds a vendor, or updates an existing vendor, from the first row of a 38-column table.
    /// </summary>
    class VendorBuilder
    {
        /// <summary>
        /// Creates new instance of VendorBuilder
        /// </summary>
        public VendorBuilder()
        {
        }

        /// <summary>
        /// Method to add new vendor
        /// </summary>
        /// <param name="dt">datatable of vendor</param>
        /// <returns>True if sucess, false otherwise</returns>
        public bool AddRecord(DataTable dt, ServiceContext context, DataService service, ref ArrayList logData)
        {
            // After validation passes, the method either returns true or throws, from a failed
            // lookup or from the service call. False means only that the table was rejected.
            if (ValidateTable(dt, logData))
            {
                Vendor vend = new Vendor();

                PhysicalAddress BillAddr = null;
                bool updating = false;

                // Only the first row is used, and any further rows are ignored. Each cell is cast
                // directly to string, so a DBNull or non-string cell throws InvalidCastException.
                // An empty string is the "no value" marker throughout.
                object[] itemArray = dt.Rows[0].ItemArray;
                // A non-empty value in column 9 means update: the vendor must already exist, and
                // its Id and SyncToken are copied across.
                string tmp_string = (string)itemArray[9];
                if (tmp_string != "")
                {
                    Vendor DestinationVendor = context.QueryVendorByDisplayName(tmp_string);
                    if (DestinationVendor != null)
                    {
                        vend.Id = DestinationVendor.Id;
                        vend.SyncToken = DestinationVendor.SyncToken;
                        updating = true;
                    }
                    else
                        throw new ApplicationException(string.Format(Resources.ErrorVendor, tmp_string));
                }

                // These setters receive the raw cell text, including empty strings, so any
                // skipping of blank values happens inside them rather than here.
                vend.SetTitle((string)itemArray[10]);
                vend.SetGivenName((string)itemArray[11]);
                vend.SetMiddleName((string)itemArray[12]);
                vend.SetFamilyName((string)itemArray[13]);
                vend.SetSuffix((string)itemArray[14]);

                vend.SetCompanyName((string)itemArray[15]);
                vend.SetDisplayName((string)itemArray[16]);
                tmp_string = (string)itemArray[17];
                if (tmp_string != "")
                {
                    vend.PrintOnCheckName = tmp_string;
                }
                vend.SetActive((string)itemArray[18], ref logData);
                vend.SetPrimaryPhone((string)itemArray[19]);
                vend.SetAlternatePhone((string)itemArray[20]);
                vend.SetMobile((string)itemArray[21]);
                vend.SetFax((string)itemArray[22]);
                vend.SetPrimaryEmailAddr((string)itemArray[23]);
                vend.SetWebAddr((string)itemArray[24]);

                // As for customers, an address is created only when Line1 is present.
                tmp_string = (string)itemArray[25];
                if (tmp_string != "")
                {
                    BillAddr = new PhysicalAddress();
                    BillAddr.Line1 = tmp_string;
                }
                tmp_string = (string)itemArray[26];
                // Every later address part depends on Line1. For example, a row with only City
                // filled produces no BillAddr at all, and the city is silently dropped.
                if (tmp_string != "" && BillAddr != null)
                {
                    BillAddr.Line2 = tmp_string;
                }
                tmp_string = (string)itemArray[27];
                if (tmp_string != "" && BillAddr != null)
                {
                    BillAddr.Line3 = tmp_string;
                }
                tmp_string = (string)itemArray[28];
                if (tmp_string != "" && BillAddr != null)
                {
                    BillAddr.City = tmp_string;
                }
                tmp_string = (string)itemArray[29];
                if (tmp_string != "" && BillAddr != null)
                {
                    BillAddr.CountrySubDivisionCode = tmp_string;
                }
                tmp_string = (string)itemArray[30];
                if (tmp_string != "" && BillAddr != null)
                {
                    BillAddr.PostalCode = tmp_string;
                }
                tmp_string = (string)itemArray[31];
                if (tmp_string != "" && BillAddr != null)
                {
                    BillAddr.Country = tmp_string;
                }
                tmp_string = (string)itemArray[32];
                if (tmp_string != "" && BillAddr != null)
                {
                    BillAddr.Note = tmp_string;
                }
                if (BillAddr != null)
                {
                    vend.BillAddr = BillAddr;
                }

                tmp_string = (string)itemArray[33];
                if (tmp_string != "")
                {
                    vend.TaxIdentifier = tmp_string;
                }
                tmp_string = (string)itemArray[34];
                if (tmp_string != "")
                {
                    // Terms are matched by name, and the found term's Name and Id both go into
                    // TermRef. An unknown term name throws before anything is sent, even if the
                    // vendor lookup above succeeded.
                    Term DestinationTerm = context.QueryTermByName(tmp_string);
                    if (DestinationTerm != null)
                    {
                        vend.TermRef = new ReferenceType { name = DestinationTerm.Name, Value = DestinationTerm.Id };
                    }
                    else
                        throw new ApplicationException(string.Format(Resources.ErrorTerm, tmp_string));
                }
                tmp_string = (string)itemArray[35];
                if (tmp_string != "")
                {
                    vend.AcctNum = tmp_string;
                }
                tmp_string = (string)itemArray[36];
                if (tmp_string != "")
                {
                    // bool.TryParse accepts "true" or "false" in any letter case. Other text such
                    // as "yes" or "1" is only logged, and the vendor is still saved without the
                    // 1099 flag. Vendor1099Specified must be set as well, or the serializer leaves
                    // the value out.
                    if (bool.TryParse(tmp_string, out bool vendor1099))
                    {
                        vend.Vendor1099 = vendor1099;
                        vend.Vendor1099Specified = true;
                    }
                    else
                        logData.Add(string.Format(Resources.ErrorVendor1099, tmp_string));
                }
                tmp_string = (string)itemArray[37];
                if (tmp_string != "")
                {
                    // The currency is passed through as typed, with no lookup.
                    vend.CurrencyRef = new ReferenceType { name = tmp_string, Value = tmp_string };
                }

                // A sparse update sends only the fields set above, so columns left empty keep
                // their existing values in the service.
                if (updating)
                {
                    vend.sparse = true;
                    vend.sparseSpecified = true;

                    // The logged name is read from the vendor the service returns, not from the
                    // row, so it shows what was actually stored.
                    Vendor newVend = service.Update(vend);
                    logData.Add(string.Format(Resources.VendorUpdated, newVend.DisplayName));
                }
                else
                {
                    Vendor newVend = service.Add(vend);
                    logData.Add(string.Format(Resources.VendorAdded, newVend.DisplayName));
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
            // The row check comes first, so an empty table logs ErrorRows even when its column
            // count is also wrong. Only one error is ever logged per call.
            if (dt.Rows.Count <= 0)
            {
                logData.Add(Resources.ErrorRows);
                return false;
            }
            // Exactly 38 columns are required, matching the highest index (37) that AddRecord
            // reads. A table with extra trailing columns is rejected too.
            if (dt.Columns.Count != 38)
            {
                logData.Add(Resources.ErrorSchema);
                return false;
            }

            return true;
        }
    }
}
