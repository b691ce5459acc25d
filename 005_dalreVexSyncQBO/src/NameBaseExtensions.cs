/*
 * Setters for the common name fields of NameBase entities. Each treats an empty string as leave
 * unset, so only the columns that are supplied overwrite the object. Plain text fields are
 * assigned directly. Phone, email and web values are wrapped in their SDK types without any format
 * check. SetActive parses a boolean and logs on failure. SetDefaultTaxCodeRef resolves a tax code
 * by name through the service context and logs when it finds none.
 */
namespace dalreVex.Sync.QBO
{
    using System.Collections;

    using Intuit.Ipp.Core;
    using Intuit.Ipp.Data;
    using Intuit.Ipp.DataService;
    ///////////////////////////////////////////////////////////////////////

    public static class NameBaseExtensions
    {
        /// <summary>
        /// Each of these one-line setters assigns the text exactly as given, with no trimming or
        /// length check.
        /// </summary>
        public static void SetTitle           (this NameBase t, string val) { if (val != "") { t.Title  = val; } }
        public static void SetGivenName       (this NameBase t, string val) { if (val != "") { t.GivenName  = val; } }
        public static void SetMiddleName      (this NameBase t, string val) { if (val != "") { t.MiddleName = val; } }
        public static void SetFamilyName      (this NameBase t, string val) { if (val != "") { t.FamilyName = val; } }
        public static void SetSuffix          (this NameBase t, string val) { if (val != "") { t.Suffix = val; } }
        public static void SetCompanyName     (this NameBase t, string val) { if (val != "") { t.CompanyName = val; } }
        public static void SetDisplayName     (this NameBase t, string val) { if (val != "") { t.DisplayName = val; } }

        public static void SetActive(this NameBase t, string val, ref ArrayList logData)
        {
            if (val != "")
            {
                // Only true or false, in any letter case, parse. Active and ActiveSpecified are
                // set together, and any other text is logged.
                if (bool.TryParse(val, out bool result))
                    {  t.Active = result; t.ActiveSpecified = true; return; }
                logData.Add(string.Format(Properties.Resources.ErrorActive, val));
            }
        }

        ///////////////////////////////////////////////////////////////////

        public static void SetPrimaryPhone(this NameBase t, string val)
        {
            if (val != "") 
            {
                // The number is stored as free-form text, so whatever format the source uses is
                // passed on unchanged.
                TelephoneNumber result = new () 
                {
                    FreeFormNumber = val
                };

                t.PrimaryPhone = result; 
            }
        }

        /// <summary>
        /// Same wrapping as SetPrimaryPhone, but for AlternatePhone. SetMobile and SetFax below
        /// follow the same pattern.
        /// </summary>
        public static void SetAlternatePhone(this NameBase t, string val)
        {
            if (val != "") 
            { 
                TelephoneNumber result = new () 
                {
                    FreeFormNumber = val
                };

                t.AlternatePhone = result; 
            }
        }
        public static void SetMobile(this NameBase t, string val)
        {
            if (val != "") 
            { 
                TelephoneNumber result = new () 
                {
                    FreeFormNumber = val
                };

                t.Mobile = result; 
            }
        }
        public static void SetFax(this NameBase t, string val)
        {
            if (val != "") 
            { 
                TelephoneNumber result = new () 
                {
                    FreeFormNumber = val
                };

                t.Fax = result; 
            }
        }

        ///////////////////////////////////////////////////////////////////

        public static void SetPrimaryEmailAddr(this NameBase t, string val)
        {
            if (val != "") 
            { 
                // The address text is stored as given, with no syntax check.
                EmailAddress result = new () 
                {
                    Address = val
                };

                t.PrimaryEmailAddr = result; 
            }
        }

        public static void SetWebAddr(this NameBase t, string val)
        {
            if (val != "") 
            { 
                // The value becomes the URI text without validation.
                WebSiteAddress result = new ()
                {
                    URI = val
                };

                t.WebAddr = result; 
            }
        }

        public static void SetDefaultTaxCodeRef(this NameBase t, string val, ref ArrayList logData, ServiceContext context)
        {
            if (val != "") 
            {
                // Lookup is by name. A match stores both Name and Id. With no match the text is
                // logged, and DefaultTaxCodeRef keeps whatever value it had.
                var result = context.QueryTaxCodeByName(val);
                if (result != null) 
                { 
                    t.DefaultTaxCodeRef = new ReferenceType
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
