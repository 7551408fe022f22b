/*
 * Web API controller that answers customer POST requests. Each action reads fields from a JSON
 * body, builds a DatabaseEnvironment from the shared connection string and returns the result of
 * GetCustomerPoint2. The constructor derives that connection string once per controller instance
 * from the entity context's connection, so every action in the instance uses the same value.
 */
namespace Syrono.Web.Controllers.CRM
{
    using System;
    using Authentication;
    using System.Net.Http;
    using System.Reflection;
    using System.Web.Http;
    using System.Web.Http.Description;
    using Standard = Library.Standard;
    using Syrono.DraneNix;
    using Syrono.VS4Database;
    using Syrono.VS4Database2;
    using System.Data.Common;
    using Newtonsoft.Json.Linq;
    using Newtonsoft.Json;
    using System.Web;

    public class CustomerController : ApiController
    {
        #region private variable
        private StandardObject vs4std = new StandardObject();
        private VS4Database.DatabaseObject vs4dbl = new VS4Database.DatabaseObject();
        private Database2Object vs4dbl2 = new Database2Object();

        
        private Standard std = new Standard();
        #endregion


        private readonly log4net.ILog logger = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        private ERPEntities db = new ERPEntities();
        /// <summary>
        /// The constructor fills this in; the actions copy it into each new DatabaseEnvironment.
        /// </summary>
        string conStr = "";

        public CustomerController()
        {
            // The lookups use the string after std.FormatConnectionString has reformatted it, not
            // the entity context's raw connection string.
            conStr = std.FormatConnectionString(db.Database.Connection.ConnectionString);
        }

        [HttpPost]
        [ResponseType(typeof(string))]
        [ValidateSubscriber]
        public IHttpActionResult GetCustomer(JObject jsonData)
        {
            dynamic data = jsonData;
            string programId = data.programId;
            string customerId = data.customerID;
            // The date is read from the nested formData object, not from the top level of the body
            // as in GetCustomerChangeList.
            dynamic atDate = Convert.ToDateTime(data.formData.atDate);

            
             
            DatabaseEnvironment env = new DatabaseEnvironment();
            env.ConnectionString = conStr;

            // The same date is passed as both arguments, so the lookup spans a single point in
            // time.
            dynamic result = vs4dbl2.GetCustomerPoint2(env, customerId, atDate, atDate);

            return Ok(result);
        }


        [HttpPost]
        [ResponseType(typeof(string))]
        [ValidateSubscriber]
        public IHttpActionResult GetCustomerChangeList(JObject jsonData)
        {
            dynamic data = jsonData;
            string programId = data.programId;
            string customerId = data.customerID;
            // The date is read from the top level of the JSON body.
            dynamic atDate = Convert.ToDateTime(data.atDate);
            
            DatabaseEnvironment env = new DatabaseEnvironment();
            env.ConnectionString = conStr;

            dynamic result = vs4dbl2.GetCustomerPoint2(env, customerId, atDate, atDate); 

            return Ok(result);
        }

        [HttpPost]
        [ResponseType(typeof(string))]
        [ValidateSubscriber]
        public IHttpActionResult AddCustomer(JObject jsonData)
        {


            // Returns a 200 response with false as its body and does not read jsonData.
            return Ok(false);
        }

        [HttpPost]
        [ResponseType(typeof(string))]
        [ValidateSubscriber]
        public IHttpActionResult UpdateCustomer(JObject jsonData)
        { 

            // Like AddCustomer, this replies false without touching the database.
            return Ok(false);
        }
        
    }
 

}
