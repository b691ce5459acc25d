/*
 * Extension methods that copy text values onto QuickBooks sales line details and sales
 * transactions. Each setter ignores an empty string. Otherwise it parses a date or boolean, or
 * resolves a name, and then either sets the field with its matching Specified flag or appends a
 * formatted message to the shared log and leaves the field unset. Names for customer, term, class,
 * payment method and account are resolved through ServiceContext queries into ReferenceType
 * objects carrying the found record's name and Id. SetCustomerRef is the one setter here that
 * throws, so a missing or unknown customer stops the record instead of being logged.
 */
using System;
using System.Collections;
using Intuit.Ipp.Data;
using Intuit.Ipp.Core;

namespace dalreVex.Sync.QBO
{
    public static class SalesItemLineDetailExtensions
    {
        /// <summary>
        /// Parses with DateTime.TryParse under the current culture. An unparseable value is logged
        /// and leaves ServiceDate and its Specified flag untouched.
        /// </summary>
        public static void SetServiceDate(this SalesItemLineDetail t, string val, ref ArrayList logData)
        {
            if (val != "")
            {
                DateTime temp;
                if (DateTime.TryParse(val, out temp))
                {
                    t.ServiceDate = temp;
                    // The Specified flag marks the value-type field as present, so it is included
                    // when the object is serialized. Setting ServiceDate alone would leave it out.
                    t.ServiceDateSpecified = true;
                }
                else
                {
                    logData.Add(string.Format(Properties.Resources.ErrorServiceDate, val));
                }
            }
        }
    }

    public static class SalesTransactionExtensions
    {
        /// <summary>
        /// The customer is required. An empty value throws, and so does a display name the query
        /// does not find (a null result). The ApplicationException ends the caller's processing
        /// instead of only being logged.
        /// </summary>
        public static void SetCustomerRef(this SalesTransaction t, string val, ref ArrayList logData, ServiceContext context)
        {
            if (val != "")
            {
                Customer customer = context.QueryCustomerByDisplayName(val);
                if (customer != null)
                {
                    // name carries the matched record's DisplayName rather than the input text,
                    // and Value carries its Id.
                    var cRef = new ReferenceType
                    {
                        name = customer.DisplayName,
                        Value = customer.Id
                    };
                    t.CustomerRef = cRef;
                }
                else 
                {
                    throw new System.ApplicationException(string.Format(Properties.Resources.ErrorCustomer, val));
                }
            }
            else 
            {
                throw new System.ApplicationException(Properties.Resources.ErrorCustomerRequired);
            }
        }

        /// <summary>
        /// Line1 alone decides whether an address is built. When Line1 is non-empty, the other
        /// parts are copied as given, including empty strings. When Line1 is empty, BillAddr is
        /// left alone even if a city or zip was supplied.
        /// </summary>
        public static void SetBillAddr(this SalesTransaction t, string line1, string line2, string line3, string city, string state, string zip, string Country)
        {
            if (line1 != "")
            {
                var pa = new PhysicalAddress
                {
                    Line1 = line1,
                    Line2 = line2,
                    Line3 = line3,
                    City = city,
                    CountrySubDivisionCode = state,
                    PostalCode = zip,
                    Country = Country
                };
                t.BillAddr = pa;
            }
        }

        /// <summary>
        /// Same rule as SetBillAddr, applied to ShipAddr.
        /// </summary>
        public static void SetShipAddr(this SalesTransaction t, string line1, string line2, string line3, string city, string state, string zip, string Country)
        {
            if (line1 != "")
            {
                var pa = new PhysicalAddress
                {
                    Line1 = line1,
                    Line2 = line2,
                    Line3 = line3,
                    City = city,
                    CountrySubDivisionCode = state,
                    PostalCode = zip,
                    Country = Country
                };
                t.ShipAddr = pa;
            }
        }

        /// <summary>
        /// Unlike the customer, an unknown term is only logged, and the transaction keeps no
        /// SalesTermRef.
        /// </summary>
        public static void SetSalesTermRef(this SalesTransaction t, string val, ref ArrayList logData, ServiceContext context)
        {
            if (val != "")
            {
                Term term = context.QueryTermByName(val);
                if (term != null)
                {
                    var cRef = new ReferenceType
                    {
                        name = term.Name,
                        Value = term.Id
                    };
                    t.SalesTermRef = cRef;
                }
                else
                {
                    logData.Add(string.Format(Properties.Resources.ErrorTerm, val));
                }
            }
        }

        public static void SetDueDate(this SalesTransaction t, string val, ref ArrayList logData)
        {
            if (val != "")
            {
                DateTime temp;
                if (DateTime.TryParse(val, out temp))
                {
                    t.DueDate = temp;
                    t.DueDateSpecified = true;
                }
                else
                {
                    logData.Add(string.Format(Properties.Resources.ErrorDueDate, val));
                }
            }
        }

        public static void SetShipDate(this SalesTransaction t, string val, ref ArrayList logData)
        {
            if (val != "")
            {
                DateTime temp;
                if (DateTime.TryParse(val, out temp))
                {
                    t.ShipDate = temp;
                    t.ShipDateSpecified = true;
                }
                else
                {
                    logData.Add(string.Format(Properties.Resources.ErrorShipDate, val));
                }
            }
        }

        /// <summary>
        /// No lookup is done. The text becomes both name and Value of the reference, so whatever is
        /// given is passed on as the identifier unchecked.
        /// </summary>
        public static void SetShipMethodRef(this SalesTransaction t, string val)
        {
            if (val != "")
            {
                var temp = new ReferenceType
                {
                    name = val,
                    Value = val
                };
                t.ShipMethodRef = temp;
            }
        }

