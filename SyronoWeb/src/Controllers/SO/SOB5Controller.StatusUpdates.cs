/*
 * Changes the status fields of a VS4TSO record in one database transaction. ProcessStatus finds
 * the record by the number in formData.VS4TSO. It then either marks the record cancelled, checked
 * or approved with the posted employee name and the current time, or starts a new revision.
 * BatchUpdate reads a project code and answers with an empty string. Both actions and Exists use
 * the controller's shared db context, which is released when the controller is disposed.
 */
using System;
using System.Threading.Tasks;
using System.Linq;
using System.Web;
using System.Web.Http;
using System.Web.Http.Description;
using Syrono.Web.Authentication;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;
using Microsoft.AspNet.Identity;
using Microsoft.AspNet.Identity.EntityFramework;
using Microsoft.AspNet.Identity.Owin;
using System.Data.Entity;
using Microsoft.Owin.Security;
using Microsoft.Owin.Security.Cookies;
using Microsoft.Owin.Security.OAuth;
using log4net;
using Syrono.Library;

namespace Syrono.Web.Controllers.SO
{
    public partial class SOB5Controller : ApiController
    {

        [HttpPost]
        [ResponseType(typeof(string))]
        [ValidateSubscriber]
        public async Task<IHttpActionResult> ProcessStatus([FromBody] JObject jsonData)
        {
            dynamic formData = jsonData;
            // A null or empty processAction ends the call with 400 before any database work
            // starts.
            string processAction = formData.formData.processAction;
            string programId = formData.programId;
            string empName = formData.empName;

            string TSODNo = formData.formData.VS4TSO.TSODNo;
            // Stays 0 when the posted revision is null, so the first revise stores 1.
            short TSODRevision = 0;
            if (formData.formData.VS4TSO.TSODRevision != null)
            {
                TSODRevision = formData.formData.VS4TSO.TSODRevision;
            }
            if (processAction == "" || processAction == null)
            {
                return BadRequest(ModelState);
            }
            else
            {
                if (TSODNo != "")
                {
                    using (var dbTran = db.Database.BeginTransaction())
                    {
                        try
                        {
                            // empCode comes from the request's UserID item, while empName comes
                            // from the posted body; only the revise case uses both.
                            string empCode = HttpContext.Current.Items["UserID"].ToString();
                            // When no record has this number, the switch is skipped, nothing
                            // changes, and the call still commits and returns 200.
                            VS4TSO tso = await db.VS4TSO.FindAsync(TSODNo);
                            if (tso != null)
                            {
                                // An action other than the four named cases leaves the record
                                // untouched but still saves and returns 200.
                                switch (processAction)
                                {
                                    // Cancelling sets only the cancel fields; the confirm and
                                    // approve statuses keep their values.
                                    case "cancelDoc":
                                        tso.TSODCancelStatus = 1;
                                        tso.TSODCancelBy = empName;
                                        tso.TSODCancelDate = DateTime.Now;
                                        break;
                                    // Counts from the posted revision rather than the stored one,
                                    // so a posted 2 is saved as 3. Confirm and approve go back to
                                    // 0, so both steps show as not done again.
                                    case "revise":
                                        TSODRevision++;
                                        tso.TSODRevision = TSODRevision;
                                        tso.TSODConfirmStatus = 0;
                                        tso.TSODApproveStatus = 0;
                                        tso.TSODEditCode = empCode;
                                        tso.TSODEditBy = empName;
                                        tso.TSODEditDate = DateTime.Now;
                                        break;
                                    case "check":
                                        tso.TSODConfirmStatus = 1;
                                        tso.TSODConfirmBy = empName;
                                        tso.TSODConfirmDate = DateTime.Now;
                                        break;
                                    case "approve":
                                        tso.TSODApproveStatus = 1;
                                        tso.TSODApproveBy = empName;
                                        tso.TSODApproveDate = DateTime.Now;
                                        break;
                                }
                            }

                            // Leaving here skips Commit, so the transaction rolls back when the
                            // using block disposes it.
                            if (!ModelState.IsValid)
                            {
                                return BadRequest(ModelState);
                            }

                            await db.SaveChangesAsync();

                            dbTran.Commit();
                        }
                        catch (Exception ex)
                        {
                            // The transaction is rolled back before the exception reaches the
                            // caller, so nothing from this call is kept.
                            dbTran.Rollback();
                            throw ex;
                        }

                        // Success answers with an empty string, not with the updated record.
                        return Ok("");
                    }
                }
                else
                {
                    return BadRequest(ModelState);
                }
            }
        }

        [HttpPost]
        [ResponseType(typeof(string))]
        [ValidateSubscriber]
        public async Task<IHttpActionResult> BatchUpdate([FromBody] JObject jsonData)
        {
            // Only TPrjCode is read; nothing is queried or changed, and the result is always an
            // empty string.
            dynamic formData = jsonData;
            string TPrjCode = formData.TPrjCode;

            return Ok("");
        }

        /// <summary>
        /// Releases the db context that ApproveStatus, PostVS4TSOSKUC, ProcessStatus and Exists
        /// use.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                db.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// True when at least one VS4TSO row has exactly this number; the count is run as a query
        /// in the database.
        /// </summary>
        private bool Exists(string id)
        {
            return db.VS4TSO.Count(e => e.TSODNo == id) > 0;
        }
    }
}
