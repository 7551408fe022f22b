/*
 * Looks up quotations by the document number in a JSON request body and returns their creation,
 * edit, confirmation, approval and cancellation fields as a list.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;
using System.Web.Http;
using System.Web.Http.Description;
using Syrono.Web.Authentication;
using System.Data.SqlClient;
using Syrono.Library;
using System.Web.Http.Results;
using System.Data.Entity;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace Syrono.Web.Controllers.SO
{
    public partial class SOB1Controller : ApiController
    {

        [HttpPost]
        [ResponseType(typeof(List<VS4TQuotation>))]
        [ValidateSubscriber]
        public IHttpActionResult ApproveStatus(JObject jsonData)
        {
            // Reading the JObject through dynamic lets programId and documentNo be taken by
            // property name, and a property absent from the body comes back as null.
            dynamic data = jsonData;
            string programId = data.programId;
            string documentNo = data.documentNo;
            // The query is deferred and runs against db only when ToList is called below, matching
            // rows whose TQuoNo equals documentNo.
            var model = from d in db.VS4TQuotation
                        where d.TQuoNo.Equals(documentNo)
                        select new
                        {
                            // Only these status and audit columns are projected, so each result is
                            // an anonymous object rather than a full VS4TQuotation entity.
                            d.TQuoNo,
                            d.TQuoDate,
                            d.TQuoFlag3,
                            d.TQuoCreateDate,
                            d.TQuoCreateBy,
                            d.TQuoEditCode,
                            d.TQuoEditDate,
                            d.TQuoEditBy,
                            d.TQuoConfirmStatus,
                            d.TQuoConfirmDate,
                            d.TQuoConfirmBy,
                            d.TQuoApproveStatus,
                            d.TQuoApproveDate,
                            d.TQuoApproveBy,
                            d.TQuoApproveNote,
                            d.TQuoCancelStatus,
                            d.TQuoCancelBy,
                            d.TQuoCancelDate,
                            d.TQuoCancelNote,
                            d.TQuoCancelNo
                        };
            // A document number with no match still returns a success status with an empty list.
            return Ok(model.ToList());
        }
    }
}
