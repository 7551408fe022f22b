/*
 * Runs once when the application starts, configuring logging before the Web API setup and routes.
 */
using System.Web;
using System.Web.Http;
using System.Web.Routing;
using log4net.Config;
using Syrono.Web.App_Start;

namespace Syrono.Web
{
    /// <summary>The application (Global.asax): log4net from Web.config, then the routes.</summary>
    public class WebApiApplication : HttpApplication
    {
        protected void Application_Start()
        {
            XmlConfigurator.Configure();
            // Calls WebApiConfig.Register and then lets Web API finish initializing its
            // configuration.
            GlobalConfiguration.Configure(WebApiConfig.Register);
            WebApiConfig.RegisterRoutes(RouteTable.Routes);
        }
    }
}
