/*
 * Holds one header record and owns the VS4TTeasuryTransMB detail rows that point back to it. The
 * header keeps dates, references, from and to codes, totals, and the same create, edit, confirm,
 * approve and cancel fields as the other documents. It has no logic: totals are stored as given
 * and are never summed from the detail rows. The detail rows carry the header's number in
 * TTTMTTeTNo, but nothing here keeps that string matched to TTeTNo.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public class VS4TTeasuryTrans
    {
        /// <summary>
        /// An empty HashSet lets detail rows be added at once. Because VS4TTeasuryTransMB does not
        /// override Equals, two rows with the same values are still kept as two.
        /// </summary>
        public VS4TTeasuryTrans()
        {
            this.VS4TTeasuryTransMB = new HashSet<VS4TTeasuryTransMB>();
        }
    
        public string TTeTNo { get; set; }
        public Nullable<short> TTeTType { get; set; }
        public Nullable<System.DateTime> TTeTDate { get; set; }
        public string TTeTSaveFrom { get; set; }
        public string TTeTTBraCode { get; set; }
        public string TTeTTPrjCode { get; set; }
        public Nullable<System.DateTime> TTeTTransferDate { get; set; }
        public string TTeTRefNo { get; set; }
        public Nullable<System.DateTime> TTeTRefDate { get; set; }
        public string TTeTRefNo2 { get; set; }
        public Nullable<System.DateTime> TTeTRefDate2 { get; set; }
        public string TTeTDescription { get; set; }
        public string TTeTFromTCBBNo { get; set; }
        public string TTeTToTCBBNo { get; set; }
        public string TTeTToTBraCode { get; set; }
        /// <summary>
        /// TTeTTotal is double while the other totals are decimal, so combining them needs an
        /// explicit cast. NetTotal is not computed from Total, AdjustTotal and Fee here.
        /// </summary>
        public Nullable<double> TTeTTotal { get; set; }
        public Nullable<decimal> TTeTAdjustTotal { get; set; }
        public Nullable<decimal> TTeTFee { get; set; }
        public Nullable<decimal> TTeTNetTotal { get; set; }
        public string TTeTTGLTNo { get; set; }
        public string TTeTReceiveBy { get; set; }
        public Nullable<System.DateTime> TTeTReceiveDate { get; set; }
        public string TTeTCreateCode { get; set; }
        public string TTeTCreateBy { get; set; }
        public Nullable<System.DateTime> TTeTCreateDate { get; set; }
        public string TTeTEditCode { get; set; }
        public string TTeTEditBy { get; set; }
        public Nullable<System.DateTime> TTeTEditDate { get; set; }
        /// <summary>
        /// Status values are nullable shorts set freely, and no transition order is enforced.
        /// </summary>
        public Nullable<short> TTeTConfirmStatus { get; set; }
        public string TTeTConfirmBy { get; set; }
        public Nullable<System.DateTime> TTeTConfirmDate { get; set; }
        public Nullable<short> TTeTApproveStatus { get; set; }
        public string TTeTApproveBy { get; set; }
        public Nullable<System.DateTime> TTeTApproveDate { get; set; }
        public string TTeTApproveNote { get; set; }
        public Nullable<short> TTeTRevision { get; set; }
        public Nullable<short> TTeTCancelStatus { get; set; }
        public string TTeTCancelNo { get; set; }
        public string TTeTCancelBy { get; set; }
        public Nullable<System.DateTime> TTeTCancelDate { get; set; }
        public string TTeTCancelNote { get; set; }
        public Nullable<short> TTeTFlag1 { get; set; }
        public Nullable<short> TTeTFlag2 { get; set; }
        public Nullable<System.DateTime> TTeTFlag3 { get; set; }
        public Nullable<short> TTeTMode { get; set; }
    
        /// <summary>
        /// This is virtual and can be replaced by a setter, so the instance made in the constructor
        /// is not guaranteed to stay.
        /// </summary>
        public virtual ICollection<VS4TTeasuryTransMB> VS4TTeasuryTransMB { get; set; }
    }
}
