/*
 * Handles seat reservations against sale orders in an ASP.NET MVC controller. Index fills the
 * product and agency dropdowns, and Index2 stores the chosen sale order number, date and product
 * in session. LoadSeat and ChkSeatAva read seat lines (VS4TSOMBs) with status 0 for a date and
 * product unit to find seats already taken. InsertSeat creates or updates the sale order header
 * (VS4TSO plus a VS4TSO2 row), appends one line per selected seat and sets cancelled seats to
 * status 1. CancelAllSeat sets the cancel flag on a whole order and all its lines. Seat lists
 * arrive as comma-separated entries, each shaped "seat|code".
 */
using System;
using System.Linq;
using System.Web;
using System.Web.Mvc;
using Syrono.Cloud.dbContext;
using Syrono.DraneNix;
using Syrono.VS4Database2;
using Syrono.VS4Invent;
using Syrono.Reservation.Seat.Models;
using System.Data;
using System.Configuration;

namespace Syrono.Reservation.Seat.Controllers
{
    public class ReservationController : Controller
    {
        /// <summary>
        /// Helper objects are created per controller instance; VS4Std.CTDATE turns the incoming
        /// date strings into DateTime values for every date filter and column here.
        /// </summary>
        private StandardObject VS4Std = new StandardObject();
        private Database2Object vs4dbl2 = new Database2Object();
        private InventObject VS4Inv = new InventObject();
        private DatabaseEnvironment VS4Data = new DatabaseEnvironment();

        /// <summary>
        /// Payload for PostExample, serialized as an object with a single Text property.
        /// </summary>
        public class Result
        {
            public string Text
            { get; set; }
        }

        public ActionResult Index()
        {
            //Dropdownlist #1
            var Prd = from c in new VS4TUnitDataContext().VS4TUnits
                      where c.TUntShowSFC.Equals("2") //หาโปรแกรธรรมชาติ
                      select new
                      {
                          c.TUntCode,
                          c.TUntName
                      };

            // The 3 is passed as the selected value, so an item is preselected only if its code
            // matches it.
            ViewBag.ddlProduct = new SelectList(Prd.AsEnumerable(), "TUntCode", "TUntName", 3);
            //Dropdownlist #2

            var Db = new VS4TSaleOrderDataContext();
            // Because of the inner join, agencies without a contract are left out, and an agency
            // with several contracts appears once per contract.
            var AP = from c in Db.VS4TAPs
                     join f in Db.VS4TAPContracts on c.TAPNCode equals f.TCntTAPNCode
                     select new
                     {
                         c.TAPNCode,
                         c.TAPNName
                     };
            ViewBag.ddlAP = new SelectList(AP.AsEnumerable(), "TAPNCode", "TAPNName", 3);

            return View();
        }

        //ใช้รับค่าการ
        public JsonResult Index2(SeatModel Seat)
        {
            // Session values are overwritten only when an order number is supplied; otherwise the
            // previously stored number, or null if none, is returned.
            if (Seat.mSONo != null)
            {
                Session["Sono"] = Seat.mSONo;
                Session["SODate"] = Seat.mDate;
                Session["SOUnt"] = Seat.mPdt;
            }

            return Json(Session["Sono"], JsonRequestBehavior.AllowGet);
        }
        // JSon Load Seat
        public JsonResult LoadSeat(string TCode)
        {
            // TCode must be "date,unitCode"; fewer than two parts throws IndexOutOfRangeException.
            string[] vValue = TCode.Split(',');
            DateTime vDate = VS4Std.CTDATE(vValue[0]);
            VS4TSaleOrderDataContext Db = new VS4TSaleOrderDataContext();
            var Seat = from c in Db.VS4TSOMBs
                       where c.TSOBUseDate.Equals(vDate) && c.TSOBStatus.Equals(0) && c.TSOBTUntCode.Equals(vValue[1]) //หาโปรแกรธรรมชาติ
                       select new
                       {
                           c.TSOBCustom1
                       };
            return Json(Seat, JsonRequestBehavior.AllowGet);
        }

