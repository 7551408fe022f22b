/*
 * Serves the site's MVC pages: Index redirects to /App, while About and Contact put a message in
 * ViewBag and render their views, About as a partial view.
 */
using System.Web.Mvc;
using System.Web.Routing;





namespace Syrono.Web.Controllers
{
    public class HomeController : Controller
    {
        public ActionResult Index()
        {
            return Redirect("/App");
        }

        public ActionResult About()
        {
            ViewBag.Message = "Your application description page.";
            return PartialView();
        }

        public ActionResult Contact()
        {
            ViewBag.Message = "Your contact page.";
            return View();
        }
    }
}
