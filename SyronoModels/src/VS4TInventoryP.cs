/*
 * A header row is led by the string TInvNo, with a date and mode, up to three reference number and
 * date pairs, custom fields, and project, job and organisation codes. It also holds running totals
 * and create, edit, confirm, approve and cancel groups, each pairing a by-string with a date, plus
 * a status where present. Every other value-type member is nullable, so a header can exist with
 * any of these unset.
 */
namespace Syrono.Models
{
    using System;
    
    public class VS4TInventoryP
    {
        public string TInvNo { get; set; }
        public Nullable<int> TInvMode { get; set; }
        public string TInvTIBkCode { get; set; }
        public Nullable<System.DateTime> TInvDate { get; set; }
        public Nullable<short> TInvInvoiceStatus { get; set; }
        public string TInvTARNCode { get; set; }
        public string TInvTInTAlias { get; set; }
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
        public string TInvCustomNo { get; set; }
        public Nullable<System.DateTime> TInvCustomDate { get; set; }
        public string TInvTPrjCode { get; set; }
        public string TInvTJobNo { get; set; }
        public Nullable<int> TInvTJbMLn { get; set; }
        public string TInvTMPSNo { get; set; }
        public string TInvTJPdNo { get; set; }
        public Nullable<int> TInvTJPMLn { get; set; }
        public string TInvTSecCode { get; set; }
        public string TInvTDepCode { get; set; }
        public string TInvTDivCode { get; set; }
        public string TInvTBraCode { get; set; }
        public string TInvFromTBraCode { get; set; }
        /// <summary>
        /// Totals mix types: TInvTotal, TInvTotalScrap and TInvTotalAInput are decimals, the
        /// quantity totals are doubles and the record counts are int?, so adding across them needs
        /// explicit casts between decimal and double.
        /// </summary>
        public Nullable<decimal> TInvTotal { get; set; }
        /// <summary>
        /// Applying ++ to a null count leaves it null, so a count that should grow from zero must
        /// first be set to 0; from 0, one ++ gives 1.
        /// </summary>
        public Nullable<int> TInvTotalRecord { get; set; }
        public Nullable<double> TInvTotalQuantity { get; set; }
        public Nullable<decimal> TInvTotalScrap { get; set; }
        public Nullable<double> TInvTotalQScrap { get; set; }
        public Nullable<double> TInvTotalPCScrap { get; set; }
        public Nullable<double> TInvTotalPCQScrap { get; set; }
        public Nullable<int> TInvTotalRecordIn { get; set; }
        public Nullable<double> TInvTotalQInput { get; set; }
        public Nullable<decimal> TInvTotalAInput { get; set; }
        public string TInvRequestCode { get; set; }
        public string TInvRequestBy { get; set; }
        public string TInvDescription { get; set; }
        public Nullable<short> TInvGLMethod { get; set; }
        public string TInvTGLTNo { get; set; }
        public Nullable<short> TInvDeliveryStatus { get; set; }
        public Nullable<short> TInvSpecialFlag { get; set; }
        public Nullable<short> TInvIsCompleted { get; set; }
        public string TInvCreateBy { get; set; }
        public Nullable<System.DateTime> TInvCreateDate { get; set; }
        public string TInvEditCode { get; set; }
        public string TInvEditBy { get; set; }
        public Nullable<System.DateTime> TInvEditDate { get; set; }
        /// <summary>
        /// Confirm, approve and cancel each keep status, by and date as separate nullable members,
        /// and nothing in this class sets the date or the name when the status changes.
        /// </summary>
        public Nullable<short> TInvConfirmStatus { get; set; }
        public string TInvConfirmBy { get; set; }
        public Nullable<System.DateTime> TInvConfirmDate { get; set; }
        public Nullable<short> TInvApproveStatus { get; set; }
        public string TInvApproveBy { get; set; }
        public Nullable<System.DateTime> TInvApproveDate { get; set; }
        public string TInvApproveNote { get; set; }
        public Nullable<short> TInvRevision { get; set; }
        public Nullable<short> TInvCancelStatus { get; set; }
        public string TInvCancelBy { get; set; }
        public Nullable<System.DateTime> TInvCancelDate { get; set; }
        public string TInvCancelNote { get; set; }
        public Nullable<short> TInvFlag1 { get; set; }
        public Nullable<short> TInvFlag2 { get; set; }
        public Nullable<System.DateTime> TInvFlag3 { get; set; }
        /// <summary>
        /// TInvSourceType is a nullable short like the status fields, and TInvTJStLn is a nullable
        /// int like TInvTJbMLn and TInvTJPMLn.
        /// </summary>
        public Nullable<short> TInvSourceType { get; set; }
        public Nullable<int> TInvTJStLn { get; set; }
    }
}
