/*
 * Web API controller that declares no actions, so no request reaches any code of its own.
 */
using Syrono.Library;
using Syrono.Web.App_Start;
using Syrono.Web.Models;
using System.Net.Http;
using System.Net.Http.Headers;
using System.Security.Claims;
using System.Security.Principal;
using System.Web;
using System.Web.Http;

namespace Syrono.Web.Controllers
{   
    public class UploadController : ApiController
    {
    }
}
