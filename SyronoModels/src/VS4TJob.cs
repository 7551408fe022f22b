/*
 * Holds the header values of one job, plus references to a VS4TJobBook and a VS4TProject and a
 * collection of VS4TJobMB items. The class stores its totals as plain values and computes none of
 * them from the items, so code that changes an item must update the matching job total itself. The
 * constructor gives the item collection an empty HashSet, so an object built with new can take
 * items right away.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public class VS4TJob
    {
        public VS4TJob()
        {
            // VS4TJobMB does not override Equals or GetHashCode, so this set compares by
            // reference. Adding the same object twice keeps one entry, while two separate objects
            // with equal TJbMTJobNo and TJbMLn both stay.
            this.VS4TJobMB = new HashSet<VS4TJobMB>();
        }

        /// <summary>
        /// TJobNo and TJobCode are plain strings, and nothing in this class checks them for null,
        /// empty or duplicate values.
        /// </summary>
        public string TJobNo { get; set; }
        public string TJobCode { get; set; }
        public string TJobTJBkCode { get; set; }
        public Nullable<short> TJobType { get; set; }
        public Nullable<System.DateTime> TJobDate { get; set; }
        public string TJobRefNo { get; set; }
        public Nullable<System.DateTime> TJobRefDate { get; set; }
        public Nullable<int> TJobRefLn { get; set; }
        public string TJobRefNo2 { get; set; }
        public Nullable<System.DateTime> TJobRefDate2 { get; set; }
        public string TJOBOriginalNo { get; set; }
        public string TJobTARNCode { get; set; }
        public string TJobCustomerName { get; set; }
        public string TJobTPrjCode { get; set; }
        public string TJobTSecCode { get; set; }
        public string TJobTDepCode { get; set; }
        public string TJobTDivCode { get; set; }
        public string TJobTBraCode { get; set; }
        /// <summary>
        /// TJobFinishDate and TJobFinishTime are separate nullable DateTime values; nothing in the
        /// class combines them or keeps them consistent.
        /// </summary>
        public Nullable<System.DateTime> TJobFinishDate { get; set; }
        public Nullable<System.DateTime> TJobFinishTime { get; set; }
        public string TJobDescription { get; set; }
        public Nullable<short> TJobSetMode { get; set; }
        public Nullable<double> TJobTotalRequest { get; set; }
        public Nullable<double> TJobTotalRequest2 { get; set; }
        public Nullable<double> TJobTotalRequest3 { get; set; }
        public Nullable<double> TJobTotalArrear { get; set; }
        public Nullable<double> TJobTotalArrear2 { get; set; }
        public Nullable<double> TJobTotalArrear3 { get; set; }
        /// <summary>
        /// These three finish figures are floats, while the finish quantities below are doubles.
        /// Copying a double into them needs a cast and can drop digits past about seven.
        /// </summary>
        public Nullable<float> TJobTotalFinishPCB { get; set; }
        public Nullable<float> TJobTotalFinishPCO { get; set; }
        public Nullable<float> TJobTotalFinishPC { get; set; }
        public Nullable<double> TJobTotalFinishQT { get; set; }
        public Nullable<double> TJobTotalFinishQT2 { get; set; }
        public Nullable<double> TJobTotalFinishQT3 { get; set; }
        public Nullable<double> TJobTotalLoss { get; set; }
        public Nullable<double> TJobTotalLoss2 { get; set; }
        public Nullable<double> TJobTotalLoss3 { get; set; }
        /// <summary>
        /// The cost totals are decimals, unlike the double quantities, so mixing the two in one
        /// expression needs an explicit conversion.
        /// </summary>
        public Nullable<decimal> TJobStandardTotal { get; set; }
        public Nullable<decimal> TJobActualTotal { get; set; }
        public Nullable<System.DateTime> TJobActualLastDate { get; set; }
        public Nullable<decimal> TJobEstimateTotal { get; set; }
        public string TJobCustomText1 { get; set; }
        public string TJobCustomText2 { get; set; }
        public Nullable<double> TJobCustomValue1 { get; set; }
        public Nullable<double> TJobCustomValue2 { get; set; }
        public string TJobRequestCode { get; set; }
        public string TJobRequestBy { get; set; }
        /// <summary>
        /// Each status, its user name and its date are set independently; the class does not fill
        /// in the date or the name when a status changes.
        /// </summary>
        public Nullable<short> TJobCloseStatus { get; set; }
        public string TJobCloseBy { get; set; }
        public Nullable<System.DateTime> TJobCloseDate { get; set; }
        public string TJobCloseNote { get; set; }
        public string TJobCreateCode { get; set; }
        public string TJobCreateBy { get; set; }
        public Nullable<System.DateTime> TJobCreateDate { get; set; }
        public string TJobEditCode { get; set; }
        public string TJobEditBy { get; set; }
        public Nullable<System.DateTime> TJobEditDate { get; set; }
        public Nullable<short> TJobConfirmStatus { get; set; }
        public string TJobConfirmBy { get; set; }
        public Nullable<System.DateTime> TJobConfirmDate { get; set; }
        public Nullable<short> TJobApproveStatus { get; set; }
        public string TJobApproveBy { get; set; }
        public Nullable<System.DateTime> TJobApproveDate { get; set; }
        public string TJobApproveNote { get; set; }
        public Nullable<short> TJobRevision { get; set; }
        public Nullable<short> TJobCancelStatus { get; set; }
        public string TJobCancelNo { get; set; }
        public string TJobCancelBy { get; set; }
        public Nullable<System.DateTime> TJobCancelDate { get; set; }
        public string TJobCancelNote { get; set; }
        public Nullable<short> TJobFlag1 { get; set; }
        public Nullable<short> TJobFlag2 { get; set; }
        public Nullable<System.DateTime> TJobFlag3 { get; set; }
        public string TJobTInvNo { get; set; }

        /// <summary>
        /// Setting this reference does not set TJobTJBkCode, nor does it add the job to the book's
        /// VS4TJob collection; each side is assigned on its own.
        /// </summary>
        public virtual VS4TJobBook VS4TJobBook { get; set; }
        public virtual ICollection<VS4TJobMB> VS4TJobMB { get; set; }
        public virtual VS4TProject VS4TProject { get; set; }
    }
}
