/*
 * Holds one document header as plain auto-properties together with a collection of
 * VS4TAssetTransMB lines. Each line has a VS4TAssetTrans reference back to a header, so the two
 * classes form the two ends of a one-to-many link. Nothing in either class sets the reverse
 * reference when a line is added here. The header also stores destination codes and a location in
 * the To fields, plus the same Create, Edit, Confirm, Approve and Cancel groups used in the other
 * classes.
 */
namespace Syrono.Models
{
    using System;
    using System.Collections.Generic;
    
    public partial class VS4TAssetTrans
    {
        public VS4TAssetTrans()
        {
            // Starting with an empty HashSet lets a newly built header take lines through Add at
            // once. A HashSet keeps only one entry for lines it judges equal.
            this.VS4TAssetTransMB = new HashSet<VS4TAssetTransMB>();
        }
    
        public string TATfNo { get; set; }
        public Nullable<System.DateTime> TATfDate { get; set; }
        /// <summary>
        /// TATfDate and TATfTransferDate are separate DateTime? values, so code needing a date must
        /// choose one and handle null for each.
        /// </summary>
        public Nullable<System.DateTime> TATfTransferDate { get; set; }
        public string TATfRefNo { get; set; }
        public string TATfRefNo2 { get; set; }
        public string TATfDescription { get; set; }
        public string TATfDescription2 { get; set; }
        /// <summary>
        /// TATfTATTAlias is a plain string, not a navigation property. Nothing here loads or checks
        /// a VS4TAssetTransType for it.
        /// </summary>
        public string TATfTATTAlias { get; set; }
        public string TATfToTBraCode { get; set; }
        public string TATfToTDivCode { get; set; }
        public string TATfToTDepCode { get; set; }
        public string TATfToTSecCode { get; set; }
        public string TATfToLocation { get; set; }
        public string TATfRequestCode { get; set; }
        public string TATfRequestBy { get; set; }
        public string TATfTGLTNo { get; set; }
        public string TATfCreateCode { get; set; }
        public string TATfCreateBy { get; set; }
        public Nullable<System.DateTime> TATfCreateDate { get; set; }
        public string TATfEditCode { get; set; }
        public string TATfEditBy { get; set; }
        public Nullable<System.DateTime> TATfEditDate { get; set; }
        public Nullable<short> TATfConfirmStatus { get; set; }
        public string TATfConfirmBy { get; set; }
        public Nullable<System.DateTime> TATfConfirmDate { get; set; }
        public Nullable<short> TATfApproveStatus { get; set; }
        public string TATfApproveBy { get; set; }
        public Nullable<System.DateTime> TATfApproveDate { get; set; }
        public string TATfApproveNote { get; set; }
        public Nullable<short> TATfRevision { get; set; }
        public Nullable<short> TATfCancelStatus { get; set; }
        public string TATfCancelNo { get; set; }
        public string TATfCancelBy { get; set; }
        public Nullable<System.DateTime> TATfCancelDate { get; set; }
        public string TATfCancelNote { get; set; }
        public Nullable<short> TATfFlag1 { get; set; }
        public Nullable<short> TATfFlag2 { get; set; }
        public Nullable<System.DateTime> TATfFlag3 { get; set; }
        public string TATfTBraCode { get; set; }
        public string TATfTPrjCode { get; set; }
    
        public virtual ICollection<VS4TAssetTransMB> VS4TAssetTransMB { get; set; }
    }
}
