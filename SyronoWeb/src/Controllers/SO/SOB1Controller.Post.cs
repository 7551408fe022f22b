/*
 * Saves a posted quotation header and its detail lines. First it normalizes three header dates and
 * fills default codes in the JSON. Then it converts the header and lines to entities. Inside one
 * database transaction it either inserts a new header, answering Conflict if the number is taken,
 * or updates the stored one and renames its key if the number changed. Old detail rows are deleted
 * and the posted lines are added with consecutive line numbers. Everything commits together; an
 * exception rolls back and is rethrown.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;
using System.Web.Http;
using System.Data.Entity;
using System.Web.Http.Routing;
using Syrono.Library;
using Newtonsoft.Json;
using Syrono.DraneNix;
using Newtonsoft.Json.Linq;
using System.Dynamic;

namespace Syrono.Web.Controllers.SO
{
    public partial class SOB1Controller : ApiController
    {
        [Syrono.Web.Authentication.ValidateSubscriber]
        public async System.Threading.Tasks.Task<IHttpActionResult> Post(JObject jsonData)
        {
            // dynamic lets nested JSON fields be read and reassigned in place; oldTQuoNo is the
            // number the record was loaded under, used to find, clear and rename it.
            dynamic data = jsonData;
            string oldTQuoNo = data.formData.PK_TQuoNo;
            dynamic formData = data.formData;
            string programId = data.programId;

            DateTime TPeriod;
            // If the value converts to DateTime it is shifted 420 minutes (7 hours) before the
            // date is taken, e.g. 17:00 on the 1st becomes the 2nd; if conversion throws,
            // std.CTDATE is used with no shift.
            try
            {
                TPeriod = data.formData.VS4TQuotation.TQuoDate.Value;
                TPeriod = TPeriod.AddMinutes(420);
            }
            catch
            {
                TPeriod = std.CTDATE(data.formData.VS4TQuotation.TQuoDate.Value);
            }
            // Only the date part is written back, so the time of day never reaches the entity.
            data.formData.VS4TQuotation.TQuoDate = TPeriod.Date;

            // Delivery and due dates below get the same shift-or-fallback and truncation.
            try
            {
                TPeriod = data.formData.VS4TQuotation.TQuoDeliveryDate.Value;
                TPeriod = TPeriod.AddMinutes(420);
            }
            catch
            {
                TPeriod = std.CTDATE(data.formData.VS4TQuotation.TQuoDeliveryDate.Value);
            }
            data.formData.VS4TQuotation.TQuoDeliveryDate = TPeriod.Date;

            try
            {
                TPeriod = data.formData.VS4TQuotation.TQuoDueDate.Value;
                TPeriod = TPeriod.AddMinutes(420);
            }
            catch
            {
                TPeriod = std.CTDATE(data.formData.VS4TQuotation.TQuoDueDate.Value);
            }
            data.formData.VS4TQuotation.TQuoDueDate = TPeriod.Date;

            // Prefixing "" turns a null or missing value into an empty string, so both get the
            // default.
            if ("" + data.formData.VS4TQuotation.TQuoTRCACode == "")
            {
                data.formData.VS4TQuotation.TQuoTRCACode = "-";
            }
            if ("" + data.formData.VS4TQuotation.TQuoTDStCode == "")
            {
                data.formData.VS4TQuotation.TQuoTDStCode = "01";
            }
            // An empty branch code takes the branch aliased HEADOFFICE, or an empty string if none
            // exists.
            if ("" + data.formData.VS4TQuotation.TQuoTBraCode == "")
            {
                var TBranch = (from d in db.VS4TBranch
                               where d.TBraTBrTAlias.Equals("HEADOFFICE")
                               select new
                               {
                                   TBraCode = d.TBraCode
                               }).FirstOrDefault();

                data.formData.VS4TQuotation.TQuoTBraCode = TBranch?.TBraCode ?? "";
            }

            // Conversion comes after the defaults so the entities carry them.
            dynamic head = data.formData.VS4TQuotation.ToObject<VS4TQuotation>();
            dynamic detailData = data.formData.VS4TQuotationMB.ToObject<List<VS4TQuotationMB>>();

            // Work happens only when the posted TQuoNo differs from ""; otherwise the method ends
            // in BadRequest.
            if (formData.VS4TQuotation.TQuoNo != "")
            {
                using (var transaction = db.Database.BeginTransaction())
                {
                    try
                    {
                        // Old detail rows are removed by the old number so the posted lines
                        // replace them; being inside the transaction, a later failure restores
                        // them.
                        if (detailData != null)
                        {
                            string sql = "DELETE FROM VS4TQuotationMB WHERE TQuBTQuoNo=@p0";
                            db.Database.ExecuteSqlCommand(sql, oldTQuoNo ?? "");
                        }

                        // A null result means no record under the old number, so this is an
                        // insert.
                        VS4TQuotation quotation = await db.VS4TQuotation.FindAsync(oldTQuoNo);
                        if (quotation == null)
                        {
                            // *** Check Duplicate Code ***
                            VS4TQuotation duplicate = await db.VS4TQuotation.FindAsync(head.TQuoNo);
                            if (duplicate == null)
                            {
                                // New headers start with zeroed statuses, document status "01",
                                // and creator and editor set to the request's user.
                                head.TQuoCancelStatus = 0;
                                head.TQuoConfirmStatus = 0;
                                head.TQuoApproveStatus = 0;
                                head.TQuoFlag1 = 1;
                                head.TQuoType = 0;
                                head.TQuoTDStCode = "01";
                                head.TQuoFlag3 = DateTime.Now;
                                head.TQuoCreateBy = HttpContext.Current.Items["UserID"].ToString();
                                head.TQuoCreateDate = DateTime.Now;
                                head.TQuoEditCode = HttpContext.Current.Items["UserID"].ToString();
                                head.TQuoEditBy = HttpContext.Current.Items["UserID"].ToString();
                                head.TQuoEditDate = DateTime.Now;
                                formData.PROG_ID = programId;
                                db.VS4TQuotation.Add(head);
                            }
                            else
                            {
                                // Returning here leaves the transaction uncommitted, so the detail
                                // delete is not kept.
                                return Conflict();
                            }
                        }
                        else
                        {
                            // Only the fields copied below change; others keep their stored
                            // values.
                            string newTQuoNo = head.TQuoNo;
                            quotation.TQuoTPrjCode = head.TQuoTPrjCode;
                            quotation.TQuoTRCACode = head.TQuoTRCACode;
                            quotation.TQuoTDStCode = head.TQuoTDStCode;
                            quotation.TQuoDate = head.TQuoDate;
                            quotation.TQuoTARNCode = head.TQuoTARNCode;
                            quotation.TQuoCustomerName = head.TQuoCustomerName;
                            quotation.TQuoTARDCode = head.TQuoTARDCode;
                            quotation.TQuoTEmpCode = head.TQuoTEmpCode;
                            quotation.TQuoRefNo = head.TQuoRefNo;
                            quotation.TQuoRefNo2 = head.TQuoRefNo2;
                            quotation.TQuoPriceChannel = head.TQuoPriceChannel;
                            quotation.TQuoDeliveryDate = head.TQuoDeliveryDate;
                            quotation.TQuoDescription = head.TQuoDescription;
                            quotation.TQuoCondition1 = head.TQuoCondition1;
                            quotation.TQuoConditionDay1 = head.TQuoConditionDay1;
                            quotation.TQuoConditionDay = head.TQuoConditionDay;
                            quotation.TQuoDepositText = head.TQuoDepositText;
                            quotation.TQuoDeposit = head.TQuoDeposit;
                            quotation.TQuoDiscountList = head.TQuoDiscountList;
                            quotation.TQuoDiscountText = head.TQuoDiscountText;
                            quotation.TQuoDiscountTotal = head.TQuoDiscountTotal;
                            quotation.TQuoTotal = head.TQuoTotal;
                            quotation.TQuoNetTotal = head.TQuoNetTotal;
                            quotation.TQuoTotalInRate = head.TQuoTotalInRate;
                            quotation.TQuoExchangeRate = head.TQuoExchangeRate;
                            // A zero exchange rate is stored as 1.
                            if (quotation.TQuoExchangeRate == 0)
                            {
                                quotation.TQuoExchangeRate = 1;
                            }
                            quotation.TQuoVATRate = head.TQuoVATRate;
                            quotation.TQuoVATTotal = head.TQuoVATTotal;
                            quotation.TQuoGrandTotal = head.TQuoGrandTotal;
                            quotation.TQuoTaxBase = head.TQuoTaxBase;

                            quotation.TQuoEditCode = HttpContext.Current.Items["UserID"].ToString();
                            quotation.TQuoEditDate = DateTime.Now;
                            // The key can't be changed through tracking, so raw SQL renames the
                            // row, then the entity is detached and reattached as Modified under
                            // the new key so SaveChanges updates the renamed row.
                            if (newTQuoNo != oldTQuoNo)
                            {
                                db.Database.ExecuteSqlCommand("UPDATE VS4TQuotation SET TQuoNo=@p0 WHERE TQuoNo=@p1", newTQuoNo ?? "", oldTQuoNo ?? "");
                                db.Entry(quotation).State = EntityState.Detached;
                                quotation.TQuoNo = newTQuoNo;
                                db.Entry(quotation).State = EntityState.Modified;
                            }
                        }

                        // Numbering restarts each post in posted order: three lines get 1, 2, 3,
                        // linked to the new number.
                        int line = 0;
                        if (detailData != null)
                        {
                            foreach (VS4TQuotationMB quoMB in detailData)
                            {
                                line = line + 1;
                                quoMB.TQuBTQuoNo = formData.VS4TQuotation.TQuoNo;
                                quoMB.TQuBLn = line;
                                // Use dates get the same 420-minute shift but keep their time; a
                                // null date throws and rolls back.
                                quoMB.TQuBUseDate = quoMB.TQuBUseDate.Value.AddMinutes(420);

                                VS4TQuotationMB existing = db.VS4TQuotationMB.Find(formData.VS4TQuotation.TQuo_NO, quoMB.TQuBLn);
                                if (existing == null)
                                {
                                    db.VS4TQuotationMB.Add(quoMB);
                                }
                            }
                        }

                        // Returning on invalid model state skips SaveChanges and leaves the
                        // transaction uncommitted.
                        if (!ModelState.IsValid)
                            return BadRequest(ModelState);

                        // One save writes header and lines, then commit makes them and the raw SQL
                        // permanent.
                        await db.SaveChangesAsync();

                        transaction.Commit();
                        quotation = null;
                    }
                    catch (Exception ex)
                    {
                        // Rollback undoes the delete, rename and any partial save before the
                        // exception propagates.
                        transaction.Rollback();
                        throw ex;
                    }

                    // Returns the posted number, which is now the record's key.
                    return Ok(head.TQuoNo);
                }
            }

            return BadRequest(ModelState);
        }

    }
}