        public JsonResult LoadContract(string TData)
        {
            // Only the third comma-separated part, the agency code, is used, so TData needs at
            // least three parts.
            string[] vValue = TData.Split(',');

            var Db = new VS4TSaleOrderDataContext();
            var query = from c in Db.VS4TAPs
                        join f in Db.VS4TAPContracts on c.TAPNCode equals f.TCntTAPNCode
                        where c.TAPNCode.Equals(vValue[2])
                        select new
                        { 
                           FromDate = (Convert.ToDateTime(f.TCntFromDate)).ToShortDateString(),
                           ToDate = (Convert.ToDateTime(f.TCntToDate)).ToShortDateString()
                        };

            return Json(query, JsonRequestBehavior.AllowGet);
        }


        // Action Check Seat Available 
        public ActionResult ChkSeatAva(SeatModel Seat)
        {
            // Strips each entry to its seat part, for example "A1|X,A2|Y" becomes ["A1","A2"].
            string[] Arr1 = Seat.mSeat.Split(',');
            for (int i = 0; i < Arr1.Length; i++)
            {
                string[] s = Arr1[i].Split('|');
                Arr1[i] = s[0];
            }

            VS4TSaleOrderDataContext Db = new VS4TSaleOrderDataContext();
            // Arr1.Contains is translated into an SQL IN list; the result holds the requested
            // seats already held by active lines for that date and unit, so an empty array means
            // all are free.
            var result = from c in Db.VS4TSOMBs
                         where c.TSOBUseDate.Equals(VS4Std.CTDATE(Seat.mDate)) && c.TSOBStatus.Equals(0) && c.TSOBTUntCode.Equals(Seat.mPdt) && Arr1.Contains(c.TSOBCustom1)
                         select new
                         {
                             c.TSOBCustom1
                         };
            return Json(result, JsonRequestBehavior.AllowGet);
        }


