/*
 * Models one cheque record and three sets that hang off it. The constructor seeds
 * VS4TChequeRec2IV, VS4TChequeRec2RV and VS4TDepositChq as empty HashSets, and each 2IV and 2RV
 * row points back through a VS4TChequeRec property. Most fields follow the cheque through
 * who-and-when pairs for on hand, deposit, pass and back, then the approve and cancel groups. No
 * code here moves the cheque between these states or sets TCHRChqStatus, so callers must keep the
 * pairs and the status in step.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public partial class VS4TChequeRec
    {
        public VS4TChequeRec()
        {
            // All three collections start empty, so Count is 0 and Add works at once; the setters
            // can still replace them.
            this.VS4TChequeRec2IV = new HashSet<VS4TChequeRec2IV>();
            this.VS4TChequeRec2RV = new HashSet<VS4TChequeRec2RV>();
            this.VS4TDepositChq = new HashSet<VS4TDepositChq>();
        }
    
        public string TCHRNo { get; set; }
        public string TCHRTBnkCode { get; set; }
        public string TCHRTCBBNo { get; set; }
        /// <summary>
        /// TCHRTRVRTRVHNo and the nullable int TCHRTRVRLn reuse the names of TR2RTRVRTRVHNo and
        /// TR2RTRVRLn in VS4TChequeRec2RV, where the int is non-nullable, so copying across needs a
        /// null check.
        /// </summary>
        public string TCHRTRVRTRVHNo { get; set; }
        public Nullable<int> TCHRTRVRLn { get; set; }
        public string TCHRTPrjCode { get; set; }
        public Nullable<System.DateTime> TCHRChqDate { get; set; }
        public Nullable<decimal> TCHRTotal { get; set; }
        public string TCHRTCurCode { get; set; }
        /// <summary>
        /// TCHRCurRate is decimal here, while VS4TChequeSub keeps its rate as float.
        /// </summary>
        public Nullable<decimal> TCHRCurRate { get; set; }
        public Nullable<decimal> TCHRTotalRate { get; set; }
        /// <summary>
        /// TCHRTotal, TCHRAvailable and TCHRPayment are independent stored values; nothing here
        /// recomputes one when another changes.
        /// </summary>
        public Nullable<decimal> TCHRAvailable { get; set; }
        public Nullable<decimal> TCHRPayment { get; set; }
        public Nullable<short> TCHRDepositCount { get; set; }
        public string TCHRTARNCode { get; set; }
        public Nullable<System.DateTime> TCHRPayChqDate { get; set; }
        public Nullable<System.DateTime> TCHRCashDate { get; set; }
        /// <summary>
        /// TCHRChqStatus is a nullable int, while VS4TChequeSub uses a nullable short for
        /// TCHSChqStatus, so code shared between the two needs a conversion.
        /// </summary>
        public Nullable<int> TCHRChqStatus { get; set; }
        public string TCHRChqRef { get; set; }
        public string TCHRBankBranch { get; set; }
        public string TCHRTGLTNo { get; set; }
        public string TCHRDescription { get; set; }
        public string TCHRChqOnHandBy { get; set; }
        public Nullable<System.DateTime> TCHRChqOnHandDate { get; set; }
        public string TCHRChqDepBy { get; set; }
        public Nullable<System.DateTime> TCHRChqDepDate { get; set; }
        public string TCHRChqPassBy { get; set; }
        public Nullable<System.DateTime> TCHRChqPassDate { get; set; }
        public string TCHRChqBackBy { get; set; }
        public Nullable<System.DateTime> TCHRChqBackDate { get; set; }
        public string TCHRChqBackNote { get; set; }
        public string TCHRCreateCode { get; set; }
        public Nullable<System.DateTime> TCHRCreateDate { get; set; }
        public string TCHREditCode { get; set; }
        public Nullable<System.DateTime> TCHREditDate { get; set; }
        public Nullable<short> TCHRApproveStatus { get; set; }
        public string TCHRApproveBy { get; set; }
        public Nullable<System.DateTime> TCHRApproveDate { get; set; }
        public string TCHRApproveNote { get; set; }
        public Nullable<short> TCHRConfidential { get; set; }
        public Nullable<short> TCHRCancelStatus { get; set; }
        public string TCHRCancelNo { get; set; }
        public string TCHRCancelBy { get; set; }
        public Nullable<System.DateTime> TCHRCancelDate { get; set; }
        public string TCHRCancelNote { get; set; }
        public Nullable<short> TCHRFlag1 { get; set; }
        public Nullable<short> TCHRFlag2 { get; set; }
        public Nullable<System.DateTime> TCHRFlag3 { get; set; }
        public Nullable<short> TCHRType { get; set; }
        public Nullable<decimal> TCHRFee { get; set; }
        public string TCHRPayTo { get; set; }
        public string TCHRChqDepTBnkCode { get; set; }
        public Nullable<System.DateTime> TCHRFirstPayDate { get; set; }
        public Nullable<System.DateTime> TCHRLastPayDate { get; set; }
        public Nullable<short> TCHRAccountType { get; set; }
        public string TCHRAccountName { get; set; }
        public string TCHRAccountNo { get; set; }
        public string TCHRPassTGLTNo { get; set; }
    
        public virtual ICollection<VS4TChequeRec2IV> VS4TChequeRec2IV { get; set; }
        public virtual ICollection<VS4TChequeRec2RV> VS4TChequeRec2RV { get; set; }
        public virtual ICollection<VS4TDepositChq> VS4TDepositChq { get; set; }
    }
}
