using System.Web.Http;
using System.Web.Mvc;
using System.Web.Routing;

namespace Syrono.Web.App_Start
{
    /// <summary>Routes of the site, registered at start (Global.asax).</summary>
    public static class WebApiConfig
    {
        /// <summary>
        /// api/{controller}/{id} with a numeric or no id (ValuesController); every other api path
        /// names its action (the POST actions that take a JObject, api/System/Login).
        /// </summary>
        public static void Register(HttpConfiguration config)
        {
            config.Routes.MapHttpRoute("DefaultApi", "api/{controller}/{id}", new { id = RouteParameter.Optional }, new { id = @"\d*" });
            config.Routes.MapHttpRoute("ActionApi", "api/{controller}/{action}/{id}", new { id = RouteParameter.Optional });
        }

        /// <summary>The MVC controllers (Home).</summary>
        public static void RegisterRoutes(RouteCollection routes)
        {
            routes.MapRoute("Default", "{controller}/{action}/{id}", new { controller = "Home", action = "Index", id = UrlParameter.Optional });
        }
    }
}