        public static void SetTrackingNum(this SalesTransaction t, string val)
        {
            if (val != "")
            {
                t.TrackingNum = val;
            }
        }

        public static void SetFOB(this SalesTransaction t, string val)
        {
            if (val != "")
            {
                t.FOB = val;
            }
        }

        public static void SetPONumber(this SalesTransaction t, string val)
        {
            if (val != "")
            {
                t.PONumber = val;
            }
        }

        /// <summary>
        /// bool.TryParse accepts only true or false, in any letter case and with surrounding spaces
        /// allowed. Values such as 1 or yes are logged as errors.
        /// </summary>
        public static void SetApplyTaxAfterDiscount(this SalesTransaction t, string val, ref ArrayList logData)
        {
            if (val != "")
            {
                bool temp;
                if (bool.TryParse(val, out temp))
                {
                    t.ApplyTaxAfterDiscount = temp;
                    t.ApplyTaxAfterDiscountSpecified = true;
                }
                else
                {
                    logData.Add(string.Format(Properties.Resources.ErrorApplyTax, val));
                }
            }
        }

        /// <summary>
        /// Only true marks the transaction NeedToPrint. False parses successfully but sets nothing,
        /// so PrintStatus stays unspecified.
        /// </summary>
        public static void SetPrintStatus(this SalesTransaction t, string val, ref ArrayList logData)
        {
            if (val != "")
            {
                bool temp;
                if (bool.TryParse(val, out temp))
                {
                    if (temp)
                    {
                        t.PrintStatus = PrintStatusEnum.NeedToPrint;
                        t.PrintStatusSpecified = true;
                    }
                }
                else
                {
                    logData.Add(string.Format(Properties.Resources.ErrorPrint, val));
                }
            }
        }

        /// <summary>
        /// Mirrors SetPrintStatus: true sets NeedToSend, false changes nothing, and anything else
        /// is logged.
        /// </summary>
        public static void SetEmailStatus(this SalesTransaction t, string val, ref ArrayList logData)
        {
            if (val != "")
            {
                bool temp;
                if (bool.TryParse(val, out temp))
                {
                    if (temp)
                    {
                        t.EmailStatus = EmailStatusEnum.NeedToSend;
                        t.EmailStatusSpecified = true;
                    }
                }
                else
                {
                    logData.Add(string.Format(Properties.Resources.ErrorSendEmail, val));
                }
            }
        }

        /// <summary>
        /// The address text is copied without any format check.
        /// </summary>
        public static void SetBillEmail(this SalesTransaction t, string val)
        {
            if (val != "")
            {
                var temp = new EmailAddress
                {
                    Address = val
                };
                t.BillEmail = temp;
            }
        }

        public static void SetCustomerMemo(this SalesTransaction t, string val)
        {
            if (val != "")
            {
                var temp = new MemoRef
                {
                    Value = val
                };
                t.CustomerMemo = temp;
            }
        }

        /// <summary>
        /// Same lookup-or-log pattern as SetSalesTermRef, matched by class name.
        /// </summary>
        public static void SetClassRef(this SalesTransaction t, string val, ref ArrayList logData, ServiceContext context)
        {
            if (val != "")
            {
                Class cl = context.QueryClassByName(val);
                if (cl != null)
                {
                    var cRef = new ReferenceType
                    {
                        name = cl.Name,
                        Value = cl.Id
                    };
                    t.ClassRef = cRef;
                }
                else
                {
                    logData.Add(string.Format(Properties.Resources.ErrorClass, val));
                }
            }
        }

        public static void SetPaymentMethodRef(this SalesTransaction t, string val, ref ArrayList logData, ServiceContext context)
        {
            if (val != "")
            {
                PaymentMethod pm = context.QueryPaymentMethodByName(val);
                if (pm != null)
                {
                    var cRef = new ReferenceType
                    {
                        name = pm.Name,
                        Value = pm.Id
                    };
                    t.PaymentMethodRef = cRef;
                }
                else
                {
                    logData.Add(string.Format(Properties.Resources.ErrorPaymentMethod, val));
                }
            }
        }

        public static void SetPaymentRefNum(this SalesTransaction t, string val)
        {
            if (val != "")
            {
                t.PaymentRefNum = val;
            }
        }

        /// <summary>
        /// Resolves the account by name only. Whether the account type suits a deposit is not
        /// checked here.
        /// </summary>
        public static void SetDepositToAccountRef(this SalesTransaction t, string val, ref ArrayList logData, ServiceContext context)
        {
            if (val != "")
            {
                Account ac = context.QueryAccountByName(val);
                if (ac != null)
                {
                    var cRef = new ReferenceType
                    {
                        name = ac.Name,
                        Value = ac.Id
                    };
                    t.DepositToAccountRef = cRef;
                }
                else
                {
                    logData.Add(string.Format(Properties.Resources.ErrorAccount, val));
                }
            }
        }

        /// <summary>
        /// Calls the Transaction-level SetDocNumber, then turns AutoDocNumber off together with its
        /// Specified flag, so the supplied number is sent in place of an automatically assigned
        /// one. An empty value leaves both untouched.
        /// </summary>
        public static void SetDocNumberSales(this SalesTransaction t, string val)
        {
            if (val != "")
            {
                t.SetDocNumber(val);
                t.AutoDocNumber = false;
                t.AutoDocNumberSpecified = true;
            }
        }
    }
}
