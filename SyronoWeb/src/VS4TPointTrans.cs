/*
 * Maps one row of VS4TPointTrans with one auto-property per column. Every value-type column is
 * nullable, so a caller must check HasValue before reading Value on any date, type, status, flag
 * or point total.
 */
namespace Syrono.Web
{
    using System;
    
    /// <summary>
    /// Entity of ERPEntities over the table VS4TPointTrans (Database/Schema.sql), one property a column.
    /// </summary>
    public partial class VS4TPointTrans
    {
        /// <summary>
        /// The number is a string, so it compares as text: "A10" sorts before "A9".
        /// </summary>
        public string TPTrNo { get; set; }
        public string TPTrTPBkCode { get; set; }
        public Nullable<System.DateTime> TPTrDate { get; set; }
        public Nullable<short> TPTrType { get; set; }
        public string TPTrTARNCode { get; set; }
        public string TPTrTPntCode { get; set; }
        public string TPTrToTARNCode { get; set; }
        public string TPTrRefNo { get; set; }
        public Nullable<System.DateTime> TPTrRefDate { get; set; }
        public string TPTrDescription { get; set; }
        /// <summary>
        /// Points are a nullable double, so sums are binary floating point rather than the decimal
        /// used for money amounts.
        /// </summary>
        public Nullable<double> TPTrTotalPoint { get; set; }
        public string TPTrTBraCode { get; set; }
        public string TPTrCreateCode { get; set; }
        public string TPTrCreateBy { get; set; }
        /// <summary>
        /// Create, edit, approve and cancel each keep their own nullable date, so a row that was
        /// never approved holds null in TPTrApproveDate.
        /// </summary>
        public Nullable<System.DateTime> TPTrCreateDate { get; set; }
        public string TPTrEditCode { get; set; }
        public string TPTrEditBy { get; set; }
        public Nullable<System.DateTime> TPTrEditDate { get; set; }
        public Nullable<short> TPTrApproveStatus { get; set; }
        public string TPTrApproveBy { get; set; }
        public Nullable<System.DateTime> TPTrApproveDate { get; set; }
        public Nullable<short> TPTrCancelStatus { get; set; }
        public string TPTrCancelBy { get; set; }
        public Nullable<System.DateTime> TPTrCancelDate { get; set; }
        public string TPTrCancelNote { get; set; }
        public Nullable<short> TPTrFlag1 { get; set; }
        public Nullable<short> TPTrFlag2 { get; set; }
        /// <summary>
        /// Flag3 is a date and time, while Flag1 and Flag2 are shorts.
        /// </summary>
        public Nullable<System.DateTime> TPTrFlag3 { get; set; }
    }
}
