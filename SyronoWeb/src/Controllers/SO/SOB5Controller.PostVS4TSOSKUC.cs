/*
 * Saves a sales order header and its lines from a posted JSON form in one database transaction,
 * creating the order or updating the stored one. The handler first normalises three dates and two
 * codes on the dynamic form data, then converts the header and the line list into VS4TSO and
 * VS4TSOMB entities. If a line list was sent, the old delivery, line and progress rows for the
 * posted key are deleted. The header is then inserted, or its fields are copied onto the stored
 * order, with the key renamed by SQL when the number changed. Each line not found by key is added
 * with one delivery row, and then the changes are saved and committed.
 */
using log4net;
using System;
using System.Collections.Generic;
using System.Data.Entity;
using System.Linq;
using System.Net.Http;
using System.Threading.Tasks;
using System.Web;
using System.Web.Http;
using System.Web.Http.Description;
using Syrono.Web.Controllers;
using Syrono.Web.Libs;

namespace Syrono.Web.Controllers.SO
{
    public partial class SOB5Controller : ApiController
    {
        /// <summary>
        /// Returns 409 when a new order's number is already taken, 400 when the number is blank or
        /// the model state is invalid, and otherwise 200 with the saved order number.
        /// </summary>
        [HttpPost]
        [Syrono.Web.Authentication.ValidateSubscriber]
        public async Task<IHttpActionResult> PostVS4TSOSKUC([FromBody]dynamic jsonData)
        {
            // The key the order had before editing. The deletes and the first lookup use it, while
            // the header's TSODNo may hold a new number.
            string id = jsonData.formData.PK_TSODNo;
            var data = jsonData.formData;
            string programid = jsonData.programId; 
            DateTime chkformat;
            // A value that reads as a DateTime is shifted forward 420 minutes (7 hours) before its
            // time is dropped, so 18:00 becomes 01:00 and is stored as the next day. Any other
            // value is parsed by std.CTDATE without the shift.
            try{chkformat = data.VS4TSO.TSODDate.Value; chkformat = chkformat.AddMinutes(420);}catch{chkformat = std.CTDATE(data.VS4TSO.TSODDate.Value);}
            data.VS4TSO.TSODDate = chkformat.Date;
            try {chkformat = data.VS4TSO.TSODDeliveryDate.Value; chkformat = chkformat.AddMinutes(420);} catch{chkformat = std.CTDATE(data.VS4TSO.TSODDeliveryDate.Value);}
            data.VS4TSO.TSODDeliveryDate = chkformat.Date;
            try {chkformat = data.VS4TSO.TSODDueDate.Value; chkformat = chkformat.AddMinutes(420);} catch{chkformat = std.CTDATE(data.VS4TSO.TSODDueDate.Value);}
            data.VS4TSO.TSODDueDate = chkformat.Date;
            // A blank code is stored as "-" rather than left empty.
            if ("" + data.VS4TSO.TSODTRCACode == "") data.VS4TSO.TSODTRCACode = "-"; 
            // A blank branch is filled with the code of the first branch whose alias is
            // HEADOFFICE.
            if ("" + data.VS4TSO.TSODTBraCode == "") { 
                var brac = (from d in db.VS4TBranch where d.TBraTBrTAlias.Equals("HEADOFFICE") select new { d.TBraCode }).FirstOrDefault(); 
                data.VS4TSO.TSODTBraCode = brac.TBraCode ?? ""; 
            }
            var head = data.VS4TSO.ToObject<VS4TSO>();
            var detailData = data.VS4TSOMB.ToObject<List<VS4TSOMB>>();
            // Nothing is written unless the order number is non-empty; otherwise the method falls
            // through to the 400 at the end.
            if (data.VS4TSO.TSODNo != "")
            {
                using (var transaction = db.Database.BeginTransaction())
                {
                    try
                    {
                        // Lines are rebuilt from the request, so the old delivery, line and
                        // progress rows under the old key are removed only when a line list was
                        // sent.
                        if (detailData != null)
                        {
                            string sql = "DELETE FROM VS4TSODelivery WHERE TMDSTSOBTSODNo=@p0";
                            db.Database.ExecuteSqlCommand(sql, id);
                            sql = "DELETE FROM VS4TSOMB WHERE TSOBTSODNo=@p0";
                            db.Database.ExecuteSqlCommand(sql, id);
                            sql = "DELETE FROM VS4TSOPROGRESS WHERE TSOPTSODNo=@p0";
                            db.Database.ExecuteSqlCommand(sql, id);
                        }
                        // No stored order under the old key means a new order is being created.
                        VS4TSO tso = await db.VS4TSO.FindAsync(id);
                        if (tso == null)
                        {
                            VS4TSO exist = await db.VS4TSO.FindAsync(head.TSODNo);
                            if (exist != null)
                            {
                                // Returning here leaves the transaction uncommitted, so disposing
                                // it undoes the deletes above.
                                return Conflict();
                            }
                            // A new order starts uncancelled, unconfirmed and unapproved, and its
                            // creator and editor are taken from the request's UserID item.
                            head.TSODCancelStatus = 0;
                            head.TSODConfirmStatus = 0;
                            head.TSODApproveStatus = 0;
                            head.TSODFlag1 = 1;
                            head.TSODType = 0;
                            head.TSODFlag3 = DateTime.Now;
                            head.TSODCreateBy = HttpContext.Current.Items["UserID"].ToString();
                            head.TSODCreateDate = DateTime.Now;
                            head.TSODEditCode = HttpContext.Current.Items["UserID"].ToString();
                            head.TSODEditBy = HttpContext.Current.Items["UserID"].ToString();
                            head.TSODEditDate = DateTime.Now;
                            data.PROG_ID = programid;
                            db.VS4TSO.Add(head);
                        }
                        else
                        {
                            string newTSODNo = head.TSODNo;
                            tso.TSODTPrjCode = head.TSODTPrjCode;
                            tso.TSODTRCACode = head.TSODTRCACode;
                            tso.TSODDate = head.TSODDate;
                            tso.TSODTARNCode = head.TSODTARNCode;
                            tso.TSODCustomerName = head.TSODCustomerName;
                            tso.TSODTARDCode = head.TSODTARDCode;
                            tso.TSODTEmpCode = head.TSODTEmpCode;
                            tso.TSODRefNo = head.TSODRefNo;
                            tso.TSODRefNo2 = head.TSODRefNo2;
                            tso.TSODPriceChannel = head.TSODPriceChannel;
                            tso.TSODDeliveryDate = head.TSODDeliveryDate;
                            tso.TSODDescription = head.TSODDescription;
                            tso.TSODCondition1 = head.TSODCondition1;
                            tso.TSODConditionDay1 = head.TSODConditionDay1;
                            tso.TSODConditionDay = head.TSODConditionDay;
                            tso.TSODDepositText = head.TSODDepositText;
                            tso.TSODDeposit = head.TSODDeposit;
                            tso.TSODDiscountList = head.TSODDiscountList;
                            tso.TSODDiscountText = head.TSODDiscountText;
                            tso.TSODDiscountTotal = head.TSODDiscountTotal;
                            tso.TSODTotal = head.TSODTotal;
                            tso.TSODNetTotal = head.TSODNetTotal;
                            tso.TSODTotalInRate = head.TSODTotalInRate;
                            tso.TSODExchangeRate = head.TSODExchangeRate;
                            // A zero exchange rate is stored as 1.
                            if (tso.TSODExchangeRate == 0) tso.TSODExchangeRate = 1;
                            tso.TSODVATRate = head.TSODVATRate;
                            tso.TSODVATTotal = head.TSODVATTotal;
                            tso.TSODGrandTotal = head.TSODGrandTotal;
                            tso.TSODTaxBase = head.TSODTaxBase;
                            tso.TSODEditCode = HttpContext.Current.Items["UserID"].ToString();
                            tso.TSODEditDate = DateTime.Now;
                            // When the user changed the order number, the key itself is renamed
                            // with raw SQL from the old id to the new number, and the tracked order
                            // is attached again under it.
                            if (newTSODNo != id)
                            {
                                db.Database.ExecuteSqlCommand("UPDATE VS4TSO SET TSODNo=@p0 WHERE TSODNo=@p1", newTSODNo, id);
                                // The order is detached before its key property is changed,
                                // because Entity Framework will not accept a changed key on a
                                // tracked entity. Marking it Modified then makes SaveChanges write
                                // all copied columns to the row that now carries the new number.
                                db.Entry(tso).State = EntityState.Detached;
                                tso.TSODNo = newTSODNo;
                                db.Entry(tso).State = EntityState.Modified;
                            }
                        }
                        // Line numbers are renumbered from 1 in request order, so the first posted
                        // line becomes 1 and the third becomes 3, whatever numbers were sent.
                        int ln = 0;
                        if (detailData != null)
                        {
                            foreach (VS4TSOMB item in detailData)
                            {
                                ln++;
                                item.TSOBTSODNo = data.VS4TSO.TSODNo;
                                item.TSOBLn = ln;
                                // The use date gets the same 420-minute shift as the header dates,
                                // but its time part is kept.
                                item.TSOBUseDate = item.TSOBUseDate.Value.AddMinutes(420);
                                VS4TSOMB line = db.VS4TSOMB.Find(data.VS4TSO.TSOD_NO, item.TSOBLn);
                                // A line is added only when Find returns nothing for its key. Each
                                // added line gets a single delivery row numbered 1 that carries
                                // its product, quantity and arrear.
                                if (line == null)
                                {
                                    db.VS4TSOMB.Add(item);
                                    VS4TSODelivery delivery = new VS4TSODelivery();
                                    delivery.TMDSTSOBTSODNo = item.TSOBTSODNo;
                                    delivery.TMDSTSOBLn = item.TSOBLn;
                                    delivery.TMDSTSOBTSODNo = item.TSOBTSODNo;
                                    delivery.TMDSLn = 1;
                                    delivery.TMDSProductCode = item.TSOBTPOSCode;
                                    delivery.TMDSProductName = item.TSOBPOSName;
                                    delivery.TMDSQuantity = item.TSOBQuantity;
                                    delivery.TMDSUnitCode = item.TSOBTUntCode;
                                    delivery.TMDSTotalArrear = item.TSOBTotalArrear;
                                    delivery.TMDSMapUnitRatio = Convert.ToSingle(item.TSOBUnitFactor);
                                    // Base quantity is the line quantity times the unit factor: 3
                                    // units with factor 12 give 36, and the same 36 is stored as
                                    // the decimal arrear base.
                                    delivery.TMDSQuantityBase = item.TSOBQuantity * Convert.ToSingle(item.TSOBUnitFactor);
                                    delivery.TMDSArrearBase = Convert.ToDecimal(delivery.TMDSQuantityBase);
                                    delivery.TMDSFlag1 = 1;
                                    delivery.TMDSFlag3 = DateTime.Now;
                                    db.VS4TSODelivery.Add(delivery);
                                }
                            }
                        }
                        // This check runs after the changes are staged but before they are saved.
                        // Returning here also ends without a commit, so the staged work and the
                        // deletes are not kept.
                        if (!ModelState.IsValid)
                        {
                            return BadRequest(ModelState);
                        }
                        // SaveChanges runs inside the open transaction, so the raw SQL deletes and
                        // renames become permanent together with the entity changes only at
                        // Commit.
                        await db.SaveChangesAsync();
                        transaction.Commit();
                    }
                    catch (Exception ex)
                    {
                        // Any failure undoes every step above before the exception is thrown again
                        // to the caller.
                        transaction.Rollback();
                        throw ex;
                    }
                    // The response returns the header's number, which is the new number after a
                    // rename.
                    return Ok(head.TSODNo);
                }
            }
            return BadRequest(ModelState);
        }
    }
}
