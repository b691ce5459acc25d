/*
 * Extension methods on ServiceContext look up one QuickBooks Online entity by its name or display
 * name. Each method escapes single quotes in the input and builds a query text of the form Select
 * * from Entity where Field='value'. It runs that text through a new QueryService for the entity
 * type and returns the first match, or null when nothing matches. No state is kept between calls,
 * and each lookup is one query to the service.
 */
using dalreVex.Sync.QBO.Properties;
using Intuit.Ipp.Data;
using Intuit.Ipp.Core;
using Intuit.Ipp.QueryFilter;
using System.Linq;

namespace dalreVex.Sync.QBO
{
    public static class ServiceContextExtensions
    {
        /// <summary>
        /// Only the first of several customers with the same display name is returned. A null
        /// displayName throws at Replace before any query is sent.
        /// </summary>
        public static Customer QueryCustomerByDisplayName(this ServiceContext context, string displayName)
        {
            // A quote inside the name would end the string literal early, so it is prefixed with a
            // backslash: O'Brien is sent as DisplayName='O\'Brien'.
            displayName = displayName.Replace("'", "\\'");
            QueryService<Customer> customerService = new QueryService<Customer>(context);
            string sqlQuery = "Select * from Customer where DisplayName='" + displayName + "'";
            var eQuery = customerService.ExecuteIdsQuery(sqlQuery);
            // FirstOrDefault gives null when the query returns no rows, so callers must check the
            // result before using it.
            return eQuery.FirstOrDefault();
        }
        /// <summary>
        /// The vendor and employee lookups repeat the customer pattern exactly, only on a different
        /// entity.
        /// </summary>
        public static Vendor QueryVendorByDisplayName(this ServiceContext context, string displayName)
        {
            displayName = displayName.Replace("'", "\\'");
            QueryService<Vendor> vendorService = new QueryService<Vendor>(context);
            string sqlQuery = "Select * from Vendor where DisplayName='" + displayName + "'";
            var eQuery = vendorService.ExecuteIdsQuery(sqlQuery);
            return eQuery.FirstOrDefault();
        }
        public static Employee QueryEmployeeByDisplayName(this ServiceContext context, string displayName)
        {
            displayName = displayName.Replace("'", "\\'");
            QueryService<Employee> employeeService = new QueryService<Employee>(context);
            string sqlQuery = "Select * from Employee where DisplayName='" + displayName + "'";
            var eQuery = employeeService.ExecuteIdsQuery(sqlQuery);
            return eQuery.FirstOrDefault();
        }
        /// <summary>
        /// The Department, Class, Term, ShipMethod, TaxCode, Account, Item, PaymentMethod and
        /// PriceLevel lookups below follow the same pattern, but they match on Name rather than
        /// DisplayName.
        /// </summary>
        public static Department QueryDepartmentByName(this ServiceContext context, string name)
        {
            name = name.Replace("'", "\\'");
            QueryService<Department> service = new QueryService<Department>(context);
            string sqlQuery = "Select * from Department where Name='" + name + "'";
            var eQuery = service.ExecuteIdsQuery(sqlQuery);
            return eQuery.FirstOrDefault();
        }
        public static Class QueryClassByName(this ServiceContext context, string name)
        {
            name = name.Replace("'", "\\'");
            QueryService<Class> service = new QueryService<Class>(context);
            string sqlQuery = "Select * from Class where Name='" + name + "'";
            var eQuery = service.ExecuteIdsQuery(sqlQuery);
            return eQuery.FirstOrDefault();
        }
        public static Term QueryTermByName(this ServiceContext context, string name)
        {
            name = name.Replace("'", "\\'");
            QueryService<Term> service = new QueryService<Term>(context);
            string sqlQuery = "Select * from Term where Name='" + name + "'";
            var eQuery = service.ExecuteIdsQuery(sqlQuery);
            return eQuery.FirstOrDefault();
        }
        public static ShipMethod QueryShipMethodByName(this ServiceContext context, string name)
        {
            name = name.Replace("'", "\\'");
            QueryService<ShipMethod> service = new QueryService<ShipMethod>(context);
            string sqlQuery = "Select * from ShipMethod where Name='" + name + "'";
            var eQuery = service.ExecuteIdsQuery(sqlQuery);
            return eQuery.FirstOrDefault();
        }
        public static TaxCode QueryTaxCodeByName(this ServiceContext context, string name)
        {
            name = name.Replace("'", "\\'");
            QueryService<TaxCode> service = new QueryService<TaxCode>(context);
            string sqlQuery = "Select * from TaxCode where Name='" + name + "'";
            var eQuery = service.ExecuteIdsQuery(sqlQuery);
            return eQuery.FirstOrDefault();
        }
        /// <summary>
        /// This lookup matches an account of any type; the two methods after it narrow the same
        /// query by type.
        /// </summary>
        public static Account QueryAccountByName(this ServiceContext context, string name)
        {
            name = name.Replace("'", "\\'");
            QueryService<Account> service = new QueryService<Account>(context);
            string sqlQuery = "Select * from Account where Name='" + name + "'";
            var eQuery = service.ExecuteIdsQuery(sqlQuery);
            return eQuery.FirstOrDefault();
        }
        public static Account QueryBankAccountByName(this ServiceContext context, string name)
        {
            name = name.Replace("'", "\\'");
            QueryService<Account> service = new QueryService<Account>(context);
            // Both type conditions must hold, so a bank account whose subtype is not Checking,
            // such as a savings account, returns null even when its name matches.
            string sqlQuery = "Select * from Account where AccountType='Bank' and AccountSubType='Checking' and Name='" + name + "'";
            var eQuery = service.ExecuteIdsQuery(sqlQuery);
            return eQuery.FirstOrDefault();
        }
        public static Account QueryCreditCardAccountByName(this ServiceContext context, string name)
        {
            name = name.Replace("'", "\\'");
            QueryService<Account> service = new QueryService<Account>(context);
            // The filter is on AccountType only, so credit card accounts of every subtype are
            // searched.
            string sqlQuery = "Select * from Account where AccountType='Credit Card' and Name='" + name + "'";
            var eQuery = service.ExecuteIdsQuery(sqlQuery);
            return eQuery.FirstOrDefault();
        }
        /// <summary>
        /// The item with the given name is returned whatever its item type, since the query does
        /// not filter on type.
        /// </summary>
        public static Item QueryItemByName(this ServiceContext context, string name)
        {
            name = name.Replace("'", "\\'");
            QueryService<Item> service = new QueryService<Item>(context);
            string sqlQuery = "Select * from Item where Name='" + name + "'";
            var eQuery = service.ExecuteIdsQuery(sqlQuery);
            return eQuery.FirstOrDefault();
        }

        public static PaymentMethod QueryPaymentMethodByName(this ServiceContext context, string name)
        {
            name = name.Replace("'", "\\'");
            QueryService<PaymentMethod> service = new QueryService<PaymentMethod>(context);
            string sqlQuery = "Select * from PaymentMethod where Name='" + name + "'";
            var eQuery = service.ExecuteIdsQuery(sqlQuery);
            return eQuery.FirstOrDefault();
        }
        /// <summary>
        /// Price levels are looked up the same way, and the result is null when none has the name.
        /// </summary>
        public static PriceLevel QueryPriceLevelByName(this ServiceContext context, string name)
        {
            name = name.Replace("'", "\\'");
            QueryService<PriceLevel> service = new QueryService<PriceLevel>(context);
            string sqlQuery = "Select * from PriceLevel where Name='" + name + "'";
            var eQuery = service.ExecuteIdsQuery(sqlQuery);
            return eQuery.FirstOrDefault();
        }
    }
}
