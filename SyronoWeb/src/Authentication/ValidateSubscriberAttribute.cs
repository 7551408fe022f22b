using System.Collections.Generic;
using System.Linq;
using System.Net;
using System.Net.Http;
using System.Web;
using System.Web.Http.Controllers;
using System.Web.Http.Filters;

namespace Syrono.Web.Authentication
{
    /// <summary>
    /// Filter of the actions that need a signed-in user. The client sends back the UserName and
    /// Token that api/System/Login gave it as "UserName#Token" (the form AuthRepository.IsValidToken
    /// reads) in the request header "token", the name Login hands the token out under; the user
    /// name goes on to the action in HttpContext.Current.Items["UserID"]. Without it: 401.
    /// </summary>
    public class ValidateSubscriberAttribute : ActionFilterAttribute
    {
        public override void OnActionExecuting(HttpActionContext actionContext)
        {
            IEnumerable<string> values;
            string token = actionContext.Request.Headers.TryGetValues("token", out values) ? values.First() : "";
            using (var repo = new AuthRepository())
            {
                if (!token.Contains("#") || repo.IsValidToken(token) != "")
                {
                    actionContext.Response = actionContext.Request.CreateResponse(HttpStatusCode.Unauthorized);
                    return;
                }
            }
            HttpContext.Current.Items["UserID"] = token.Split('#')[0];
        }
    }
}
