/*
 * Holds one record of plain auto-properties with no behavior or navigation references. It has
 * string codes, nullable dates, a double? duration, and Confirm, Approve and Cancel groups like
 * those on VS4TAssetPM, while Create has only By and Date.
 */
namespace Syrono.Models
{
    using System;
    
    public partial class VS4TAssetQueue
    {
        public string TAsQNo { get; set; }
        public Nullable<System.DateTime> TAsQDate { get; set; }
        public string TAsQRefNo { get; set; }
        public Nullable<System.DateTime> TAsQRefDate { get; set; }
        public string TAsQTAsACode { get; set; }
        public string TAsQTPrjCode { get; set; }
        public string TAsQTBraCode { get; set; }
        public string TAsQTDivCode { get; set; }
        public string TAsQTDepCode { get; set; }
        public string TAsQTSecCode { get; set; }
        public string TAsQTEmpCode { get; set; }
        /// <summary>
        /// TAsQEmpName is stored beside TAsQTEmpCode and nothing here derives one from the other,
        /// so they can disagree if only one is updated.
        /// </summary>
        public string TAsQEmpName { get; set; }
        /// <summary>
        /// TAsQReserveDate is DateTime?, and comparing two records with &lt; or &gt; gives false
        /// whenever either date is null. Sorting or overlap checks therefore have to place null
        /// values explicitly.
        /// </summary>
        public Nullable<System.DateTime> TAsQReserveDate { get; set; }
        /// <summary>
        /// TAsQDoration is a double? with no unit recorded in this class. Adding it to a DateTime
        /// needs a choice such as AddHours or AddMinutes, and a HasValue check comes first.
        /// </summary>
        public Nullable<double> TAsQDoration { get; set; }
        public string TAsQDescription { get; set; }
        public string TAsQCreateBy { get; set; }
        public Nullable<System.DateTime> TAsQCreateDate { get; set; }
        public string TAsQEditCode { get; set; }
        public string TAsQEditBy { get; set; }
        public Nullable<System.DateTime> TAsQEditDate { get; set; }
        public Nullable<short> TAsQConfirmStatus { get; set; }
        public string TAsQConfirmBy { get; set; }
        public Nullable<System.DateTime> TAsQConfirmDate { get; set; }
        public Nullable<short> TAsQApproveStatus { get; set; }
        public string TAsQApproveBy { get; set; }
        public Nullable<System.DateTime> TAsQApproveDate { get; set; }
        public string TAsQApproveNote { get; set; }
        public Nullable<short> TAsQRevision { get; set; }
        public Nullable<short> TAsQCancelStatus { get; set; }
        public string TAsQCancelBy { get; set; }
        public Nullable<System.DateTime> TAsQCancelDate { get; set; }
        public string TAsQCancelNote { get; set; }
        public Nullable<short> TAsQFlag1 { get; set; }
        public Nullable<short> TAsQFlag2 { get; set; }
        public Nullable<System.DateTime> TAsQFlag3 { get; set; }
    }
}
