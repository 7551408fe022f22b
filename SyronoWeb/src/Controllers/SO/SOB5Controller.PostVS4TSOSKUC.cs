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
        [HttpPost]
        [Syrono.Web.Authentication.ValidateSubscriber]
        public async Task<IHttpActionResult> PostVS4TSOSKUC([FromBody]dynamic jsonData)
        {
            string id = jsonData.formData.PK_TSODNo;
            var data = jsonData.formData;
            string programid = jsonData.programId; 
            DateTime chkformat;
            // Values that bind as a DateTime are shifted forward 420 minutes (7 hours) before the
            // time is dropped, so 17:30 becomes 00:30 and then the next calendar day. Values that
            // fail to bind that way fall back to std.CTDATE.
            try{chkformat = data.VS4TSO.TSODDate.Value; chkformat = chkformat.AddMinutes(420);}catch{chkformat = std.CTDATE(data.VS4TSO.TSODDate.Value);}
            // Only the calendar date is stored; the time of day is cut off after the shift.
            data.VS4TSO.TSODDate = chkformat.Date;
            try {chkformat = data.VS4TSO.TSODDeliveryDate.Value; chkformat = chkformat.AddMinutes(420);} catch{chkformat = std.CTDATE(data.VS4TSO.TSODDeliveryDate.Value);}
            data.VS4TSO.TSODDeliveryDate = chkformat.Date;
            try {chkformat = data.VS4TSO.TSODDueDate.Value; chkformat = chkformat.AddMinutes(420);} catch{chkformat = std.CTDATE(data.VS4TSO.TSODDueDate.Value);}
            data.VS4TSO.TSODDueDate = chkformat.Date;
            // An empty or missing TRCA code is stored as "-".
            if ("" + data.VS4TSO.TSODTRCACode == "") data.VS4TSO.TSODTRCACode = "-"; 
            // An empty branch code is filled with the code of the branch whose alias is
            // HEADOFFICE.
            if ("" + data.VS4TSO.TSODTBraCode == "") { 
                var brac = (from d in db.VS4TBranch where d.TBraTBrTAlias.Equals("HEADOFFICE") select new { d.TBraCode }).FirstOrDefault(); 
                data.VS4TSO.TSODTBraCode = brac.TBraCode ?? ""; 
            }
            var c = data.VS4TSO.ToObject<VS4TSO>();
            var d2 = data.VS4TSOMB.ToObject<List<VS4TSOMB>>();
            // Nothing is saved unless the order number is non-empty; otherwise the model state is
            // returned as a bad request.
            if (data.VS4TSO.TSODNo != "")
            {
                // The deletes, the insert or update, and the line rebuild all commit or roll back
                // together.
                using (var transaction = db.Database.BeginTransaction())
                {
                    try
                    {
                        // When item lines are sent, every stored delivery, item and progress row
                        // for the original number is removed first so the lines can be rebuilt.
                        // Deliveries are deleted before the items they belong to.
                        if (d2 != null)
                        {
                            string sql = "DELETE FROM VS4TSODelivery WHERE TMDSTSOBTSODNo=@p0";
                            db.Database.ExecuteSqlCommand(sql, id);
                            sql = "DELETE FROM VS4TSOMB WHERE TSOBTSODNo=@p0";
                            db.Database.ExecuteSqlCommand(sql, id);
                            sql = "DELETE FROM VS4TSOPROGRESS WHERE TSOPTSODNo=@p0";
                            db.Database.ExecuteSqlCommand(sql, id);
                        }
                        // The lookup uses the number the client loaded (id), not the possibly
                        // edited number in the form.
                        VS4TSO tso = await db.VS4TSO.FindAsync(id);
                        if (tso == null)
                        {
                            // When creating, a number that already exists is rejected with 409
                            // rather than overwritten.
                            VS4TSO exist = await db.VS4TSO.FindAsync(c.TSODNo);
                            if (exist != null)
                            {
                                return Conflict();
                            }
                            // New orders start with cancel, confirm and approve statuses all at 0.
                            c.TSODCancelStatus = 0;
                            c.TSODConfirmStatus = 0;
                            c.TSODApproveStatus = 0;
                            c.TSODFlag1 = 1;
                            c.TSODType = 0;
                            c.TSODFlag3 = DateTime.Now;
                            c.TSODCreateBy = HttpContext.Current.Items["UserID"].ToString();
                            c.TSODCreateDate = DateTime.Now;
                            c.TSODEditCode = HttpContext.Current.Items["UserID"].ToString();
                            c.TSODEditBy = HttpContext.Current.Items["UserID"].ToString();
                            c.TSODEditDate = DateTime.Now;
                            data.PROG_ID = programid;
                            db.VS4TSO.Add(c);
                        }
                        else
                        {
                            tso.TSODNo = c.TSODNo;
                            tso.TSODTPrjCode = c.TSODTPrjCode;
                            tso.TSODTRCACode = c.TSODTRCACode;
                            tso.TSODDate = c.TSODDate;
                            tso.TSODTARNCode = c.TSODTARNCode;
                            tso.TSODCustomerName = c.TSODCustomerName;
                            tso.TSODTARDCode = c.TSODTARDCode;
                            tso.TSODTEmpCode = c.TSODTEmpCode;
                            tso.TSODRefNo = c.TSODRefNo;
                            tso.TSODRefNo2 = c.TSODRefNo2;
                            tso.TSODPriceChannel = c.TSODPriceChannel;
                            tso.TSODDeliveryDate = c.TSODDeliveryDate;
                            tso.TSODDescription = c.TSODDescription;
                            tso.TSODCondition1 = c.TSODCondition1;
                            tso.TSODConditionDay1 = c.TSODConditionDay1;
                            tso.TSODConditionDay = c.TSODConditionDay;
                            tso.TSODDepositText = c.TSODDepositText;
                            tso.TSODDeposit = c.TSODDeposit;
                            tso.TSODDiscountList = c.TSODDiscountList;
                            tso.TSODDiscountText = c.TSODDiscountText;
                            tso.TSODDiscountTotal = c.TSODDiscountTotal;
                            tso.TSODTotal = c.TSODTotal;
                            tso.TSODNetTotal = c.TSODNetTotal;
                            tso.TSODTotalInRate = c.TSODTotalInRate;
                            tso.TSODExchangeRate = c.TSODExchangeRate;
                            // An exchange rate of 0 is stored as 1, so amounts converted by this
                            // rate are never zeroed.
                            if (tso.TSODExchangeRate == 0) tso.TSODExchangeRate = 1;
                            tso.TSODVATRate = c.TSODVATRate;
                            tso.TSODVATTotal = c.TSODVATTotal;
                            tso.TSODGrandTotal = c.TSODGrandTotal;
                            tso.TSODTaxBase = c.TSODTaxBase;
                            tso.TSODEditCode = HttpContext.Current.Items["UserID"].ToString();
                            tso.TSODEditDate = DateTime.Now;
                            // When the user changed the order number, the key itself is renamed
                            // with raw SQL from the old id to the new number.
                            if (tso.TSODNo != id)
                            {
                                db.Database.ExecuteSqlCommand("UPDATE VS4TSO SET TSODNo=@p0 WHERE TSODNo=@p1", tso.TSODNo, id);
                            }
                        }
                        // Lines are renumbered 1, 2, 3… in the order received, whatever numbers
                        // the client sent.
                        int ln = 0;
                        if (d2 != null)
                        {
                            foreach (VS4TSOMB item in d2)
                            {
                                ln++;
                                item.TSOBTSODNo = data.VS4TSO.TSODNo;
                                item.TSOBLn = ln;
                                // The use date gets the same 7-hour shift but keeps its time. A
                                // line without a use date throws here, and the whole transaction
                                // is rolled back.
                                item.TSOBUseDate = item.TSOBUseDate.Value.AddMinutes(420);
                                VS4TSOMB line = db.VS4TSOMB.Find(data.VS4TSO.TSOD_NO, item.TSOBLn);
                                if (line == null)
                                {
                                    db.VS4TSOMB.Add(item);
                                    VS4TSODelivery delivery = new VS4TSODelivery();
                                    delivery.TMDSTSOBTSODNo = item.TSOBTSODNo;
                                    delivery.TMDSTSOBLn = item.TSOBLn;
                                    delivery.TMDSTSOBTSODNo = item.TSOBTSODNo;
                                    // Each newly added line gets exactly one delivery row,
                                    // numbered 1, that covers its full quantity.
                                    delivery.TMDSLn = 1;
                                    delivery.TMDSProductCode = item.TSOBTPOSCode;
                                    delivery.TMDSProductName = item.TSOBPOSName;
                                    delivery.TMDSQuantity = item.TSOBQuantity;
                                    delivery.TMDSUnitCode = item.TSOBTUntCode;
                                    delivery.TMDSTotalArrear = item.TSOBTotalArrear;
                                    delivery.TMDSMapUnitRatio = Convert.ToSingle(item.TSOBUnitFactor);
                                    // Base quantity is quantity times unit factor; for example, 5
                                    // units with a factor of 12 give 60.
                                    delivery.TMDSQuantityBase = item.TSOBQuantity * Convert.ToSingle(item.TSOBUnitFactor);
                                    delivery.TMDSArrearBase = Convert.ToDecimal(delivery.TMDSQuantityBase);
                                    delivery.TMDSFlag1 = 1;
                                    delivery.TMDSFlag3 = DateTime.Now;
                                    db.VS4TSODelivery.Add(delivery);
                                }
                            }
                        }
                        // Returning here skips the commit, so the deletes above are not kept when
                        // the transaction is disposed.
                        if (!ModelState.IsValid)
                        {
                            return BadRequest(ModelState);
                        }
                        await db.SaveChangesAsync();
                        transaction.Commit();
                    }
                    catch (Exception ex)
                    {
                        // The database work is undone before the exception is passed on to the
                        // caller.
                        transaction.Rollback();
                        throw ex;
                    }
                    // The saved order number is returned, which is the new one if it was renamed.
                    return Ok(c.TSODNo);
                }
            }
            return BadRequest(ModelState);
        }
    }
}
