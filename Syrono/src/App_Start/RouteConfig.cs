using System.Web;
using System.Web.Mvc;
using System.Web.Routing;

[assembly: PreApplicationStartMethod(typeof(Syrono.RouteConfig), "Start")]

namespace Syrono
{
    // The default MVC route, registered when the application that holds this assembly starts
    // (the sales site's application, whose Global.asax is the sales site's own).
    public static class RouteConfig
    {
        public static void Start()
        {
            RouteTable.Routes.MapRoute("Default", "{controller}/{action}/{id}",
                new { controller = "Reservation", action = "Index", id = UrlParameter.Optional });
        }
    }
}
