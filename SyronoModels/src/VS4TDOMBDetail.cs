/*
 * Holds per-line detail as settable properties with no logic: quantities sent, picked and loaded,
 * the same Set/Done pairs as VS4TDOMB, and check and completion values. No code here links it to a
 * VS4TDOMB object.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TDOMBDetail
    {
        public string TDMDTIoMTIvoNo { get; set; }
        public int TDMDTIoMLn { get; set; }
        /// <summary>
        /// The sent, picked and loaded quantities are stored separately, and nothing requires
        /// loaded to stay at or below picked or sent.
        /// </summary>
        public Nullable<double> TDMDQuantitySend { get; set; }
        public Nullable<double> TDMDSetPlan { get; set; }
        public Nullable<double> TDMDDonePlan { get; set; }
        public Nullable<double> TDMDSetDoc { get; set; }
        public Nullable<double> TDMDDoneDoc { get; set; }
        public Nullable<double> TDMDSetStock { get; set; }
        public Nullable<double> TDMDDoneStock { get; set; }
        public Nullable<double> TDMDSetLogistic { get; set; }
        public Nullable<double> TDMDDoneLogistic { get; set; }
        public Nullable<double> TDMDDoneLog1 { get; set; }
        public Nullable<double> TDMDDoneLog2 { get; set; }
        public Nullable<double> TDMDDoneLog3 { get; set; }
        public Nullable<double> TDMDDoneLog4 { get; set; }
        public Nullable<double> TDMDDoneLog5 { get; set; }
        public string TDMDErrorNote { get; set; }
        public Nullable<System.DateTime> TDMDNewDueDate { get; set; }
        public string TDMDCheckCode { get; set; }
        public string TDMDCheckBy { get; set; }
        public Nullable<System.DateTime> TDMDCheckDate { get; set; }
        public Nullable<short> TDMDFlag1 { get; set; }
        public Nullable<short> TDMDFlag2 { get; set; }
        public Nullable<System.DateTime> TDMDFlag3 { get; set; }
        public Nullable<short> TDMDDeliveryStatus { get; set; }
        public Nullable<double> TDMDQuantityPick { get; set; }
        public Nullable<double> TDMDQuantityLoad { get; set; }
        /// <summary>
        /// TDMDCompleteDate is not filled in when TDMDDeliveryStatus changes; it holds only what a
        /// caller writes.
        /// </summary>
        public Nullable<System.DateTime> TDMDCompleteDate { get; set; }
    }
}
