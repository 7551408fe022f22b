/*
 * Answers a POST with the next document code for a sales order form. It reads the run mode, manual
 * flag and form fields from the JSON body, normalizes the order date, and looks up the project's
 * document code and the head office branch. It asks vs4dbl2.GetCode16 for a "WSO" code only when
 * adding a record with automatic numbering; in every other case the reply is an empty string.
 */
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;
using System;
using System.Linq;
using System.Linq.Expressions;
using System.Net.Http;
using Syrono.Web.Authentication;
using Syrono.Web.Models;
using System.Web.Http;
using System.Web.Http.Description;
using Syrono.VS4Database;

namespace Syrono.Web.Controllers.SO
{
    public partial class SOB5Controller : ApiController
    {


        #region Transection Sales Order; TSO ..............................................

        [HttpPost]
        [ResponseType(typeof(string))]
        [Syrono.Web.Authentication.ValidateSubscriber]
        public IHttpActionResult GetCode(JObject jsonData)
        {
            dynamic dynData = jsonData;
            string setCode = "";

            string runMode = dynData.runMode;
            bool manualDocNo = dynData.manualDocNo;
            string TSODTSBkCode = dynData.formData.VS4TSO.TSODTSBkCode;

            DateTime TSODDate;
            // If the JSON date cannot be assigned as a DateTime, the catch converts the raw value
            // with std.CTDATE instead.
            try
            {
                TSODDate = dynData.formData.VS4TSO.TSODDate.Value;
                _ = TSODDate.Day;
            }
            catch
            {
                TSODDate = std.CTDATE(dynData.formData.VS4TSO.TSODDate.Value);
            }
            // Writing the parsed date back lets the next line read it as a DateTime.
            dynData.formData.VS4TSO.TSODDate = TSODDate;

            DateTime docDate = dynData.formData.VS4TSO.TSODDate;
            string TSODTARNCode = dynData.formData.VS4TSO.TSODTARNCode;
            string TPrjCode = dynData.formData.VS4TSO.TSODTPrjCode;

            var TPrjDocCode = "";

            var dbTProject = db.VS4TProject.Where(d => d.TPrjCode.Equals(TPrjCode)).
                Select(d => new { d.TPrjDocCode }).FirstOrDefault();


            // With no matching project, TPrjDocCode stays empty.
            if (dbTProject != null)
            {
                TPrjDocCode = dbTProject.TPrjDocCode;
            }

            short TBraPH = 0;

            var dbVS4TBranch = db.VS4TBranch.Where(d => d.TBraTBrTAlias.Equals("HEADOFFICE")).
                                    Select(d => new { d.TBraCode }).FirstOrDefault();

            // The non-short-circuit & evaluates isManualCode2 even when runMode is not ADD.
            if (runMode == "ADD" & !vs4dbl2.isManualCode2("WSO", conStr) & !manualDocNo)
            {
                setCode = vs4dbl2.GetCode16("WSO", conStr, conStr, docDate, dbVS4TBranch.TBraCode, false, false, 0, false, TSODTSBkCode, TSODTARNCode, "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", TPrjCode, TSODTARNCode, TPrjDocCode, false, TBraPH);
            }

            return Ok(setCode);
        }
        #endregion
    }
}
