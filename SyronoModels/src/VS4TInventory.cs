/*
 * Holds one record keyed by the string TInvNo. It carries a mode, a book code, dates, up to four
 * reference numbers, custom text fields, project, job and organisation codes, totals, and status
 * groups for delivery, create, edit, confirm, approve, revision and cancel. It has references to a
 * VS4TInventBook, a VS4TProject and a VS4TInventoryType. Every member is a plain auto-property, so
 * no total or status is computed here, and whoever writes the record must fill these fields
 * consistently.
 */
using System;

namespace Syrono.Models
{
    public class VS4TInventory
    {
        public string TInvNo { get; set; }
        public Nullable<int> TInvMode { get; set; }
        /// <summary>
        /// TInvTIBkCode holds a code as text while VS4TInventBook holds an object, and nothing here
        /// keeps the two in step when either is assigned.
        /// </summary>
        public string TInvTIBkCode { get; set; }
        public Nullable<System.DateTime> TInvDate { get; set; }
        public Nullable<short> TInvInvoiceStatus { get; set; }
        public string TInvTARNCode { get; set; }
        public string TInvTInTAlias { get; set; }
        /// <summary>
        /// Reference numbers come in pairs with dates for 1 to 3, but TInvRefNo4 has no date and
        /// sits with TInvRefLn near the end. Each field is optional and set independently.
        /// </summary>
        public string TInvRefNo { get; set; }
        public Nullable<System.DateTime> TInvRefDate { get; set; }
        public string TInvRefNo2 { get; set; }
        public Nullable<System.DateTime> TInvRefDate2 { get; set; }
        public string TInvRefNo3 { get; set; }
        public Nullable<System.DateTime> TInvRefDate3 { get; set; }
        public string TInvCustom1 { get; set; }
        public string TInvCustom2 { get; set; }
        public string TInvCustom3 { get; set; }
        public string TInvCustom4 { get; set; }
        public string TInvCustom5 { get; set; }
        public string TInvTPrjCode { get; set; }
        public string TInvTJobNo { get; set; }
        /// <summary>
        /// Line numbers such as TInvTJbMLn and TInvTJPMLn are nullable ints, unlike the
        /// non-nullable line keys on the link rows, so null here means no line was given.
        /// </summary>
        public Nullable<int> TInvTJbMLn { get; set; }
        public string TInvTMPSNo { get; set; }
        public string TInvTJPdNo { get; set; }
        public Nullable<int> TInvTJPMLn { get; set; }
        public string TInvTSecCode { get; set; }
        public string TInvTDepCode { get; set; }
        public string TInvTDivCode { get; set; }
        /// <summary>
        /// The two branch codes are separate strings, and no rule here requires them to differ or
        /// to match.
        /// </summary>
        public string TInvTBraCode { get; set; }
        public string TInvFromTBraCode { get; set; }
        /// <summary>
        /// TInvTotal is decimal, TInvTotalRecord is int and TInvTotalQuantity is double. None of
        /// them is recomputed here, so each holds whatever was last assigned.
        /// </summary>
        public Nullable<decimal> TInvTotal { get; set; }
        public Nullable<int> TInvTotalRecord { get; set; }
        public Nullable<double> TInvTotalQuantity { get; set; }
        public string TInvRequestCode { get; set; }
        public string TInvRequestBy { get; set; }
        public string TInvDescription { get; set; }
        public Nullable<short> TInvGLMethod { get; set; }
        public string TInvTGLTNo { get; set; }
        public Nullable<short> TInvDeliveryStatus { get; set; }
        public Nullable<short> TInvSpecialFlag { get; set; }
        public Nullable<short> TInvIsCompleted { get; set; }
        public string TInvCreateCode { get; set; }
        public string TInvCreateBy { get; set; }
        public Nullable<System.DateTime> TInvCreateDate { get; set; }
        public string TInvEditCode { get; set; }
        public string TInvEditBy { get; set; }
        public Nullable<System.DateTime> TInvEditDate { get; set; }
        /// <summary>
        /// Confirm, approve and cancel each pair a short status with who and when, and setting a
        /// status leaves the matching name and date unchanged.
        /// </summary>
        public Nullable<short> TInvConfirmStatus { get; set; }
        public string TInvConfirmBy { get; set; }
        public Nullable<System.DateTime> TInvConfirmDate { get; set; }
        public Nullable<short> TInvApproveStatus { get; set; }
        public string TInvApproveBy { get; set; }
        public Nullable<System.DateTime> TInvApproveDate { get; set; }
        public string TInvApproveNote { get; set; }
        /// <summary>
        /// TInvRevision is a nullable short, so its largest value is 32767, and incrementing past
        /// that in unchecked code wraps to a negative number.
        /// </summary>
        public Nullable<short> TInvRevision { get; set; }
        public Nullable<short> TInvCancelStatus { get; set; }
        public string TInvCancelNo { get; set; }
        public string TInvCancelBy { get; set; }
        public Nullable<System.DateTime> TInvCancelDate { get; set; }
        public string TInvCancelNote { get; set; }
        public Nullable<short> TInvFlag1 { get; set; }
        public Nullable<short> TInvFlag2 { get; set; }
        public Nullable<System.DateTime> TInvFlag3 { get; set; }
        public string TInvCustomNo { get; set; }
        public Nullable<System.DateTime> TInvCustomDate { get; set; }
        /// <summary>
        /// These scrap and input totals mix decimal amounts with double quantities. Combining them
        /// in C# needs an explicit cast, because decimal and double do not convert implicitly.
        /// </summary>
        public Nullable<decimal> TInvTotalScrap { get; set; }
        public Nullable<double> TInvTotalQScrap { get; set; }
        public Nullable<double> TInvTotalQInput { get; set; }
        public Nullable<decimal> TInvTotalAInput { get; set; }
        public Nullable<int> TInvTotalRecordIn { get; set; }
        public Nullable<double> TInvTotalPCScrap { get; set; }
        public Nullable<double> TInvTotalPCQScrap { get; set; }
        public Nullable<short> TInvSourceType { get; set; }
        public string TInvRefNo4 { get; set; }
        public Nullable<int> TInvRefLn { get; set; }
        public Nullable<int> TInvTJStLn { get; set; }
    
        public virtual VS4TInventBook VS4TInventBook { get; set; }
        public virtual VS4TProject VS4TProject { get; set; }
        public virtual VS4TInventoryType VS4TInventoryType { get; set; }
    }
}
