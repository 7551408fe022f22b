using Microsoft.Owin.Security.OAuth;

namespace Syrono.Web.Providers
{
    /// <summary>The OAuth server's provider of the /Token endpoint (Startup.Auth) for the client "self".</summary>
    public class ApplicationOAuthProvider : OAuthAuthorizationServerProvider
    {
        private readonly string _publicClientId;

        public ApplicationOAuthProvider(string publicClientId)
        {
            _publicClientId = publicClientId;
        }
    }
}
