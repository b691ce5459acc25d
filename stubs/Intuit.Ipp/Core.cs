// Stand-in for Intuit.Ipp.Core, Intuit.Ipp.Security, Intuit.Ipp.Exception and
// Intuit.Ipp.OAuth2PlatformClient of the QuickBooks Online SDK: the members dalreVex.Sync.QBO and
// dalreVex.Sync.Shared use. Tokens are issued locally; no Intuit host is called.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Threading.Tasks;
using Intuit.Ipp.Security;

namespace Intuit.Ipp.Core
{
    public enum IntuitServicesType { QBO }

    public sealed class ServiceContext
    {
        public ServiceContext(string realmId, IntuitServicesType serviceType, IRequestValidator requestValidator)
        {
            if (string.IsNullOrWhiteSpace(realmId))
                throw new ArgumentNullException(nameof(realmId));
            RealmId = realmId;
            ServiceType = serviceType;
            RequestValidator = requestValidator ?? throw new ArgumentNullException(nameof(requestValidator));
        }

        public string RealmId { get; }
        public IntuitServicesType ServiceType { get; }
        public IRequestValidator RequestValidator { get; }
        public Configuration.IppConfiguration IppConfiguration { get; } = new Configuration.IppConfiguration();
    }
}

namespace Intuit.Ipp.Core.Configuration
{
    public sealed class IppConfiguration
    {
        public BaseUrl BaseUrl { get; } = new BaseUrl();
        public MinorVersion MinorVersion { get; } = new MinorVersion();
        public Logger Logger { get; } = new Logger();
    }

    public sealed class BaseUrl
    {
        /// <summary>
        /// The service address. In this stand-in it names the local store: a file: address is the
        /// store folder itself; any other address keeps a folder per host under the local
        /// application data folder.
        /// </summary>
        public string Qbo { get; set; } = "https://quickbooks.api.intuit.com/";
    }

    public sealed class MinorVersion
    {
        public string Qbo { get; set; }
    }

    public sealed class Logger
    {
        public RequestLog RequestLog { get; } = new RequestLog();
    }

    public sealed class RequestLog
    {
        /// <summary>
        /// Nothing here reads these two settings, so no log is written, unlike the SDK, which saves
        /// each request and response under ServiceRequestLoggingLocation when logging is enabled.
        /// </summary>
        public bool EnableRequestResponseLogging { get; set; }
        public string ServiceRequestLoggingLocation { get; set; }
    }
}

namespace Intuit.Ipp.Security
{
    public interface IRequestValidator
    {
        string AccessToken { get; }
    }

    public sealed class OAuth2RequestValidator : IRequestValidator
    {
        public OAuth2RequestValidator(string accessToken)
        {
            AccessToken = accessToken;
        }

        public string AccessToken { get; }
    }
}

namespace Intuit.Ipp.Exception
{
    public class IdsException : System.Exception
    {
        public IdsException(string message) : base(message) { }
        public IdsException(string message, System.Exception innerException) : base(message, innerException) { }
        public string ErrorCode { get; set; }
    }

    public sealed class IdsError
    {
        public IdsError(string message, string errorCode, string element, string detail)
        {
            Message = message;
            ErrorCode = errorCode;
            Element = element;
            Detail = detail;
        }

        public string Message { get; }
        public string ErrorCode { get; }
        public string Element { get; }
        public string Detail { get; }
    }

    public sealed class ValidationException : IdsException
    {
        public ValidationException(IList<IdsError> errors) : base("ValidationException was thrown.")
        {
            InnerExceptions = new ReadOnlyCollection<IdsError>(errors);
        }

        public ReadOnlyCollection<IdsError> InnerExceptions { get; }
    }

    public sealed class InvalidTokenException : IdsException
    {
        public InvalidTokenException(string message) : base(message) { ErrorCode = "401"; }
    }
}

namespace Intuit.Ipp.OAuth2PlatformClient
{
    public sealed class TokenResponse
    {
        public bool IsError => Error != null;
        public string Error { get; internal set; }
        public string AccessToken { get; internal set; }
        public string RefreshToken { get; internal set; }
        public long AccessTokenExpiresIn { get; internal set; }
        public long RefreshTokenExpiresIn { get; internal set; }
    }

    public sealed class OAuth2Client
    {
        private readonly string clientId;
        private readonly string clientSecret;

        /// <summary>
        /// The environment is only kept here; the SDK uses it to choose between the sandbox and
        /// production endpoints.
        /// </summary>
        public OAuth2Client(string clientID, string clientSecret, string redirectURI, string environment)
        {
            clientId = clientID;
            this.clientSecret = clientSecret;
            RedirectURI = redirectURI;
            ApplicationEnvironment = environment;
        }

        public string RedirectURI { get; }
        public string ApplicationEnvironment { get; }

        /// <summary>
        /// Issues a new access token for a refresh token, as the token endpoint does; a missing client
        /// or refresh token gives an error response with no token, as invalid_client/invalid_grant.
        /// </summary>
        public Task<TokenResponse> RefreshTokenAsync(string refreshToken)
        {
            // No HTTP request is made: any non-empty client id, secret and refresh token succeed,
            // and the refresh token handed back is always the one sent.
            var response = new TokenResponse();
            if (string.IsNullOrEmpty(clientId) || string.IsNullOrEmpty(clientSecret))
                response.Error = "invalid_client";
            else if (string.IsNullOrEmpty(refreshToken))
                response.Error = "invalid_grant";
            else
            {
                response.AccessToken = Guid.NewGuid().ToString("N");
                response.RefreshToken = refreshToken;
                response.AccessTokenExpiresIn = 3600;
                response.RefreshTokenExpiresIn = 8726400;
            }
            return Task.FromResult(response);
        }
    }
}
