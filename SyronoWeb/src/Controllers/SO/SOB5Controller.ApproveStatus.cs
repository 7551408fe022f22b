/*
 * Returns the status and audit fields of sales-order rows whose document number matches the posted
 * one. The JSON body is read dynamically, an Entity Framework query filters on that number, and
 * the matching rows are sent back as a JSON list.
 */
using Newtonsoft.Json.Linq;
using System;
using System.Collections.Generic;
using System.Data.Entity;
using System.Linq;
using System.Web.Http;
using System.Web.Http.Description;
using Syrono.VS4Database;
using Syrono.Web.Authentication;
using Syrono.Web.Converter;
using Syrono.Web.Responses;

namespace Syrono.Web.Controllers.SO
{

    public partial class SOB5Controller : ApiController
    {


        /// <summary>
        /// ApproveStatus
        /// </summary>
        /// <remarks>
        /// <strong>ApproveStatus</strong> 
        /// </remarks>
        [HttpPost()]
        [ResponseType(typeof(List<VS4TSO>))]
        [ValidateSubscriber]
        public IHttpActionResult ApproveStatus(JObject jsonData)
        {
            string programId = ((dynamic)jsonData).programId;
            // Dynamic member access on a JObject gives null when the key is absent, and the JToken
            // converts to a string.
            string documentNo = ((dynamic)jsonData).documentNo;
            // The query runs only when ToList is called below. Selecting an anonymous type means
            // only the listed columns are fetched.
            var dt = from d in db.VS4TSO

                     where d.TSODNo.Equals(documentNo)
                     select new
                     {
                         d.TSODNo,
                         d.TSODDate,
                         d.TSODFlag3,
                         d.TSODCreateDate,
                         d.TSODCreateBy,
                         d.TSODEditCode,
                         d.TSODEditDate,
                         d.TSODEditBy,
                         d.TSODConfirmStatus,
                         d.TSODConfirmDate,
                         d.TSODConfirmBy,
                         d.TSODApproveStatus,
                         d.TSODApproveDate,
                         d.TSODApproveBy,
                         d.TSODApproveNote,
                         d.TSODCancelStatus,
                         d.TSODCancelBy,
                         d.TSODCancelDate,
                         d.TSODCancelNote,
                         d.TSODCancelNo
                     };

            // No matching rows gives an empty list with 200 OK, not NotFound.
            return Ok(dt.ToList());
        }
    }
}
