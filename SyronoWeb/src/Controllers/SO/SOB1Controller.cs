/*
 * Sets up the helper objects, a logger, an entity context and a connection string built from that
 * context's connection, for the other parts of this partial controller class to share.
 */
using Newtonsoft.Json;
using System.Data.Entity;
using System.Data.Entity.SqlServer;
using System.Data.SqlClient;
using System.Net.Http;
using System.Net.Http.Headers;
using System.Web;
using System.Web.Http;
using System.Web.Http.Cors;
using Syrono.VS4Database;

namespace Syrono.Web.Controllers.SO
{
    public partial class SOB1Controller : ApiController
    {
        private Syrono.DraneNix.StandardObject vs4std = new Syrono.DraneNix.StandardObject();
        private Syrono.VS4Database.DatabaseObject vs4dbl = new Syrono.VS4Database.DatabaseObject();
        private Syrono.VS4Database2.Database2Object vs4dbl2 = new Syrono.VS4Database2.Database2Object();
        private Syrono.Library.Standard std = new Syrono.Library.Standard();

        /// <summary>
        /// The logger is named after the declaring type found by reflection, so its entries carry
        /// this controller's name.
        /// </summary>
        private readonly log4net.ILog logger = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        private ERPEntities db = new ERPEntities();

        private string conStr = "";

        public SOB1Controller()
        {
            // Field initializers run before this constructor body, so db and std already exist
            // here; conStr is empty until this line runs.
            conStr = std.FormatConnectionString(db.Database.Connection.ConnectionString);
        }
    }
}
