/*
 * Holds one record as a flat set of auto-implemented get/set properties with no behaviour of its
 * own. Every date and short value is nullable and no property refers to another class, so a new
 * instance starts with every field null.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TEmpOT
    {
        public string TEOTNo { get; set; }
        public Nullable<System.DateTime> TEOTDate { get; set; }
        public string TEOTRefNo { get; set; }
        public string TEOTTBraCode { get; set; }
        public string TEOTTDivCode { get; set; }
        public string TEOTTDepCode { get; set; }
        public string TEOTTSecCode { get; set; }
        public string TEOTDescription { get; set; }
        public string TEOTCreateCode { get; set; }
        public string TEOTCreateBy { get; set; }
        public Nullable<System.DateTime> TEOTCreateDate { get; set; }
        public Nullable<System.DateTime> TEOTEditDate { get; set; }
        public string TEOTEditCode { get; set; }
        public string TEOTEditBy { get; set; }
        /// <summary>
        /// The status fields are short?, so a test such as TEOTConfirmStatus == 1 gives false
        /// rather than an error when the value is null. Use GetValueOrDefault() where null should
        /// count as 0.
        /// </summary>
        public Nullable<short> TEOTConfirmStatus { get; set; }
        public string TEOTConfirmBy { get; set; }
        public Nullable<System.DateTime> TEOTConfirmDate { get; set; }
        public Nullable<short> TEOTApproveStatus { get; set; }
        public string TEOTApproveBy { get; set; }
        public Nullable<System.DateTime> TEOTApproveDate { get; set; }
        public string TEOTApproveNote { get; set; }
        public Nullable<short> TEOTRevision { get; set; }
        public Nullable<short> TEOTCancelStatus { get; set; }
        public string TEOTCancelBy { get; set; }
        public string TEOTCancelNo { get; set; }
        public Nullable<System.DateTime> TEOTCancelDate { get; set; }
        public string TEOTCancelNote { get; set; }
        public Nullable<short> TEOTFlag1 { get; set; }
        public Nullable<short> TEOTFlag2 { get; set; }
        public Nullable<System.DateTime> TEOTFlag3 { get; set; }
    }
}
