// Stand-in for what ASP.NET's task-friendly synchronization context (turned on by <httpRuntime
// targetFramework="4.5">) gives async actions and Mono's System.Web lacks: HttpContext.Current
// after an await that resumes on another thread. Mono keeps HttpContext.Current as call context
// data "c", read from the logical call context first, which flows with the ExecutionContext across
// awaits: this module puts the request's context there while its handler runs. Compiled into SyronoWeb
// (SyronoWeb.csproj), registered in its Web.config.
using System.Runtime.Remoting.Messaging;

namespace System.Web
{
    public class HttpContextFlowModule : IHttpModule
    {
        public void Init(HttpApplication app)
        {
            app.PreRequestHandlerExecute += (s, e) => CallContext.LogicalSetData("c", app.Context);
            app.EndRequest += (s, e) => CallContext.LogicalSetData("c", null);
        }

        public void Dispose() { }
    }
}