        //Action Insert Seat
        public ActionResult InsertSeat(SeatModel Seat)
        {
            String Conn = "Provider=SQLOLEDB;" + ConfigurationManager.ConnectionStrings["BRALANIAConnectionString"].ConnectionString;
            string sBkCode = "SD"; //fix code sale
            string rcaCode = "-";
            string prjCode = "-";
            string braCode = "00"; //branch 
            //Insert Table 

            string Sono = "";
            VS4TSaleOrderDataContext Db = new VS4TSaleOrderDataContext();
            //เช็คว่าตารางนี้มีการเพิ่มค่าตัวนี้รึยัง
            if (Seat.mSONo != null)
            {
                // mSONo may list several order numbers; the loop keeps the first whose order is
                // neither invoiced nor cancelled, and leaves mSONo null when none qualifies so a
                // new order is created.
                Sono = Seat.mSONo;
                string[] bArrSONO = Sono.Split(',');
                for (int i = 0; i < bArrSONO.Length; i++) //loop
                {
                     // SingleOrDefault throws if more than one order row has the same number.
                     var CheckSO = Db.VS4TSOs.Where(p => p.TSODNo == bArrSONO[i] && p.TSODInvoiceStatus.Equals(0) && p.TSODCancelStatus.Equals(0)).SingleOrDefault();
                     if (CheckSO != null)
                     {
                         Sono = bArrSONO[i];
                         Seat.mSONo = Sono;
                         break;
                     }
                     Seat.mSONo = null;
                }
            }
            if (Seat.mSONo == null)
            {
                // A fresh order number is generated from the "WSO" code, the date and the fixed
                // branch, book and project codes; existing counts are cleared so totals reflect
                // only this request.
                Sono = vs4dbl2.GetCode16("WSO", Conn, Conn, VS4Std.CTDATE(Seat.mDate), braCode, false, false, 0, false, sBkCode, "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", prjCode, "", "", false, 0);
                Seat.mCountVIP = null;
                Seat.mCountDeluxe = null;
            }
            /*---*/
            if (Seat.mCountVIP == null) { Seat.mCountVIP = "0"; }
            if (Seat.mCountDeluxe == null) { Seat.mCountDeluxe = "0"; }

            if (Seat.mCountVIPSelect == null) { Seat.mCountVIPSelect = "0"; }
            if (Seat.mCountDeluxeSelect == null) { Seat.mCountDeluxeSelect = "0"; }
            if (Seat.mCountVIPCancel == null) { Seat.mCountVIPCancel = "0"; }
            if (Seat.mCountDeluxeCancel == null) { Seat.mCountDeluxeCancel = "0"; }

            // Running totals are existing + selected - cancelled, for example VIP 4 + 2 - 1 = 5
            // and Deluxe 3 + 0 - 0 = 3, giving TLALL 8; non-numeric counts make int.Parse throw.
            int TLVIP = int.Parse(Seat.mCountVIP) + int.Parse(Seat.mCountVIPSelect) - int.Parse(Seat.mCountVIPCancel);
            int TLDeluxe = int.Parse(Seat.mCountDeluxe) + int.Parse(Seat.mCountDeluxeSelect) - int.Parse(Seat.mCountDeluxeCancel);
            int TLALL = TLVIP + TLDeluxe;
            /*---*/
            VS4TSO TSO;
            if (Seat.mSONo == null)
            {
                TSO = new VS4TSO();
                TSO.TSODNo = Sono;
                TSO.TSODTARNCode = "-";
                // Session["EmpCode"] must be set by login beforehand, otherwise ToString throws
                // NullReferenceException.
                TSO.TSODTEmpCode = Session["EmpCode"].ToString(); // variable รับค่าผูใช้ที่ Login คนใช้
                TSO.TSODTSBkCode = sBkCode;
                TSO.TSODTRCACode = rcaCode;
                TSO.TSODTPrjCode = prjCode;
                TSO.TSODType = 0;
                TSO.TSODTBraCode = braCode;
                TSO.TSODDate = VS4Std.CTDATE(Seat.mDate);
                TSO.TSODGuideText = Seat.mGuideName;
                TSO.TSODCustom2 = Seat.mTL;
                TSO.TSODCustom3 = Convert.ToString(TLVIP);
                TSO.TSODCustom4 = Convert.ToString(TLDeluxe);
                TSO.TSODCustom5 = Convert.ToString(TLALL);
                TSO.TSODNote = Seat.mRemark;
                TSO.TSODCancelStatus = 0;
                TSO.TSODInvoiceStatus = 0;
                Db.VS4TSOs.InsertOnSubmit(TSO);
                // The header is submitted before the VS4TSO2 row that refers to the same order
                // number.
                Db.SubmitChanges();

                //insert field TSO2
                VS4TSO2 TSO2 = new VS4TSO2();
                TSO2.TSO2TSODNo = Sono;
                TSO2.TSO2TAPNCode = Seat.mAP_Agency; // AP
                TSO2.TSO2GuideText = Seat.mPdt; // Program DropDownList
                Db.VS4TSO2s.InsertOnSubmit(TSO2);
                Db.SubmitChanges();
            }
            else
            {
                // If no order matches, no fields change but the seat inserts below still run under
                // Sono.
                TSO = Db.VS4TSOs.Where(p => p.TSODNo == Seat.mSONo).SingleOrDefault();
                if (TSO != null)
                {
                    TSO.TSODCustom2 = Seat.mTL;
                    TSO.TSODCustom3 = Convert.ToString(TLVIP);
                    TSO.TSODCustom4 = Convert.ToString(TLDeluxe);
                    TSO.TSODCustom5 = Convert.ToString(TLALL);
                    TSO.TSODNote = Seat.mRemark;
                    TSO.TSODGuideText = Seat.mGuideName;
                }
                Db.SubmitChanges();
            }

            //เลือก Seat
            if (Seat.mSeat != null)
            {
                string[] Arr1 = Seat.mSeat.Split(',');
                //ใช้ Linq แทน

                int ln = Db.VS4TSOMBs.Where(c => c.TSOBTSODNo.Equals(Sono)).Select(c => c.TSOBLn).ToList().DefaultIfEmpty(0).Max();

                InvoiceController IC = new InvoiceController();
                for (int i = 0; i < Arr1.Length; i++)
                {
                    ln += 1;
                    // Index 0 becomes the stored seat id (TSOBCustom1) and index 1 the POS code,
                    // POS name and price key; an entry without '|' throws.
                    string[] ArrSeat = Arr1[i].Split('|');
                    VS4TSOMB MB = new VS4TSOMB();
                    MB.TSOBTSODNo = Sono;
                    MB.TSOBLn = ln;
                    MB.TSOBUseDate = VS4Std.CTDATE(Seat.mDate);
                    MB.TSOBTPOSCode = ArrSeat[1];
                    MB.TSOBTUntCode = Seat.mPdt;
                    MB.TSOBPOSName = ArrSeat[1];
                    MB.TSOBType = 0;
                    MB.TSOBQuantity = 1;
                    MB.TSOBPerQuantity = 1;
                    MB.TSOBUnitFactor = 1;
                    MB.TSOBTaxType = 1;
                    MB.TSOBUnitCalc = 0;
                    MB.TSOBFlag1 = 1;
                    // Each seat's price comes from InvoiceController.GetPrice using the agency and
                    // the seat's code.
                    MB.TSOBPrice = Convert.ToDecimal(IC.GetPrice(Seat.mAP_Agency, ArrSeat[1]));
                    MB.TSOBCustom1 = ArrSeat[0]; //ค่าที่เก็บ seat
                    MB.TSOBStatus = 0;
                    Db.VS4TSOMBs.InsertOnSubmit(MB);
                    // Each line is submitted on its own, so a failure midway keeps the lines
                    // already saved.
                    Db.SubmitChanges();
                }
            }

            //เลือก Seat ยกเลิก
            if (Seat.mSeatCancel != null)
            {
                string[] Arr2 = Seat.mSeatCancel.Split(',');
                for (int i = 0; i < Arr2.Length; i++)
                {
                    string[] ArrSeatCancel = Arr2[i].Split('|');
                    // Cancelled seats are matched by order number and seat id among active lines
                    // and set to status 1 rather than deleted.
                    var TSOMB = Db.VS4TSOMBs.Where(p => p.TSOBTSODNo.Equals(Seat.mSONo) && p.TSOBCustom1.Equals(ArrSeatCancel[0]) && p.TSOBStatus.Equals(0)).SingleOrDefault();
                    if (TSOMB != null)
                    {
                        TSOMB.TSOBStatus = 1;
                    }
                    Db.SubmitChanges();
                }
            }
            // Callers receive only an empty JSON string; the order number is not returned.
            return Json("", JsonRequestBehavior.AllowGet);
        }



