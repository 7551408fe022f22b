/*
 * Holds one record of scalar values as plain auto-properties, with no navigation references,
 * validation or other behavior. Every value-type member is Nullable, so any field can hold null,
 * and readers must check HasValue or use ?? before doing arithmetic. The fields form a header
 * block, two Ref/RefDate pairs, a set of scheduling values, and groups of Create, Edit, Confirm,
 * Approve and Cancel fields. Each of those groups ends in By and Date, and some also have a Code,
 * Status, No or Note field.
 */
namespace Syrono.Models
{
    using System;
    
    public partial class VS4TAssetPM
    {
        public string TAFPNo { get; set; }
        public string TAFPPMName { get; set; }
        /// <summary>
        /// Lifted comparisons on DateTime? return false when either side is null, so TAFPDate &lt;
        /// cutoff is false for a record with no date rather than true.
        /// </summary>
        public Nullable<System.DateTime> TAFPDate { get; set; }
        public string TAFPTPrjCode { get; set; }
        public string TAFPTBraCode { get; set; }
        public string TAFPTDivCode { get; set; }
        public string TAFPTDepCode { get; set; }
        public string TAFPTSecCode { get; set; }
        public string TAFPTEmpCode { get; set; }
        public string TAFPRefNo { get; set; }
        public Nullable<System.DateTime> TAFPRefDate { get; set; }
        public string TAFPRefNo2 { get; set; }
        public Nullable<System.DateTime> TAFPRefDate2 { get; set; }
        public Nullable<System.DateTime> TAFPStartDate { get; set; }
        public Nullable<System.DateTime> TAFPTime { get; set; }
        /// <summary>
        /// TAFPHour, TAFPManHours and TAFPDay are short?, and C# lifts short addition to int?. With
        /// 3 and 5, TAFPHour + TAFPManHours gives an int? of 8, which needs a cast before it can be
        /// stored back; if either value is null, the sum is null.
        /// </summary>
        public Nullable<short> TAFPHour { get; set; }
        public Nullable<short> TAFPManHours { get; set; }
        public Nullable<short> TAFPDay { get; set; }
        public Nullable<int> TAFPFrequency { get; set; }
        public string TAFPUnit { get; set; }
        public Nullable<int> TAFPUnitStatus { get; set; }
        public string TAFPCondition { get; set; }
        public string TAFPCustom1 { get; set; }
        public string TAFPCustom2 { get; set; }
        public string TAFPCustom3 { get; set; }
        public string TAFPDescription { get; set; }
        public Nullable<short> TAFPStopEngine { get; set; }
        public Nullable<short> TAFPStopPlant { get; set; }
        public Nullable<short> TAFPStatus { get; set; }
        public string TAFPSourceNo { get; set; }
        public Nullable<System.DateTime> TAFPSourceDate { get; set; }
        public Nullable<System.DateTime> TAFPFinishDate { get; set; }
        public string TAFPCreateCode { get; set; }
        public string TAFPCreateBy { get; set; }
        public Nullable<System.DateTime> TAFPCreateDate { get; set; }
        public string TAFPEditCode { get; set; }
        public string TAFPEditBy { get; set; }
        public Nullable<System.DateTime> TAFPEditDate { get; set; }
        public Nullable<short> TAFPConfirmStatus { get; set; }
        public string TAFPConfirmBy { get; set; }
        public Nullable<System.DateTime> TAFPConfirmDate { get; set; }
        public Nullable<short> TAFPApproveStatus { get; set; }
        public string TAFPApproveBy { get; set; }
        public Nullable<System.DateTime> TAFPApproveDate { get; set; }
        public string TAFPApproveNote { get; set; }
        public Nullable<short> TAFPRevision { get; set; }
        public Nullable<short> TAFPCancelStatus { get; set; }
        public string TAFPCancelNo { get; set; }
        public string TAFPCancelBy { get; set; }
        public Nullable<System.DateTime> TAFPCancelDate { get; set; }
        public string TAFPCancelNote { get; set; }
        /// <summary>
        /// Flag1 and Flag2 are short? and Flag3 is DateTime?. The same trio appears on the other
        /// classes in this namespace, except that VS4TAssetType uses int? for its second flag.
        /// </summary>
        public Nullable<short> TAFPFlag1 { get; set; }
        public Nullable<short> TAFPFlag2 { get; set; }
        public Nullable<System.DateTime> TAFPFlag3 { get; set; }
    }
}
