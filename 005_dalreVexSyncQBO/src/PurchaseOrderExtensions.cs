namespace dalreVex.Sync.QBO
{
    using System;
    using System.Collections;

    using Intuit.Ipp.Core;
    using Intuit.Ipp.Data;
    using Intuit.Ipp.DataService;
    ///////////////////////////////////////////////////////////////////////

    public static class PurchaseOrderExtensions
    {
        public static void SetClassRef(this PurchaseOrder t, string val, ref ArrayList logData, ServiceContext context)
        {
            if (val != "")
            {
                // With no match, ClassRef stays unset and the text is logged.
                var result = context.QueryClassByName(val);
                if (result != null)
                {
                    t.ClassRef = new ReferenceType
                    {
                        name = result.Name,
                        Value = result.Id
                    };
                    return;
                }
                logData.Add(string.Format(Properties.Resources.ErrorClass, val));
            }
        }

        public static void SetSalesTermRef(this PurchaseOrder t, string val, ref ArrayList logData, ServiceContext context)
        {
            if (val != "")
            {
                // The term is resolved by name. An unknown term is logged, and SalesTermRef stays
                // unset.
                var result = context.QueryTermByName(val);
                if (result != null)
                {
                    t.SalesTermRef = new ReferenceType
                    {
                        name = result.Name,
                        Value = result.Id
                    };
                    return;
                }
                logData.Add(string.Format(Properties.Resources.ErrorTerm, val));
            }
        }
        public static void SetVendorAddr(this PurchaseOrder t, string line1, string line2, string line3, string city, string state, string zip, string Country, string Note)
        {
            // Set Line1 as the only required component of the address
            if (line1 != "")
            {
                PhysicalAddress result = new ()
                {
                    Line1 = line1,
                    Line2 = line2,
                    Line3 = line3,
                    City = city,
                    CountrySubDivisionCode = state,
                    PostalCode = zip,
                    Country = Country,
                    Note = Note
                };

                t.VendorAddr = result;
            }
        }
        /// <summary>
        /// Same mapping as SetVendorAddr, but writing ShipAddr.
        /// </summary>
        public static void SetShipAddr(this PurchaseOrder t, string line1, string line2, string line3, string city, string state, string zip, string Country, string Note)
        {
            // Set Line1 as the only required component of the address
            if (line1 != "")
            {
                PhysicalAddress result = new ()
                {
                    Line1 = line1,
                    Line2 = line2,
                    Line3 = line3,
                    City = city,
                    CountrySubDivisionCode = state,
                    PostalCode = zip,
                    Country = Country,
                    Note = Note
                };

                t.ShipAddr = result;
            }
        }
        public static void SetShipMethodRef(this PurchaseOrder t, string val, ref ArrayList logData, ServiceContext context)
        {
            // The text becomes both the name and the Value of the reference without any lookup, so
            // it is sent exactly as typed.
            if (val != "")
            {
                // Ship Term Ref should be set using the Name
                t.ShipMethodRef = new ReferenceType
                {
                    name = val,
                    Value = val
                };
            }
        }
        public static void SetPOStatus(this PurchaseOrder t, string val, ref ArrayList logData)
        {
            if (val != "")
            {
                // Upper-casing makes open, Open and OPEN equivalent. Any other status is logged,
                // and POStatusSpecified stays as it was.
                switch(val.ToUpper())
                {
                    case "OPEN"   : t.POStatus = PurchaseOrderStatusEnum.Open;   t.POStatusSpecified = true; return;
                    case "CLOSED" : t.POStatus = PurchaseOrderStatusEnum.Closed; t.POStatusSpecified = true; return;
                }
                logData.Add(string.Format(Properties.Resources.ErrorPOStatus, val));
            }
        }
        public static void SetTaxCodeRef(this PurchaseOrder t, string val, ref ArrayList logData, ServiceContext context)
        {
            if (val != "")
            {
                // The tax code is resolved by name only. The TAX and NON shortcuts of the
                // line-level SetTaxCodeRef do not apply here.
                var result = context.QueryTaxCodeByName(val);
                if (result != null)
                {
                    t.TaxCodeRef = new ReferenceType
                    {
                        name  = result.Name,
                        Value = result.Id
                    };
                    return;
                }
                logData.Add(string.Format(Properties.Resources.ErrorTaxCode, val));
            }
        }
    }
}
