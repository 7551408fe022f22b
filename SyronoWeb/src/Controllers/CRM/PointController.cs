/*
 * Exposes POST endpoints for customer points, each guarded by the ValidateSubscriber attribute.
 * Each handler reads customerId and dates from the request body's formData object and calls
 * vs4dbl2 with the connection string built in the constructor. The balance endpoints return that
 * call's result as is. The transaction endpoint instead gets back SQL text and runs it through
 * DataApiController to return a table.
 */
using System;
using System.Reflection;
using System.Data.SqlClient;
using System.Web;
using System.Web.Http;
using System.Web.Http.Description;
using System.Net.Http;
using System.Net.Http.Headers;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;
using Syrono.Web.Authentication;

namespace Syrono.Web.Controllers.CRM
{
    public class PointController : ApiController    
    {
        Syrono.DraneNix.StandardObject vs4std = new Syrono.DraneNix.StandardObject();        
        Syrono.VS4Database.DatabaseObject vs4dbl = new Syrono.VS4Database.DatabaseObject();
        Syrono.VS4Database2.Database2Object vs4dbl2 = new Syrono.VS4Database2.Database2Object();
        Syrono.Library.Standard std = new Library.Standard();
        
        private readonly log4net.ILog logger = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        private ERPEntities db = new ERPEntities();
        private string conStr = "";
        public PointController()
        {
            // Built once per controller instance from the ERPEntities connection string, so every
            // vs4dbl2 call here uses that database.
            conStr = std.FormatConnectionString(db.Database.Connection.ConnectionString);
        }

        [HttpPost]
        [ResponseType(typeof(string))]
        [ValidateSubscriber]
        public IHttpActionResult GetPoint(JObject jsonData)
        {
            dynamic data = jsonData;
            string programId = data.programId;
            string customerId = data.formData.customerId;
            // The same date is passed as both range bounds below, so the balance is taken at a
            // single point in time.
            var atDate = Convert.ToDateTime(data.formData.atDate);

            // Passes false explicitly as the last argument, which is what sets it apart from
            // GetActivePoint.
            dynamic rs = vs4dbl2.GetCustomerPoint2(vs4dbl2, new Syrono.VS4Database2.DatabaseEnvironment
            {
                ConnectionString = conStr
            }, customerId, atDate, atDate, false);

            return Ok(rs);            
        }

        [HttpPost]
        [ResponseType(typeof(string))]
        [ValidateSubscriber]
        public IHttpActionResult GetActivePoint(JObject jsonData)
        {
            dynamic data = jsonData;
            string programId = data.programId;
            string customerId = data.formData.customerId;
            var atDate = Convert.ToDateTime(data.formData.atDate);

            // Leaves out the final argument, so the called method's default or shorter overload
            // applies.
            dynamic rs = vs4dbl2.GetCustomerPoint2(vs4dbl2, new Syrono.VS4Database2.DatabaseEnvironment
            {
                ConnectionString = conStr
            }, customerId, atDate, atDate);

            return Ok(rs);            
        }
        
        [HttpPost]
        [ValidateSubscriber]
        public IHttpActionResult GetPointTransaction(JObject jsonData)
        {
            dynamic data = jsonData;
            string programId = data.programId;
            string customerId = data.formData.customerId;
            var fromDate = Convert.ToDateTime(data.formData.fromDate);
            var toDate = Convert.ToDateTime(data.formData.toDate);

            // Returns SQL text rather than data; the rows are fetched below.
            string sql = vs4dbl2.GetCustomerPointTransaction(vs4dbl2, new Syrono.VS4Database2.DatabaseEnvironment
            {
                ConnectionString = conStr
            }, customerId, fromDate, toDate, false);

            var dataApi = new DataApiController();
            string datasourceName = data.datasourceName;
            // Empty or null SQL becomes a query whose WHERE is always false, so the caller gets an
            // empty result instead of an error.
            if (sql == "" || sql == null) { sql = "SELECT 1 WHERE 1=2"; }
            // Any name but AppEntities, null included, falls back to ERPEntities.
            if (datasourceName != "AppEntities") { datasourceName = "ERPEntities"; }//get ERPEntities ตามเอาอันนี้
            var table = dataApi.GetDataTable(sql, dataApi.GetConnectionString(datasourceName));
            // A null table triggers one retry with the empty query; a second null is still passed
            // to Ok.
            if (table == null) { sql = "SELECT 1 WHERE 1=2"; table = dataApi.GetDataTable(sql, dataApi.GetConnectionString(datasourceName)); }
            return Ok(table);
        }

        [HttpPost]
        [ResponseType(typeof(string))]
        [ValidateSubscriber]
        public IHttpActionResult AddPoint(JObject jsonData)
        {
            return Ok(false);
        }

        [HttpPost]
        [ResponseType(typeof(string))]
        [ValidateSubscriber]
        public IHttpActionResult CutPoint(JObject jsonData)
        {
            return Ok(false);
        }

        [HttpPost]
        [ResponseType(typeof(string))]
        [ValidateSubscriber]
        public IHttpActionResult TransferPoint(JObject jsonData)
        {
            return Ok(false);
        }
    }
}
