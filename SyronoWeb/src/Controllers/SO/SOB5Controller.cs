/*
 * Sets up per-instance state for this Web API controller: helper objects, a logger, an ERPEntities
 * context and a connection string derived from that context.
 */
using System.Reflection;
using System.Web.Http;
using Syrono.Library;
using Syrono.VS4Database;
using Syrono.VS4Database2;
using Syrono.DraneNix;
using log4net;

namespace Syrono.Web.Controllers.SO {
    public partial class SOB5Controller : ApiController {
        private StandardObject vs4std = new StandardObject();
        private DatabaseObject vs4dbl = new DatabaseObject();
        private Database2Object vs4dbl2 = new Database2Object();
        private Standard std = new Standard();
        /// <summary>
        /// The logger is named after the class that declares this field.
        /// </summary>
        private readonly ILog logger = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        private ERPEntities db = new ERPEntities();
        private string conStr = "";

        public SOB5Controller() {
            // Filled when the controller is built, so conStr holds the formatted form of the
            // context's connection string rather than the empty default.
            conStr = std.FormatConnectionString(db.Database.Connection.ConnectionString);
        }
    }
}
