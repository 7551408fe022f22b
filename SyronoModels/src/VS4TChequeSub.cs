/*
 * Mirrors the layout of VS4TChequeRec with TCHS-prefixed fields. The constructor seeds
 * VS4TChequeSub2IV, VS4TChequeSub2PV and VS4TDepositChqSub as empty HashSets, and the two link
 * classes point back through a VS4TChequeSub property. Fields follow the cheque through on-hand,
 * deposit, pass and back who-and-when pairs, then the approve and cancel groups. No method here
 * changes TCHSChqStatus or fills those pairs.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public partial class VS4TChequeSub
    {
        public VS4TChequeSub()
        {
            // Empty sets, not null, so rows can be added right after construction; the public
            // setters can still replace them.
            this.VS4TChequeSub2IV = new HashSet<VS4TChequeSub2IV>();
            this.VS4TChequeSub2PV = new HashSet<VS4TChequeSub2PV>();
            this.VS4TDepositChqSub = new HashSet<VS4TDepositChqSub>();
        }
    
        public string TCHSNo { get; set; }
        public string TCHSTBnkCode { get; set; }
        public string TCHSTCBBNo { get; set; }
        /// <summary>
        /// TCHSTPVPTAPVNo and the nullable int TCHSTPVPLn repeat the name pair TS2PTPVPTAPVNo and
        /// TS2PTPVPLn of VS4TChequeSub2PV, where the int is non-nullable.
        /// </summary>
        public string TCHSTPVPTAPVNo { get; set; }
        public Nullable<int> TCHSTPVPLn { get; set; }
        public string TCHSTPrjCode { get; set; }
        public Nullable<System.DateTime> TCHSChqDate { get; set; }
        public string TCHSTCurCode { get; set; }
        public Nullable<decimal> TCHSTotal { get; set; }
        /// <summary>
        /// TCHSCurRate is float, while TCHRCurRate on VS4TChequeRec is decimal, so shared rate code
        /// needs a cast, and float cannot hold every decimal rate exactly.
        /// </summary>
        public Nullable<float> TCHSCurRate { get; set; }
        public Nullable<decimal> TCHSTotalRate { get; set; }
        public Nullable<decimal> TCHSAvailable { get; set; }
        /// <summary>
        /// TCHSAvailable and TCHSPayment hold whatever was assigned; nothing here recomputes them
        /// from TCHSTotal.
        /// </summary>
        public Nullable<decimal> TCHSPayment { get; set; }
        public Nullable<short> TCHSDepositCount { get; set; }
        public string TCHSTAPNCode { get; set; }
        public string TCHSPayTo { get; set; }
        public string TCHSPayFor { get; set; }
        public Nullable<System.DateTime> TCHSPayChqDate { get; set; }
        public Nullable<System.DateTime> TCHSCashDate { get; set; }
        public string TCHSDescription { get; set; }
        public string TCHSDescription2 { get; set; }
        /// <summary>
        /// A nullable short, unlike the int TCHRChqStatus on VS4TChequeRec.
        /// </summary>
        public Nullable<short> TCHSChqStatus { get; set; }
        public string TCHSChqRef { get; set; }
        public string TCHSTGLTNo { get; set; }
        public string TCHSChqOnHandBy { get; set; }
        public Nullable<System.DateTime> TCHSChqOnHandDate { get; set; }
        public string TCHSChqDepBy { get; set; }
        public Nullable<System.DateTime> TCHSChqDepDate { get; set; }
        public string TCHSChqPassBy { get; set; }
        public Nullable<System.DateTime> TCHSChqPassDate { get; set; }
        public string TCHSChqBackBy { get; set; }
        public Nullable<System.DateTime> TCHSChqBackDate { get; set; }
        public string TCHSCreateCode { get; set; }
        public Nullable<System.DateTime> TCHSCreateDate { get; set; }
        public string TCHSEditCode { get; set; }
        public Nullable<System.DateTime> TCHSEditDate { get; set; }
        public Nullable<short> TCHSApproveStatus { get; set; }
        public string TCHSApproveBy { get; set; }
        public Nullable<System.DateTime> TCHSApproveDate { get; set; }
        public string TCHSApproveNote { get; set; }
        public Nullable<short> TCHSCancelStatus { get; set; }
        public string TCHSCancelNo { get; set; }
        public string TCHSCancelBy { get; set; }
        public Nullable<System.DateTime> TCHSCancelDate { get; set; }
        public string TCHSCancelNote { get; set; }
        public Nullable<short> TCHSFlag1 { get; set; }
        public Nullable<short> TCHSFlag2 { get; set; }
        public Nullable<System.DateTime> TCHSFlag3 { get; set; }
        public Nullable<short> TCHSType { get; set; }
        public string TCHSPassTGLTNo { get; set; }
    
        public virtual ICollection<VS4TChequeSub2IV> VS4TChequeSub2IV { get; set; }
        public virtual ICollection<VS4TChequeSub2PV> VS4TChequeSub2PV { get; set; }
        public virtual ICollection<VS4TDepositChqSub> VS4TDepositChqSub { get; set; }
    }
}
