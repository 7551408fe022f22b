/*
 * Applies one status action to a stored quotation and records who did it and when: cancelDoc sets
 * the cancel fields, check the confirm fields, approve the approve fields, and revise raises the
 * revision and clears confirmation and approval. The change is saved inside a database transaction
 * on the controller's shared context, which Dispose releases with the controller. Exists tells
 * whether any quotation has a given number.
 */
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;
using System;
using System.Data.Entity;
using System.Linq;
using System.Threading.Tasks;
using System.Web;
using System.Web.Http;
using System.Web.Http.Cors;
using System.Web.Http.Description;
using Syrono.Library.Helper;
using Syrono.DraneNix.SO;
using Syrono.Web.Authentication;
using Syrono.Web.Models;

namespace Syrono.Web.Controllers.SO
{
    public partial class SOB1Controller : ApiController
    {

        [HttpPost]
        [ResponseType(typeof(string))]
        [ValidateSubscriber]
        public async Task<IHttpActionResult> ProcessStatus(JObject jsonData)
        {
            dynamic formData = jsonData;
            string programId = formData.programId;
            string empName = formData.empName;
            string processAction = formData.formData.processAction;
            string TQuoNo = formData.formData.VS4TQuotation.TQuoNo;
            short TQuoRevision = 0;

            // An absent revision leaves 0, so revise on such a quotation stores 1.
            if (formData.formData.VS4TQuotation.TQuoRevision != null)
            {
                TQuoRevision = formData.formData.VS4TQuotation.TQuoRevision;
            }

            // A missing or empty action is refused with BadRequest before the database is touched.
            if (processAction != "" && processAction != null)
            {

                if (TQuoNo != "")
                {
                    using (DbContextTransaction dbTran = db.Database.BeginTransaction())
                    {
                        try
                        {
                            // The user name that ValidateSubscriber put in the request items
                            // before the action ran; only revise uses it.
                            var empCode = HttpContext.Current.Items["UserID"].ToString();
                            var vS4TQuotation = await db.VS4TQuotation.FindAsync(TQuoNo);
                            // An unknown number changes nothing, but the save and commit still run
                            // and the call returns Ok.
                            if (vS4TQuotation != null)
                            {
                                // Any other action text matches no case and likewise ends in Ok
                                // with nothing changed.
                                switch (processAction)
                                {
                                    case "cancelDoc":
                                        vS4TQuotation.TQuoCancelStatus = 1;
                                        vS4TQuotation.TQuoCancelBy = empName;
                                        vS4TQuotation.TQuoCancelDate = DateTime.Now;
                                        break;
                                    case "revise":
                                        // The new revision comes from the posted value, not the
                                        // stored one: posted 2 becomes 3. Unlike the other cases,
                                        // revise stores both the user name from the token and the
                                        // posted employee name.
                                        vS4TQuotation.TQuoRevision = ++TQuoRevision;
                                        vS4TQuotation.TQuoConfirmStatus = 0;
                                        vS4TQuotation.TQuoApproveStatus = 0;
                                        vS4TQuotation.TQuoEditCode = empCode;
                                        vS4TQuotation.TQuoEditBy = empName;
                                        vS4TQuotation.TQuoEditDate = DateTime.Now;
                                        break;
                                    case "check":
                                        vS4TQuotation.TQuoConfirmStatus = 1;
                                        vS4TQuotation.TQuoConfirmBy = empName;
                                        vS4TQuotation.TQuoConfirmDate = DateTime.Now;
                                        break;
                                    case "approve":
                                        vS4TQuotation.TQuoApproveStatus = 1;
                                        vS4TQuotation.TQuoApproveBy = empName;
                                        vS4TQuotation.TQuoApproveDate = DateTime.Now;
                                        break;
                                }
                            }
                            // Leaving here disposes the transaction without commit.
                            if (!ModelState.IsValid)
                            {
                                return BadRequest(ModelState);
                            }

                            await db.SaveChangesAsync();
                            dbTran.Commit();
                        }
                        catch (Exception e)
                        {
                            // Rolls back before rethrowing so no partial status change is kept.
                            dbTran.Rollback();
                            throw e;
                        }
                        return Ok("");
                    }
                }
                else
                {
                    return BadRequest(ModelState);
                }
            }
            else
            {
                return BadRequest(ModelState);
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                db.Dispose();
            }
            base.Dispose(disposing);
        }

        private bool Exists(string id)
        {
            // True when at least one row has the number.
            return db.VS4TQuotation.Count(e => e.TQuoNo == id) > 0;
        }

    }
}
