/*
 * Drives the QBO export against a company store kept in a fresh folder. An IQBO instance,
 * connected with its base address set to that folder, turns string DataTables into customers and
 * invoices. A second ServiceContext on the same folder reads back what was stored, through the Ipp
 * query and data services. The Table helper builds rows the way 006 sends them, set by column
 * index. Both the log text from ReturnLogData and the stored entities are checked, for a
 * customer-then-invoice run and for rows that fail.
 */
using System;
using System.Data;
using System.IO;
using System.Linq;
using dalreVex.Sync.Interfaces;
using Intuit.Ipp.Core;
using Intuit.Ipp.Data;
using Intuit.Ipp.DataService;
using Intuit.Ipp.QueryFilter;
using Intuit.Ipp.Security;
using Xunit;

namespace dalreVex.Sync.QBO.Tests
{
    public class QBOExportTests
    {
        /// <summary>
        /// The folder is new for each test instance, and xUnit builds a new instance per test, so
        /// each test starts with an empty store.
        /// </summary>
        private readonly string store = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "qbo-store-" + Guid.NewGuid().ToString("N"));
        private readonly string realm = "4620816365";
        private readonly IQBO qbo;
        private readonly ServiceContext context;

        public QBOExportTests()
        {
            // Connected as 006 connects; the base address points the company store at a test folder.
            qbo = (IQBO)typeof(QBO).Assembly.CreateInstance("dalreVex.Sync.QBO.QBO");
            Assert.True(qbo.Connect("access", "refresh", DateTime.Now.AddHours(1), realm, false, store, "id", "secret", "https://127.0.0.1/oauth2", "sandbox", new Uri(store + "/").AbsoluteUri));
            // Later asserts expect each ReturnLogData read to hold only the step just run, so
            // whatever Connect logged is read off here.
            qbo.ReturnLogData();
            context = new ServiceContext(realm, IntuitServicesType.QBO, new OAuth2RequestValidator("access"));
            context.IppConfiguration.BaseUrl.Qbo = new Uri(store + "/").AbsoluteUri;
        }

        // A result table as 006 sends it: string columns, the first nine for the job, the fields from 9 on.
        private static DataTable Table(int columns, params string[][] rows)
        {
            var dt = new DataTable("Result");
            for (int i = 0; i < columns; i++)
                dt.Columns.Add("Column" + i, typeof(string));
            foreach (var values in rows)
            {
                var r = dt.NewRow();
                for (int i = 0; i < columns; i++)
                    r[i] = "";
                // Values come as index-value pairs; for example, "12","Ann" puts Ann in Column12.
                // An unpaired last value is skipped.
                for (int i = 0; i + 1 < values.Length; i += 2)
                    r[int.Parse(values[i])] = values[i + 1];
                dt.Rows.Add(r);
            }
            return dt;
        }

        [Fact]
        public void CustomerAndInvoiceRowsBecomeQboEntities()
        {
            Assert.True(qbo.ProcessCustomer(Table(46, new[] { "12", "Ann", "14", "Lee", "16", "Acme Ltd", "17", "Acme", "19", "555-0100",
                "26", "1 Main St", "29", "Springfield", "30", "IL", "31", "62701", "32", "USA", "40", "Key account" })));
            Assert.Equal(new[] { "Customer Acme added." }, qbo.ReturnLogData().Cast<string>());

            Customer customer = new QueryService<Customer>(context).ExecuteIdsQuery("select * from Customer where DisplayName='Acme'").Single();
            Assert.Equal("Ann", customer.GivenName);
            Assert.Equal("Acme Ltd", customer.CompanyName);
            Assert.Equal("555-0100", customer.PrimaryPhone.FreeFormNumber);
            Assert.Equal("62701", customer.BillAddr.PostalCode);
            Assert.Equal("USA", customer.BillAddr.Country);
            // No ship-address columns are filled, and the assert expects ShipAddr to stay null.
            Assert.Null(customer.ShipAddr);

            // The item is added directly first because the invoice rows name Widget and the line
            // must reference this item's Id.
            var item = new DataService(context).Add(new Item { Name = "Widget", Type = ItemTypeEnum.Service, TypeSpecified = true });
            // The two rows for customer Acme become one invoice with two lines. The first row has
            // quantity 2 at 12.50; the second has only an amount of 5 in column 53.
            Assert.True(qbo.ProcessInvoice(Table(55,
                new[] { "9", "Acme", "25", "2024-03-05", "33", "", "46", "Widget", "48", "Blue", "49", "2", "50", "12.50", "54", "INV-7" },
                new[] { "9", "Acme", "46", "Widget", "53", "5" })));
            Assert.Equal(new[] { "Invoice INV-7 added." }, qbo.ReturnLogData().Cast<string>());

            Invoice invoice = new QueryService<Invoice>(context).ExecuteIdsQuery("select * from Invoice where DocNumber='INV-7'").Single();
            Assert.Equal(customer.Id, invoice.CustomerRef.Value);
            Assert.Equal(new DateTime(2024, 3, 5), invoice.TxnDate);
            Assert.Equal(2, invoice.Line.Length);
            // The line amount of 25 is quantity 2 times rate 12.50.
            Assert.Equal(25m, invoice.Line[0].Amount);
            Assert.Equal("Blue", invoice.Line[0].Description);
            var detail = Assert.IsType<SalesItemLineDetail>(invoice.Line[0].AnyIntuitObject);
            Assert.Equal(item.Id, detail.ItemRef.Value);
            Assert.Equal(2m, detail.Qty);
            Assert.Equal(5m, invoice.Line[1].Amount);
            // The second row left quantity empty, and its line comes back with Qty 1.
            Assert.Equal(1m, ((SalesItemLineDetail)invoice.Line[1].AnyIntuitObject).Qty);

            DataTable list = qbo.GetCustomerList("Id, DisplayName, BillCity", false);
            Assert.Equal("Springfield", list.Rows.Cast<DataRow>().Single()["BillCity"]);
        }

        [Fact]
        public void RowWithoutRequiredValueGivesTheBuilderError()
        {
            // Column 9, the customer, is empty, so processing returns false and logs the
            // required-customer error instead of storing an invoice.
            Assert.False(qbo.ProcessInvoice(Table(55, new[] { "9", "", "46", "Widget", "53", "5" })));
            Assert.Equal(new[] { Properties.Resources.ErrorCustomerRequired }, qbo.ReturnLogData().Cast<string>());
            Assert.Empty(new QueryService<Invoice>(context).ExecuteIdsQuery("select * from Invoice"));

            // An unknown name in column 10 is not logged and returned as false. It surfaces as an
            // ApplicationException carrying the formatted customer error.
            var ex = Assert.Throws<ApplicationException>(() => qbo.ProcessCustomer(Table(46, new[] { "10", "No Such Parent", "17", "Child" })));
            Assert.Equal(string.Format(Properties.Resources.ErrorCustomer, "No Such Parent"), ex.Message);
        }
    }
}
