/*
 * Holds one flat header record with the same stage layout as VS4TSwitchTime and VS4TSwitchTimeET,
 * under the TSwG prefix and with no item collection; every member reads null until set.
 */
namespace Syrono.Models
{
    using System;
    
    public class VS4TSwitchTimeGp
    {
        /// <summary>
        /// Neither this class nor VS4TSwitchTimeGpMB holds a reference to the other. TSWMTSWGNo
        /// differs from TSwGNo only in property-name casing, and comparing their values with == is
        /// case-sensitive.
        /// </summary>
        public string TSwGNo { get; set; }
        public Nullable<System.DateTime> TSwGDate { get; set; }
        public string TSwGRefNo { get; set; }
        public Nullable<System.DateTime> TSwGRefDate { get; set; }
        public string TSwGTBraCode { get; set; }
        public string TSwGTDivCode { get; set; }
        public string TSwGTDepCode { get; set; }
        public string TSwGTSecCode { get; set; }
        public string TSwGDescription { get; set; }
        public string TSwGCreateCode { get; set; }
        public string TSwGCreateBy { get; set; }
        public Nullable<System.DateTime> TSwGCreateDate { get; set; }
        public Nullable<System.DateTime> TSwGEditDate { get; set; }
        public string TSwGEditCode { get; set; }
        public string TSwGEditBy { get; set; }
        public Nullable<short> TSwGConfirmStatus { get; set; }
        public string TSwGConfirmBy { get; set; }
        public Nullable<System.DateTime> TSwGConfirmDate { get; set; }
        public Nullable<short> TSwGApproveStatus { get; set; }
        public string TSwGApproveBy { get; set; }
        public Nullable<System.DateTime> TSwGApproveDate { get; set; }
        public string TSwGApproveNote { get; set; }
        public Nullable<short> TSwGRevision { get; set; }
        /// <summary>
        /// TSwGCancelStatus, TSwGCancelNo and the other cancel fields are set independently, and
        /// nothing here requires one when another is present.
        /// </summary>
        public Nullable<short> TSwGCancelStatus { get; set; }
        public string TSwGCancelBy { get; set; }
        public string TSwGCancelNo { get; set; }
        public Nullable<System.DateTime> TSwGCancelDate { get; set; }
        public string TSwGCancelNote { get; set; }
        public Nullable<short> TSwGFlag1 { get; set; }
        public Nullable<short> TSwGFlag2 { get; set; }
        public Nullable<System.DateTime> TSwGFlag3 { get; set; }
    }
}
