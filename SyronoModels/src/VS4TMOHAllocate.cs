/*
 * Holds one record as plain auto-properties of string, nullable short, nullable decimal and
 * nullable date-time types, with no constructor, logic or navigation properties. Every property
 * starts out null until a caller sets it, so zero, empty text and "not set" stay distinct. The
 * class has no references to other model types, so any link to related records, such as the
 * VS4TMOHAllocateMB rows, depends on code elsewhere that reads or matches these string values.
 */
using System;

namespace Syrono.Models
{
    public class VS4TMOHAllocate
    {
        public string TMOHNo { get; set; }
        public Nullable<System.DateTime> TMOHDate { get; set; }
        /// <summary>
        /// Mode, type and status values here are nullable shorts, so an unset value reads as null
        /// rather than 0, and callers must check HasValue before comparing.
        /// </summary>
        public Nullable<short> TMOHMode { get; set; }
        public string TMOHRefNo { get; set; }
        public Nullable<System.DateTime> TMOHRefDate { get; set; }
        public string TMOHTBraCode { get; set; }
        public string TMOHTPrjCode { get; set; }
        public string TMOHTOExCode { get; set; }
        public Nullable<short> TMOHAllocateType { get; set; }
        /// <summary>
        /// Decimal keeps amounts in base ten, so adding 0.1 and 0.2 gives exactly 0.3. A null
        /// amount is not the same as 0.
        /// </summary>
        public Nullable<decimal> TMOHAmount { get; set; }
        public Nullable<short> TMOHType { get; set; }
        public string TMOHNote { get; set; }
        public string TMOHCreateCode { get; set; }
        public string TMOHCreateBy { get; set; }
        public Nullable<System.DateTime> TMOHCreateDate { get; set; }
        public string TMOHEditCode { get; set; }
        public string TMOHEditBy { get; set; }
        public Nullable<System.DateTime> TMOHEditDate { get; set; }
        public Nullable<short> TMOHConfirmStatus { get; set; }
        public string TMOHConfirmBy { get; set; }
        public Nullable<System.DateTime> TMOHConfirmDate { get; set; }
        public Nullable<short> TMOHApproveStatus { get; set; }
        public string TMOHApproveBy { get; set; }
        public Nullable<System.DateTime> TMOHApproveDate { get; set; }
        public string TMOHApproveNote { get; set; }
        public Nullable<short> TMOHRevision { get; set; }
        public Nullable<short> TMOHCancelStatus { get; set; }
        public string TMOHCancelNo { get; set; }
        public string TMOHCancelBy { get; set; }
        public Nullable<System.DateTime> TMOHCancelDate { get; set; }
        public string TMOHCancelNote { get; set; }
        public Nullable<short> TMOHFlag1 { get; set; }
        public Nullable<short> TMOHFlag2 { get; set; }
        /// <summary>
        /// This third flag is a nullable date-time, while the two flags above are shorts.
        /// </summary>
        public Nullable<System.DateTime> TMOHFlag3 { get; set; }
    }
}