        //ยกเลิกการจอง
        public ActionResult CancelAllSeat(SeatModel Seat)
        {
            VS4TSaleOrderDataContext Db = new VS4TSaleOrderDataContext();
            // A missing header is skipped, but every line carrying that order number is still set
            // to status 1.
            var TSO = Db.VS4TSOs.Where(p => p.TSODNo == Seat.mSONo).SingleOrDefault();
            if (TSO != null)
            {
                TSO.TSODCancelStatus = 1;
            }
            Db.SubmitChanges();
            //แก้ไข Status เป็น 1
            var TSOMB = Db.VS4TSOMBs.Where(p => p.TSOBTSODNo.Equals(Seat.mSONo)).ToList();
            foreach (VS4TSOMB line in TSOMB)
            {
                line.TSOBStatus = 1;
            }
            Db.SubmitChanges();
            return Json("", JsonRequestBehavior.AllowGet);
        }

        public ContentResult GetServerTime()
        {
            // Returns server local time formatted with the current culture's short date and time
            // patterns.
            return Content(DateTime.Now.ToShortDateString() + " " + DateTime.Now.ToShortTimeString());

        }
        /// <summary>
        /// Json is called without JsonRequestBehavior.AllowGet, so MVC refuses GET requests and
        /// only POST returns data.
        /// </summary>
        public JsonResult PostExample(int count)
        {
            var result = new Result { Text = "Received and processed " + count + " successfully." };
            return Json(result);
        }

    }
}
