/*
 * Wraps a QuickBooks Online company connection. Connect stores the OAuth2 tokens and app settings,
 * renews the access token if it has lapsed, and builds the ServiceContext and DataService that
 * later calls share. Each Process method hands a DataTable to a matching builder, which creates
 * records through that service. The list methods query through the context. Before Connect
 * succeeds, or after Disconnect, these methods return false or an empty table without calling the
 * service. Messages from all of them collect in one shared log, which ReturnLogData hands out and
 * empties.
 */
using System;
using System.Collections;
using System.Data;
using Intuit.Ipp.Data;
using Intuit.Ipp.Core;
using Intuit.Ipp.DataService;
using Intuit.Ipp.QueryFilter;
using Intuit.Ipp.OAuth2PlatformClient;
using Intuit.Ipp.Security;
using dalreVex.Sync.Interfaces;

namespace dalreVex.Sync.QBO
{
    class QBO : IQBO
    {
        /// <summary>
        /// Shared message log. The builders and the Utilities list methods receive it by reference
        /// and append to it, and ReturnLogData drains it.
        /// </summary>
        private ArrayList logData;
        /// <summary>
        /// Becomes true only after Connect has built the service. It gates every Process and list
        /// method, and Disconnect resets it.
        /// </summary>
        private bool isConnected;
        private ServiceContext context;
        private DataService service;
        private string accessToken;
        private string refreshToken;
        /// <summary>
        /// Local time at which accessToken stops being valid. RefreshTokenIfNecessary compares it
        /// with DateTime.Now.
        /// </summary>
        private DateTime expires;
        private string realmId;
        private bool debugMode;
        private string logPath;
        private string clientId;
        private string clientSecret;
        private string redirectUri;
        private string environment;
        private string baseUri;

        public QBO()
        {
            logData = new ArrayList();
            isConnected = false;
        }

        /// <summary>
        /// Returns false only when building the context or service throws, and logs the exception
        /// message. A failure during the token refresh happens before the try block, so it reaches
        /// the caller of Connect instead.
        /// </summary>
        public Boolean Connect(string AccessTokenInput, string RefreshTokenInput, DateTime ExpiresInput, string RealmId, Boolean DebugMode, string LogPath, string ClientId, string ClientSecret, string RedirectUri, string Environment, string BaseUri)
        {
            // All settings go into fields before the refresh, because RefreshTokenIfNecessary
            // reads clientId, clientSecret, refreshToken and the rest from these fields, not from
            // parameters.
            accessToken = AccessTokenInput;
            refreshToken = RefreshTokenInput;
            expires = ExpiresInput;
            realmId = RealmId;
            debugMode = DebugMode;
            logPath = LogPath;
            clientId = ClientId;
            clientSecret = ClientSecret;
            redirectUri = RedirectUri;
            environment = Environment;
            baseUri = BaseUri;

            // Attempt to refresh the current access token if necessary
            RefreshTokenIfNecessary();

            // Create the DataService
            try
            {
                // Uses the possibly refreshed token, which is why the refresh has to run before
                // the validator is built.
                OAuth2RequestValidator validator = new OAuth2RequestValidator(accessToken);
                context = new ServiceContext(realmId, IntuitServicesType.QBO, validator);
                // Sends requests to the caller-supplied base URL instead of the library default.
                context.IppConfiguration.BaseUrl.Qbo = baseUri;
                // Pins the API minor version that the context sends with its requests.
                context.IppConfiguration.MinorVersion.Qbo = "29";

                if (debugMode)
                {
                    // Request and response logging to logPath is switched on only in debug mode.
                    context.IppConfiguration.Logger.RequestLog.EnableRequestResponseLogging = true;
                    context.IppConfiguration.Logger.RequestLog.ServiceRequestLoggingLocation = logPath;
                }
                service = new DataService(context);
                logData.Add("Connected to company " + realmId + ".");
                // Set only after the service exists, so an exception earlier in the block leaves
                // the object disconnected.
                isConnected = true;
                return true;
            }
            catch (Exception e)
            {
                logData.Add(e.Message);
                return false;
            }
        }

        public Boolean IsConnected
        {
            get
            {
                return isConnected;
            }
        }

        /// <summary>
        /// Read this after Connect to persist the tokens, because RefreshTokenIfNecessary may have
        /// replaced both tokens and the expiry.
        /// </summary>
        public string AccessToken
        {
            get
            {
                return accessToken;
            }
        }

        public string RefreshToken
        {
            get
            {
                return refreshToken;
            }
        }

        public DateTime Expires
        {
            get
            {
                return expires;
            }
        }

        public DataTable GetData(string queryName)
        {
            return null;
        }

