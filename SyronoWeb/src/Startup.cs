/*
 * Registers Startup as the OWIN entry point, whose Configuration only sets up authentication.
 */
using Microsoft.Owin;
using Owin;

[assembly: OwinStartup(typeof(Syrono.Web.Startup))]

namespace Syrono.Web
{
    public partial class Startup
    {
        public void Configuration(IAppBuilder app)
        {
            ConfigureAuth(app);
        }
    }
}
