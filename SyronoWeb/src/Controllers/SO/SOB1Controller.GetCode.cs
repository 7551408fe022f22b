/*
 * Generates a quotation number for a posted quotation form. It reads the run mode, the
 * manual-number flag and the quotation fields from dynamic JSON, then turns the quotation date
 * into a DateTime and writes it back into the form data. It looks up the project's document code
 * and the head-office branch code. Only when adding a record with automatic numbering does it call
 * vs4dbl2.GetCode16; otherwise it returns an empty string.
 */
namespace Syrono.Web.Controllers.SO
{
    using System;
    using System.Collections.Concurrent;
    using System.Linq;
    using System.Security.Claims;
    using System.Transactions;
    using System.Web.Http;
    using System.Web.Http.Description;
    using Authentication;
    using Library;
    using Newtonsoft.Json.Linq;
    using Newtonsoft.Json;
    using Syrono;
    using Models;

    public partial class SOB1Controller : ApiController
    {
        /*==============================================================================*/
        /* START GetCode                                                                */
        /*==============================================================================*/
        /// <summary>
        /// GetCode
        /// </summary>
        [ResponseType(typeof(string))]
        [HttpPost]
        [ValidateSubscriber]
        public IHttpActionResult GetCode(JObject jsonData)
        {
            dynamic data = jsonData;
            string runMode = data.runMode;
            bool manualDocNo = data.manualDocNo;

            string code = "";
            dynamic formData = data.formData;
            string TQuoTQBkCode = formData.VS4TQuotation.TQuoTQBkCode;
            /// Get Quotation No
                DateTime TQuoDate;
                // If the JSON date value cannot be read directly as a DateTime, the catch falls
                // back to converting it with std.CTDATE.
                try
                {
                    TQuoDate = formData.VS4TQuotation.TQuoDate.Value;
                }
                catch
                {
                    TQuoDate = std.CTDATE(formData.VS4TQuotation.TQuoDate.Value);
                }

                // Stores the parsed date back into formData so that the next read yields a
                // DateTime.
                formData.VS4TQuotation.TQuoDate = TQuoDate;

                DateTime TQuoDocDate = formData.VS4TQuotation.TQuoDate;

            string TQuoTARNCode = formData.VS4TQuotation.TQuoTARNCode;

            string TPrjCode = formData.VS4TQuotation.TQuoTPrjCode;
            
            // Stays empty when no project matches TPrjCode, and the empty value is then passed on
            // to GetCode16.
            string sPrjDocCode = "";
            var c_project = (from d in db.VS4TProject
                             where d.TPrjCode.Equals(TPrjCode)
                             select new {
                                    TPrjDocCode = d.TPrjDocCode
                             }).FirstOrDefault();
            if (c_project != null)
            {
                sPrjDocCode = c_project.TPrjDocCode;
            }

            short nIsEdited = 0;

            // Takes the first branch whose alias is HEADOFFICE; its code is read only inside the
            // automatic-numbering branch below.
            var c_branch = (from d in db.VS4TBranch
                            where d.TBraTBrTAlias.Equals("HEADOFFICE")
                             select new
                             {
                                 TBraCode = d.TBraCode
                             }).FirstOrDefault();
            
            // Because `&` does not short-circuit, isManualCode2 runs even when runMode is not ADD.
            // For example, with runMode "EDIT" the condition is false and code stays "".
            if ((runMode == "ADD" & !vs4dbl2.isManualCode2("WQUOTATION", conStr) & !manualDocNo))
            {
                code = vs4dbl2.GetCode16("WQUOTATION", conStr, conStr, TQuoDocDate, c_branch.TBraCode, false, false, 0L, false, TQuoTQBkCode, TQuoTARNCode, "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", TPrjCode, TQuoTARNCode, sPrjDocCode, false, nIsEdited);
            }


            // Returns an empty string whenever no number was generated.
            return Ok(code);
        }
    }
}