        /// <summary>
        /// Each Process method follows this shape. It creates a fresh builder per call and passes
        /// it the shared context, service and log. The builder's result is returned, and nothing is
        /// sent when not connected.
        /// </summary>
        public Boolean ProcessInvoice(DataTable resultTable)
        {
            if (IsConnected)
            {
                InvoiceBuilder ib = new InvoiceBuilder();
                return ib.AddRecord(resultTable, context, service, ref logData);
            }
            else
            {
                return false;
            }
        }

        public Boolean ProcessEstimate(DataTable resultTable)
        {
            if (IsConnected)
            {
                EstimateBuilder eb = new EstimateBuilder();
                return eb.AddRecord(resultTable, context, service, ref logData);
            }
            else
            {
                return false;
            }
        }

        public Boolean ProcessSalesReceipt(DataTable resultTable)
        {
            if (IsConnected)
            {
                SalesReceiptBuilder srb = new SalesReceiptBuilder();
                return srb.AddRecord(resultTable, context, service, ref logData);
            }
            else
            {
                return false;
            }
        }

        public Boolean ProcessCustomer(DataTable resultTable)
        {
            if (IsConnected)
            {
                CustomerBuilder cb = new CustomerBuilder();
                return cb.AddRecord(resultTable, context, service, ref logData);
            }
            else
            {
                return false;
            }
        }

        public Boolean ProcessVendor(DataTable resultTable)
        {
            if (IsConnected)
            {
                VendorBuilder vb = new VendorBuilder();
                return vb.AddRecord(resultTable, context, service, ref logData);
            }
            else 
            {
                return false;
            }
        }

        public Boolean ProcessPurchaseOrder(DataTable resultTable)
        {
            if (IsConnected)
            {
                PurchaseOrderBuilder pob = new PurchaseOrderBuilder();
                return pob.AddRecord(resultTable, context, service, ref logData);
            }
            else
            {
                return false;
            }
        }

        public Boolean ProcessBill(DataTable resultTable)
        {
            if (IsConnected)
            {
                BillBuilder bb = new BillBuilder();
                return bb.AddRecord(resultTable, context, service, ref logData);
            }
            else
            {
                return false;
            }
        }

        public Boolean ProcessTimeActivity(DataTable resultTable)
        {
            if (IsConnected)
            {
                TimeActivityBuilder tab = new TimeActivityBuilder();
                return tab.AddRecord(resultTable, context, service, ref logData);
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// The list methods return an empty DataTable rather than null when not connected, so
        /// callers can read it without a null check.
        /// </summary>
        public DataTable GetCustomerList(string Fields, Boolean IncludeInactive)
        {
            if (IsConnected)
            {
                return Utilities.GetCustomerList(context, ref logData, Fields, IncludeInactive);
            }
            else
            {
                return new DataTable();
            }
        }

        public DataTable GetItemList(string Fields, Boolean IncludeInactive)
        {
            if (IsConnected)
            {
                return Utilities.GetItemList(context, ref logData, Fields, IncludeInactive);
            }
            else
            {
                return new DataTable();
            }
        }

        public DataTable GetVendorList(string Fields, Boolean IncludeInactive)
        {
            if (IsConnected)
            {
                return Utilities.GetVendorList(context, ref logData, Fields, IncludeInactive);
            }
            else
            {
                return new DataTable();
            }
        }

        /// <summary>
        /// Drops the service and context so further processing needs a new Connect. The token
        /// values stay readable through the properties.
        /// </summary>
        public void Disconnect()
        {
            service = null;
            context = null;
            isConnected = false;
        }

        /// <summary>
        /// Returns a copy of the log and clears the original, so each message is handed out once.
        /// Every entry must be a string, or the foreach cast throws.
        /// </summary>
        public ArrayList ReturnLogData()
        {
            ArrayList al = new ArrayList();
            foreach (string s in logData)
            {
                al.Add(s);
            }
            logData.Clear();
            return al;
        }

        /// <summary>
        /// Refreshes only once expires lies more than ten seconds in the past. For example, with
        /// expires at 12:00:00, a call at 12:00:05 keeps the old token and a call at 12:00:11
        /// refreshes it.
        /// </summary>
        private void RefreshTokenIfNecessary()
        {
            if(expires < DateTime.Now.AddSeconds(-10))
            {
                var auth2Client = new OAuth2Client(clientId,clientSecret,redirectUri,environment);
                // Blocks on the asynchronous call through Result, so a failed refresh surfaces
                // here as an AggregateException.
                var tokenResp = auth2Client.RefreshTokenAsync(refreshToken).Result;

                accessToken = tokenResp.AccessToken;
                refreshToken = tokenResp.RefreshToken;
                // The new expiry is the local clock plus the lifetime in seconds that the token
                // response reports.
                expires = DateTime.Now.AddSeconds(tokenResp.AccessTokenExpiresIn);
            }
        }
    }
}
