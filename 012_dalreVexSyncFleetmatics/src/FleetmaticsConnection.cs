using dalreVex.Sync.Fleetmatics.VehicleService;
using System;

namespace dalreVex.Sync.Fleetmatics
{
    ///
    /// Encapsulates a connection through which requests can be
    /// made to Fleetmatics APIs.
    ///
    public class FleetmaticsConnection : IDisposable
    {
        /// <summary>
        /// Null after Dispose, so Client returns null from then on.
        /// </summary>
        VehicleServiceClient client = null;
        bool debug;

        ///
        /// Constructor.
        ///
        public FleetmaticsConnection(string UserName, string Password, bool Debug)
        {
            debug = Debug;
            // Credentials are set before any call, because WCF will not accept credential changes
            // once the channel has opened.
            // The address comes from the VehicleServiceUrl setting; https carries the user name in the message.
            var address = Properties.Settings.Default.VehicleServiceUrl;
            client = new VehicleServiceClient(new System.ServiceModel.BasicHttpBinding(address.StartsWith("https") ? System.ServiceModel.BasicHttpSecurityMode.TransportWithMessageCredential : System.ServiceModel.BasicHttpSecurityMode.None), new System.ServiceModel.EndpointAddress(address));
            client.ClientCredentials.UserName.UserName = UserName;
            client.ClientCredentials.UserName.Password = Password;
        }

        ///
        /// Client accessors.
        ///
        public VehicleServiceClient Client { get => client; }

        #region Dispose
        ///
        /// Dispose Pattern
        /// Allows the connection to be used with "using" so that the client is closed
        /// when it goes out of scope.
        ///
        public void Dispose()
        {
            this.Dispose(true);
            GC.SuppressFinalize(this);
        }

        protected virtual void Dispose(bool disposing)
        {
            if (disposing)
            {
                // Clearing the field makes a second Dispose a no-op.
                if (client != null)
                {
                    client.Close();
                    client = null;
                }
            }
        }
        #endregion
    }
}
