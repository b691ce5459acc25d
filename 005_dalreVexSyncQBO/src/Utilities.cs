/*
 * Reads customers, vendors and items through the Intuit IPP query service and turns each set into
 * a DataTable whose columns are the caller's chosen subset of a per-entity allowlist. Each public
 * export method first pages through its main entity using the private query helpers, 100 records
 * at a time. Customer and vendor exports then load lookup lists, such as tax codes and rates,
 * terms and payment methods, but only when a field that needs them was requested. Every entity
 * then becomes one row, with reference Ids resolved to names through those lists. Missing
 * addresses and contact objects become empty strings. A small integer-parse check completes the
 * class.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using Intuit.Ipp.Core;
using Intuit.Ipp.Data;
using Intuit.Ipp.DataService;
using Intuit.Ipp.QueryFilter;

namespace dalreVex.Sync.QBO
{
    /// <summary>
    /// Has only static members, so callers use it without instances. The field arrays below are
    /// shared, writable state that every export call reads.
    /// </summary>
    class Utilities
    {
        /// <summary>
        /// Allowlist for GetCustomerList. A requested field becomes a column only if it matches an
        /// entry here exactly after trimming. Each entry must also have a matching guarded
        /// assignment in the row-filling code. A name added here without one would produce a column
        /// that stays unset in every row.
        /// </summary>
        public static string[] CustomerFields = new string[] { "Id",
                    "DisplayName",
                    "Title",
                    "FirstName",
                    "MiddleName",
                    "LastName",
                    "Suffix",
                    "CompanyName",
                    "Notes",
                    "ResaleNum",
                    "Taxable",
                    "TaxCode",
                    "TaxRate",
                    "PaymentMethod",
                    "DeliveryMethod",
                    "Terms",
                    "BillAddress1",
                    "BillAddress2",
                    "BillAddress3",
                    "BillAddress4",
                    "BillCity",
                    "BillState",
                    "BillPostalCode",
                    "BillCountry",
                    "ShipAddress1",
                    "ShipAddress2",
                    "ShipAddress3",
                    "ShipAddress4",
                    "ShipCity",
                    "ShipState",
                    "ShipPostalCode",
                    "ShipCountry",
                    "PrimaryPhone",
                    "Mobile",
                    "Fax",
                    "AlternatePhone",
                    "PrimaryEmailAddr",
                    "WebAddr",
                    "Active" };

        /// <summary>
        /// Allowlist for GetVendorList. It drops the customer list's tax, payment, delivery and
        /// shipping names and adds AccountNum and TaxId. A vendor request naming those
        /// customer-only fields simply gets no such columns.
        /// </summary>
        public static string[] VendorFields = new string[] { "Id",
                    "DisplayName",
                    "Title",
                    "FirstName",
                    "MiddleName",
                    "LastName",
                    "Suffix",
                    "CompanyName",
                    "Notes",
                    "Terms",
                    "AccountNum",
                    "TaxId",
                    "BillAddress1",
                    "BillAddress2",
                    "BillAddress3",
                    "BillAddress4",
                    "BillCity",
                    "BillState",
                    "BillPostalCode",
                    "BillCountry",
                    "PrimaryPhone",
                    "AlternatePhone",
                    "Mobile",
                    "Fax",
                    "PrimaryEmailAddr",
                    "WebAddr",
                    "Active" };

        /// <summary>
        /// Allowlist for GetItemList. Category is not an Item property; it is filled from the
        /// parent reference's name, and the other names map to Item properties in the row code.
        /// </summary>
        public static string[] ItemFields = new string[] { "Id",
                    "Name",
                    "Type",
                    "SKU",
                    "Category",
                    "Taxable",
                    "Price",
                    "Description",
                    "PurchaseDescription",
                    "PurchaseCost",
                    "QtyOnHand",
                    "QtyOnPurchaseOrder",
                    "QtyOnSalesOrder",
                    "Active" };
        
        /// <summary>
        /// Returns one row per customer, with columns in the order the caller listed them. Fields
        /// must be non-null, since it is trimmed at once; a comma list such as "Id, DisplayName,
        /// Terms" is expected. A name repeated in the list makes Columns.Add throw
        /// DuplicateNameException. All service queries run before any row is built, so a failing
        /// call throws before a table is returned.
        /// </summary>
        public static DataTable GetCustomerList(Intuit.Ipp.Core.ServiceContext context, ref ArrayList LogData, string Fields, bool IncludeInactive)
        {
            DataTable Result = new DataTable();
            // CaseSensitive false makes later string comparisons on this table, such as Select
            // filters and sorting, ignore case. Columns added by name get the default string type.
            Result.TableName = "Upload";
            Result.CaseSensitive = false;

            // Trimming each entry turns " Id, Name " into "Id" and "Name". This trimmed list, not
            // the table's columns, later decides which lookup queries run.
            string[] FieldList = Fields.Trim().Split(',').Select(f => f.Trim()).ToArray();
            foreach (string Field in FieldList)
            {
                // Array Contains is an exact, case-sensitive match, so "displayname" or an unknown
                // name is silently skipped rather than added.
                if (CustomerFields.Contains(Field.Trim()))
                {
                    Result.Columns.Add(Field.Trim());
                }
            }

            List<Customer> entities = new List<Customer>();
            List<TaxCode> txCdEntities = new List<TaxCode>();
            List<TaxRate> txRtEntities = new List<TaxRate>();
            List<Term> trmEntities = new List<Term>();
            List<PaymentMethod> pmtEntities = new List<PaymentMethod>();
            QueryService<Customer> entityQueryService = new QueryService<Customer>(context);
            // batchSize holds the size of the last page. The 100 here, the loop test and the step
            // added to startPos must all equal MAXRESULTS in the query helpers. If they differ,
            // the loop can stop after the first page, or pages can overlap or skip records.
            int batchSize = 100;
            int startPos = 1;

            // Pages are requested from a 1-based start until one returns fewer than 100. For 250
            // customers the starts are 1, 101 and 201, returning 100, 100 and 50. For exactly 200,
            // a third call at 201 returns 0 before the loop ends. An empty result costs one call.
            do
            {
                List<Customer> newEntities = QueryCustomerList(entityQueryService, startPos, IncludeInactive);
                entities.AddRange(newEntities);
                batchSize = newEntities.Count;
                startPos += 100;
            } while (batchSize == 100);

            // Codes and rates are loaded together because a customer's rate is reached through its
            // tax code's rate details. Both lists are skipped when neither TaxCode nor TaxRate was
            // requested, which saves those calls.
            if (FieldList.Contains("TaxCode") || FieldList.Contains("TaxRate"))
            {
                QueryService<TaxCode> txCdQuerySvc = new QueryService<TaxCode>(context);
                batchSize = 100;
                startPos = 1;
                do
                {
                    List<TaxCode> newTxCdEntities = QueryTaxCodeList(txCdQuerySvc, startPos);
                    txCdEntities.AddRange(newTxCdEntities);
                    batchSize = newTxCdEntities.Count;
                    startPos += 100;
                } while (batchSize == 100);

                // The same paging contract as the customer loop, reset to start 1 for the rate
                // entity.
                QueryService<TaxRate> txRtQuerySvc = new QueryService<TaxRate>(context);
                batchSize = 100;
                startPos = 1;
                do
                {
                    List<TaxRate> newTxRtEntities = QueryTaxRateList(txRtQuerySvc, startPos);
                    txRtEntities.AddRange(newTxRtEntities);
                    batchSize = newTxRtEntities.Count;
                    startPos += 100;
                } while (batchSize == 100);
            }

            // Terms are fetched only when the Terms column was requested; otherwise trmEntities
            // stays empty.
            if (FieldList.Contains("Terms"))
            {
                QueryService<Term> trmQuerySvc = new QueryService<Term>(context);
                batchSize = 100;
                startPos = 1;
                do
                {
                    List<Term> newTrmEntities = QueryTermList(trmQuerySvc, startPos);
                    trmEntities.AddRange(newTrmEntities);
                    batchSize = newTrmEntities.Count;
                    startPos += 100;
                } while (batchSize == 100);

            }

            // Payment methods are fetched only when requested, with the same paging reset and stop
            // rule.
            if (FieldList.Contains("PaymentMethod"))
            {
                QueryService<PaymentMethod> pmtQuerySvc = new QueryService<PaymentMethod>(context);
                batchSize = 100;
                startPos = 1;
                do
                {
                    List<PaymentMethod> newPmtEntities = QueryPaymentMethodList(pmtQuerySvc, startPos);
                    pmtEntities.AddRange(newPmtEntities);
                    batchSize = newPmtEntities.Count;
                    startPos += 100;
                } while (batchSize == 100);
            }


            // Locals start as empty strings for each customer. A missing reference, an Id not
            // found in a lookup list, or an absent address object therefore writes "" instead of
            // leaving the cell unset.
            foreach (Customer entity in entities)
            {
                string BillAddress1 = "";
                string BillAddress2 = "";
                string BillAddress3 = "";
                string BillAddress4 = "";
                string BillCity = "";
                string BillState = "";
                string BillPostalCode = "";
                string BillCountry = "";
                string ShipAddress1 = "";
                string ShipAddress2 = "";
                string ShipAddress3 = "";
                string ShipAddress4 = "";
                string ShipCity = "";
                string ShipState = "";
                string ShipPostalCode = "";
                string ShipCountry = "";
                string TaxCd = "";
                // TaxRt stays 0 when the customer has no default tax code, the code is not in the
                // loaded list, or none of its rates are found.
                decimal TaxRt = 0;
                string Term = "";
                string PymtMthd = "";

                // Guarding on the requested fields keeps the lookups aligned with the lists, which
                // were only filled under the same condition.
                if (FieldList.Contains("TaxCode") || FieldList.Contains("TaxRate"))
                {
                    if (entity.DefaultTaxCodeRef != null)
                    {
                        // List.Find scans linearly, comparing Id strings, and returns the first
                        // match. Each customer therefore costs one pass over the tax codes plus
                        // one pass over the rates for each rate detail.
                        TaxCode Tx = txCdEntities.Find(x => x.Id == entity.DefaultTaxCodeRef.Value);
                        if (Tx != null)
                        {
                            TaxCd = Tx.Name;
                            if (Tx.SalesTaxRateList != null)
                            {
                                // Sums every matching sales rate on the tax code. For example,
                                // details pointing at rates of 6 and 1.5 give 7.5. A detail whose
                                // rate Id is not in the loaded list adds nothing.
                                foreach (TaxRateDetail trd in Tx.SalesTaxRateList.TaxRateDetail)
                                {
                                    TaxRate TxRt = txRtEntities.Find(x => x.Id == trd.TaxRateRef.Value);
                                    if (TxRt != null)
                                    {
                                        TaxRt = TaxRt + TxRt.RateValue;
                                    }
                                }
                            }
                        }
                    }
                }

                // Customers carry their term in SalesTermRef. Only the term's name is written,
                // never the reference Id.
                if (FieldList.Contains("Terms") && entity.SalesTermRef != null)
                {
                    Intuit.Ipp.Data.Term trm = trmEntities.Find(x => x.Id == entity.SalesTermRef.Value);
                    if (trm != null)
                    {
                        Term = trm.Name;
                    }
                }

                // Resolves the reference Id to the payment method's name; no match leaves PymtMthd
                // as "".
                if (FieldList.Contains("PaymentMethod") && entity.PaymentMethodRef != null)
                {
                    PaymentMethod pm = pmtEntities.Find(x => x.Id == entity.PaymentMethodRef.Value);
                    if (pm != null)
                    {
                        PymtMthd = pm.Name;
                    }
                }

                // Address parts are copied only when the address object exists. BillState takes
                // CountrySubDivisionCode, the state or province code.
                if (entity.BillAddr != null)
                {
                    BillAddress1 = entity.BillAddr.Line1;
                    BillAddress2 = entity.BillAddr.Line2;
                    BillAddress3 = entity.BillAddr.Line3;
                    BillAddress4 = entity.BillAddr.Line4;
                    BillCity = entity.BillAddr.City;
                    BillState = entity.BillAddr.CountrySubDivisionCode;
                    BillPostalCode = entity.BillAddr.PostalCode;
                    BillCountry = entity.BillAddr.Country;
                }

                // The shipping address follows the same rule as the billing address, filling the
                // Ship locals or leaving them "".
                if (entity.ShipAddr != null)
                {
                    ShipAddress1 = entity.ShipAddr.Line1;
                    ShipAddress2 = entity.ShipAddr.Line2;
                    ShipAddress3 = entity.ShipAddr.Line3;
                    ShipAddress4 = entity.ShipAddr.Line4;
                    ShipCity = entity.ShipAddr.City;
                    ShipState = entity.ShipAddr.CountrySubDivisionCode;
                    ShipPostalCode = entity.ShipAddr.PostalCode;
                    ShipCountry = entity.ShipAddr.Country;
                }
                
                // NewRow takes the table's current schema. Each assignment below is guarded
                // because writing to a column name the table lacks throws ArgumentException.
                DataRow NewRow = Result.NewRow();

                if (Result.Columns.Contains("Id")) { NewRow["Id"] = entity.Id; };
                if (Result.Columns.Contains("DisplayName")) { NewRow["DisplayName"] = entity.DisplayName; };
                if (Result.Columns.Contains("Title")) { NewRow["Title"] = entity.Title; };
                // FirstName and LastName come from the GivenName and FamilyName properties, so
                // column names and SDK property names differ here.
                if (Result.Columns.Contains("FirstName")) { NewRow["FirstName"] = entity.GivenName; };
                if (Result.Columns.Contains("MiddleName")) { NewRow["MiddleName"] = entity.MiddleName; };
                if (Result.Columns.Contains("LastName")) { NewRow["LastName"] = entity.FamilyName; };
                if (Result.Columns.Contains("Suffix")) { NewRow["Suffix"] = entity.Suffix; };
                if (Result.Columns.Contains("CompanyName")) { NewRow["CompanyName"] = entity.CompanyName; };

                if (Result.Columns.Contains("Notes")) { NewRow["Notes"] = entity.Notes; };
                if (Result.Columns.Contains("ResaleNum")) { NewRow["ResaleNum"] = entity.ResaleNum; };
                // PaymentMethod, Terms and TaxCode receive resolved names from the lookups, not
                // reference Ids. DeliveryMethod comes straight from PreferredDeliveryMethod.
                if (Result.Columns.Contains("PaymentMethod")) { NewRow["PaymentMethod"] = PymtMthd; };
                if (Result.Columns.Contains("DeliveryMethod")) { NewRow["DeliveryMethod"] = entity.PreferredDeliveryMethod; };
                if (Result.Columns.Contains("Terms")) { NewRow["Terms"] = Term; };
                if (Result.Columns.Contains("TaxCode")) { NewRow["TaxCode"] = TaxCd; };
                // Taxable and TaxRate are not strings but go into untyped columns, so they are
                // stored in text form.
                if (Result.Columns.Contains("Taxable")) { NewRow["Taxable"] = entity.Taxable; };
                if (Result.Columns.Contains("TaxRate")) { NewRow["TaxRate"] = TaxRt; };

                if (Result.Columns.Contains("BillAddress1")) { NewRow["BillAddress1"] = BillAddress1; };
                if (Result.Columns.Contains("BillAddress2")) { NewRow["BillAddress2"] = BillAddress2; };
                if (Result.Columns.Contains("BillAddress3")) { NewRow["BillAddress3"] = BillAddress3; };
                if (Result.Columns.Contains("BillAddress4")) { NewRow["BillAddress4"] = BillAddress4; };
                if (Result.Columns.Contains("BillCity")) { NewRow["BillCity"] = BillCity; };
                if (Result.Columns.Contains("BillState")) { NewRow["BillState"] = BillState; };
                if (Result.Columns.Contains("BillPostalCode")) { NewRow["BillPostalCode"] = BillPostalCode; };
                if (Result.Columns.Contains("BillCountry")) { NewRow["BillCountry"] = BillCountry; };

                if (Result.Columns.Contains("ShipAddress1")) { NewRow["ShipAddress1"] = ShipAddress1; };
                if (Result.Columns.Contains("ShipAddress2")) { NewRow["ShipAddress2"] = ShipAddress2; };
                if (Result.Columns.Contains("ShipAddress3")) { NewRow["ShipAddress3"] = ShipAddress3; };
                if (Result.Columns.Contains("ShipAddress4")) { NewRow["ShipAddress4"] = ShipAddress4; };
                if (Result.Columns.Contains("ShipCity")) { NewRow["ShipCity"] = ShipCity; };
                if (Result.Columns.Contains("ShipState")) { NewRow["ShipState"] = ShipState; };
                if (Result.Columns.Contains("ShipPostalCode")) { NewRow["ShipPostalCode"] = ShipPostalCode; };
                if (Result.Columns.Contains("ShipCountry")) { NewRow["ShipCountry"] = ShipCountry; };

                // Each contact object is null-checked and replaced by "" when absent, so a
                // customer without a phone or email writes an empty cell instead of throwing.
                if (Result.Columns.Contains("PrimaryPhone")) { NewRow["PrimaryPhone"] = (entity.PrimaryPhone != null) ? entity.PrimaryPhone.FreeFormNumber : ""; };
                if (Result.Columns.Contains("AlternatePhone")) { NewRow["AlternatePhone"] = (entity.AlternatePhone != null) ? entity.AlternatePhone.FreeFormNumber : ""; };
                if (Result.Columns.Contains("Mobile")) { NewRow["Mobile"] = (entity.Mobile != null) ? entity.Mobile.FreeFormNumber : ""; };
                if (Result.Columns.Contains("Fax")) { NewRow["Fax"] = (entity.Fax != null) ? entity.Fax.FreeFormNumber : ""; };
                if (Result.Columns.Contains("PrimaryEmailAddr")) { NewRow["PrimaryEmailAddr"] = (entity.PrimaryEmailAddr != null) ? entity.PrimaryEmailAddr.Address : ""; };
                if (Result.Columns.Contains("WebAddr")) { NewRow["WebAddr"] = (entity.WebAddr != null) ? entity.WebAddr.URI : ""; };

                if (Result.Columns.Contains("Active")) { NewRow["Active"] = entity.Active; };

                // Rows are added in the order the paged queries returned the customers.
                Result.Rows.Add(NewRow);
            }

            return Result;
        }

        /// <summary>
        /// Works like GetCustomerList, but for vendors. It uses the VendorFields allowlist, one
        /// paged vendor query and only a Terms lookup. Fields must be non-null, and a repeated
        /// field name makes Columns.Add throw.
        /// </summary>
        public static DataTable GetVendorList(Intuit.Ipp.Core.ServiceContext context, ref ArrayList LogData, string Fields, bool IncludeInactive)
        {
            DataTable Result = new DataTable();
            Result.TableName = "Upload";
            Result.CaseSensitive = false;

            // Entries are trimmed so the Terms check below matches even when the caller wrote "
            // Terms".
            string[] FieldList = Fields.Trim().Split(',').Select(f => f.Trim()).ToArray();
            foreach (string Field in FieldList)
            {
                if (VendorFields.Contains(Field.Trim()))
                {
                    Result.Columns.Add(Field.Trim());
                }
            }

            List<Vendor> entities = new List<Vendor>();
            List<Term> trmEntities = new List<Term>();
            QueryService<Vendor> entityQueryService = new QueryService<Vendor>(context);
            int batchSize = 100;
            int startPos = 1;

            // Pages through vendors with the same rule: starts 1, 101, 201 and so on, stopping on
            // the first page shorter than 100.
            do
            {
                List<Vendor> newEntities = QueryVendorList(entityQueryService, startPos, IncludeInactive);
                entities.AddRange(newEntities);
                batchSize = newEntities.Count;
                startPos += 100;
            } while (batchSize == 100);

            // Terms is the only lookup vendors need; when it is not requested no term query runs.
            if (FieldList.Contains("Terms"))
            {
                QueryService<Term> trmQuerySvc = new QueryService<Term>(context);
                batchSize = 100;
                startPos = 1;
                do
                {
                    List<Term> newTrmEntities = QueryTermList(trmQuerySvc, startPos);
                    trmEntities.AddRange(newTrmEntities);
                    batchSize = newTrmEntities.Count;
                    startPos += 100;
                } while (batchSize == 100);

            }

            // In this mapping vendors have only a billing address, so no shipping locals exist.
            foreach (Vendor entity in entities)
            {
                string BillAddress1 = "";
                string BillAddress2 = "";
                string BillAddress3 = "";
                string BillAddress4 = "";
                string BillCity = "";
                string BillState = "";
                string BillPostalCode = "";
                string BillCountry = "";
                string Term = "";

                if (entity.BillAddr != null)
                {
                    BillAddress1 = entity.BillAddr.Line1;
                    BillAddress2 = entity.BillAddr.Line2;
                    BillAddress3 = entity.BillAddr.Line3;
                    BillAddress4 = entity.BillAddr.Line4;
                    BillCity = entity.BillAddr.City;
                    BillState = entity.BillAddr.CountrySubDivisionCode;
                    BillPostalCode = entity.BillAddr.PostalCode;
                    BillCountry = entity.BillAddr.Country;
                }

                // Vendors reference their term through TermRef rather than the customer's
                // SalesTermRef. An unmatched Id leaves Term as "".
                if (FieldList.Contains("Terms") && entity.TermRef != null)
                {
                    Intuit.Ipp.Data.Term trm = trmEntities.Find(x => x.Id == entity.TermRef.Value);
                    if (trm != null)
                    {
                        Term = trm.Name;
                    }
                }

                DataRow NewRow = Result.NewRow();

                if (Result.Columns.Contains("Id")) { NewRow["Id"] = entity.Id; };
                if (Result.Columns.Contains("DisplayName")) { NewRow["DisplayName"] = entity.DisplayName; };
                if (Result.Columns.Contains("Title")) { NewRow["Title"] = entity.Title; };
                if (Result.Columns.Contains("FirstName")) { NewRow["FirstName"] = entity.GivenName; };
                if (Result.Columns.Contains("MiddleName")) { NewRow["MiddleName"] = entity.MiddleName; };
                if (Result.Columns.Contains("LastName")) { NewRow["LastName"] = entity.FamilyName; };
                if (Result.Columns.Contains("Suffix")) { NewRow["Suffix"] = entity.Suffix; };
                if (Result.Columns.Contains("CompanyName")) { NewRow["CompanyName"] = entity.CompanyName; };

                if (Result.Columns.Contains("Notes")) { NewRow["Notes"] = entity.Notes; };
                if (Result.Columns.Contains("Terms")) { NewRow["Terms"] = Term; };
                // AccountNum and TaxId are filled from the AcctNum and TaxIdentifier properties.
                if (Result.Columns.Contains("AccountNum")) { NewRow["AccountNum"] = entity.AcctNum; };
                if (Result.Columns.Contains("TaxId")) { NewRow["TaxId"] = entity.TaxIdentifier; };

                if (Result.Columns.Contains("BillAddress1")) { NewRow["BillAddress1"] = BillAddress1; };
                if (Result.Columns.Contains("BillAddress2")) { NewRow["BillAddress2"] = BillAddress2; };
                if (Result.Columns.Contains("BillAddress3")) { NewRow["BillAddress3"] = BillAddress3; };
                if (Result.Columns.Contains("BillAddress4")) { NewRow["BillAddress4"] = BillAddress4; };
                if (Result.Columns.Contains("BillCity")) { NewRow["BillCity"] = BillCity; };
                if (Result.Columns.Contains("BillState")) { NewRow["BillState"] = BillState; };
                if (Result.Columns.Contains("BillPostalCode")) { NewRow["BillPostalCode"] = BillPostalCode; };
                if (Result.Columns.Contains("BillCountry")) { NewRow["BillCountry"] = BillCountry; };

                // Contact objects are null-checked exactly as for customers, giving "" when
                // absent.
                if (Result.Columns.Contains("PrimaryPhone")) { NewRow["PrimaryPhone"] = (entity.PrimaryPhone != null) ? entity.PrimaryPhone.FreeFormNumber : ""; };
                if (Result.Columns.Contains("AlternatePhone")) { NewRow["AlternatePhone"] = (entity.AlternatePhone != null) ? entity.AlternatePhone.FreeFormNumber : ""; };
                if (Result.Columns.Contains("Mobile")) { NewRow["Mobile"] = (entity.Mobile != null) ? entity.Mobile.FreeFormNumber : ""; };
                if (Result.Columns.Contains("Fax")) { NewRow["Fax"] = (entity.Fax != null) ? entity.Fax.FreeFormNumber : ""; };
                if (Result.Columns.Contains("PrimaryEmailAddr")) { NewRow["PrimaryEmailAddr"] = (entity.PrimaryEmailAddr != null) ? entity.PrimaryEmailAddr.Address : ""; };
                if (Result.Columns.Contains("WebAddr")) { NewRow["WebAddr"] = (entity.WebAddr != null) ? entity.WebAddr.URI : ""; };

                if (Result.Columns.Contains("Active")) { NewRow["Active"] = entity.Active; };

                Result.Rows.Add(NewRow);
            }

            return Result;
        }

        /// <summary>
        /// Builds the item table without any lookup queries, since every column comes directly from
        /// the Item object. Fields must be non-null, and a repeated field name makes Columns.Add
        /// throw.
        /// </summary>
        public static DataTable GetItemList(Intuit.Ipp.Core.ServiceContext context, ref ArrayList LogData, string Fields, bool IncludeInactive)
        {
            DataTable Result = new DataTable();
            Result.TableName = "Upload";
            Result.CaseSensitive = false;

            // Entries are not trimmed here, but the loop trims each one before matching and
            // adding, so the resulting columns are the same as with the other exports.
            string[] FieldList = Fields.Trim().Split(',');
            foreach (string Field in FieldList)
            {
                if (ItemFields.Contains(Field.Trim()))
                {
                    Result.Columns.Add(Field.Trim());
                }
            }

            List<Item> entities = new List<Item>();
            QueryService<Item> entityQueryService = new QueryService<Item>(context);
            int batchSize = 100;
            int startPos = 1;
           
            // Same paging rule as the other exports: 100 per page from a 1-based start, ending on
            // the first short page.
            do
            {
                List<Item> newEntities = QueryItemList(entityQueryService, startPos, IncludeInactive);
                entities.AddRange(newEntities);
                batchSize = newEntities.Count;
                startPos += 100;
            } while (batchSize == 100);

            foreach (Item entity in entities)
            {
                DataRow NewRow = Result.NewRow();

                if (Result.Columns.Contains("Id")) { NewRow["Id"] = entity.Id; };
                if (Result.Columns.Contains("Name")) { NewRow["Name"] = entity.Name; };
                if (Result.Columns.Contains("Type")) { NewRow["Type"] = entity.Type; };
                if (Result.Columns.Contains("SKU")) { NewRow["SKU"] = entity.Sku; };
                // Category is the parent reference's name, or "" for an item with no parent.
                if (Result.Columns.Contains("Category")) { NewRow["Category"] = (entity.ParentRef != null) ? entity.ParentRef.name : ""; };

                if (Result.Columns.Contains("Taxable")) { NewRow["Taxable"] = entity.Taxable; };
                // Price is filled from UnitPrice and PurchaseDescription from PurchaseDesc.
                if (Result.Columns.Contains("Price")) { NewRow["Price"] = entity.UnitPrice; };
                if (Result.Columns.Contains("Description")) { NewRow["Description"] = entity.Description; };
                if (Result.Columns.Contains("PurchaseDescription")) { NewRow["PurchaseDescription"] = entity.PurchaseDesc; };
                if (Result.Columns.Contains("PurchaseCost")) { NewRow["PurchaseCost"] = entity.PurchaseCost; };

                // Quantity values are numeric, so they are stored in the untyped columns in text
                // form.
                if (Result.Columns.Contains("QtyOnHand")) { NewRow["QtyOnHand"] = entity.QtyOnHand; };
                if (Result.Columns.Contains("QtyOnPurchaseOrder")) { NewRow["QtyOnPurchaseOrder"] = entity.QtyOnPurchaseOrder; };
                if (Result.Columns.Contains("QtyOnSalesOrder")) { NewRow["QtyOnSalesOrder"] = entity.QtyOnSalesOrder; };

                if (Result.Columns.Contains("Active")) { NewRow["Active"] = entity.Active; };

                Result.Rows.Add(NewRow);
            }

            return Result;
        }

        #region Query Functions

        /// <summary>
        /// Builds and runs one page of the customer query. With IncludeInactive, the clause Active
        /// IN (True, False) asks for both states. Without it, no Active filter is sent and the
        /// service's default applies. startPosition is 1-based, and MAXRESULTS 100 is the page size
        /// the caller's loop tests for.
        /// </summary>
        private static List<Customer> QueryCustomerList(QueryService<Customer> queryService, int startPosition, bool IncludeInactive)
        {
            string customerQuery;

            if (IncludeInactive)
            {
                customerQuery = string.Format("SELECT * FROM Customer WHERE Active IN (True, False) STARTPOSITION {0} MAXRESULTS 100", startPosition);
            }
            else
            {
                customerQuery = string.Format("SELECT * FROM Customer STARTPOSITION {0} MAXRESULTS 100", startPosition);
            }

            // ToList turns the service result into a List so callers can read Count and call
            // AddRange.
            return queryService.ExecuteIdsQuery(customerQuery, QueryOperationType.query).ToList();
        }

        /// <summary>
        /// Same query shape as the customer helper, applied to items, including the IncludeInactive
        /// clause.
        /// </summary>
        private static List<Item> QueryItemList(QueryService<Item> queryService, int startPosition, bool IncludeInactive)
        {
            string itemQuery;

            if (IncludeInactive)
            {
                itemQuery = string.Format("SELECT * FROM Item WHERE Active IN (True, False) STARTPOSITION {0} MAXRESULTS 100", startPosition);
            }
            else
            {
                itemQuery = string.Format("SELECT * FROM Item STARTPOSITION {0} MAXRESULTS 100", startPosition);
            }

            return queryService.ExecuteIdsQuery(itemQuery, QueryOperationType.query).ToList();
        }

        /// <summary>
        /// Same query shape as the customer helper, applied to vendors.
        /// </summary>
        private static List<Vendor> QueryVendorList(QueryService<Vendor> queryService, int startPosition, bool IncludeInactive)
        {
            string vendorQuery;

            if (IncludeInactive)
            {
                vendorQuery = string.Format("SELECT * FROM Vendor WHERE Active IN (True, False) STARTPOSITION {0} MAXRESULTS 100", startPosition);
            }
            else
            {
                vendorQuery = string.Format("SELECT * FROM Vendor STARTPOSITION {0} MAXRESULTS 100", startPosition);
            }

            return queryService.ExecuteIdsQuery(vendorQuery, QueryOperationType.query).ToList();
        }

        /// <summary>
        /// The lookup helpers send no Active filter and append the start position with ToString.
        /// They keep the same 100-record page contract their callers' loops depend on.
        /// </summary>
        private static List<TaxCode> QueryTaxCodeList(QueryService<TaxCode> queryService, int startPosition)
        {
            string query = "SELECT * FROM TaxCode STARTPOSITION " + startPosition.ToString() + " MAXRESULTS 100";

            return queryService.ExecuteIdsQuery(query, QueryOperationType.query).ToList();
        }

        /// <summary>
        /// Fetches one page of tax rates. Callers match these against TaxRateRef values found in
        /// tax code details.
        /// </summary>
        private static List<TaxRate> QueryTaxRateList(QueryService<TaxRate> queryService, int startPosition)
        {
            string query = "SELECT * FROM TaxRate STARTPOSITION " + startPosition.ToString() + " MAXRESULTS 100";

            return queryService.ExecuteIdsQuery(query, QueryOperationType.query).ToList();
        }

        /// <summary>
        /// Fetches one page of terms. Customers are matched through SalesTermRef and vendors
        /// through TermRef.
        /// </summary>
        private static List<Term> QueryTermList(QueryService<Term> queryService, int startPosition)
        {
            string query = "SELECT * FROM Term STARTPOSITION " + startPosition.ToString() + " MAXRESULTS 100";

            return queryService.ExecuteIdsQuery(query, QueryOperationType.query).ToList();
        }

        /// <summary>
        /// Fetches one page of payment methods, matched against a customer's PaymentMethodRef.
        /// </summary>
        private static List<PaymentMethod> QueryPaymentMethodList(QueryService<PaymentMethod> queryService, int startPosition)
        {
            string query = "SELECT * FROM PaymentMethod STARTPOSITION " + startPosition.ToString() + " MAXRESULTS 100";

            return queryService.ExecuteIdsQuery(query, QueryOperationType.query).ToList();
        }

        #endregion
        #region Utility Functions

        /// <summary>
        /// Returns true when the whole string parses as a 32-bit integer under default integer
        /// rules, and the parsed number is discarded. " 42 " and "-7" pass. Null, "", "4.0", "12a"
        /// and values above 2147483647 return false.
        /// </summary>
        public static bool IsId(string value)
        {
            int convertedVal;
            return int.TryParse(value, out convertedVal);
        }

        #endregion
    }
}
