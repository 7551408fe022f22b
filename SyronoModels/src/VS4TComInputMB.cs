/*
 * Plain data holder for a line record keyed by TCmINo-style TCIBTCmINo and TCIBLn, carrying
 * headcounts, sale totals, two commission bases, a string rate and a commission amount. It mirrors
 * VS4TComDocMB closely but not exactly: it adds TCIBComBasePOS, TCIBTAPNCode and a guide name,
 * lacks the per-role commission amounts, and its TCIBTCnMLn is Nullable<int> where the other uses
 * int.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TComInputMB
    {
        public string TCIBTCmINo { get; set; }
        public int TCIBLn { get; set; }
        public Nullable<System.DateTime> TCIBDate { get; set; }
        public Nullable<short> TCIBShopID { get; set; }
        public string TCIBParkNo { get; set; }
        public Nullable<short> TCIBShopType { get; set; }
        public Nullable<short> TCIBSaveFrom { get; set; }
        public string TCIBTPDLCode { get; set; }
        public string TCIBTPSeCode { get; set; }
        public string TCIBTPs2Code { get; set; }
        public string TCIBTPdtCode { get; set; }
        public string TCIBTNalCode { get; set; }
        /// <summary>
        /// Adding these Nullable&lt;short&gt; counts yields int?, so a headcount total above 32767
        /// needs an int or wider destination.
        /// </summary>
        public Nullable<short> TCIBTotalPAX { get; set; }
        public Nullable<short> TCIBTourLeader { get; set; }
        public Nullable<short> TCIBTotalMale { get; set; }
        public Nullable<short> TCIBTotalFemale { get; set; }
        public Nullable<short> TCIBTotalChild { get; set; }
        public Nullable<short> TCIBTotalQVehicle { get; set; }
        public Nullable<decimal> TCIBTotalSale { get; set; }
        public Nullable<decimal> TCIBTotalPremium { get; set; }
        public Nullable<decimal> TCIBTotalDiscount { get; set; }
        public Nullable<decimal> TCIBTotalDriver { get; set; }
        public Nullable<decimal> TCIBTotalGPark { get; set; }
        public Nullable<decimal> TCIBFlightFee { get; set; }
        public Nullable<decimal> TCIBComBase { get; set; }
        public Nullable<decimal> TCIBComBasePOS { get; set; }
        public string TCIBCommissionRate { get; set; }
        public Nullable<decimal> TCIBCommission { get; set; }
        public string TCIBLicenseNoList { get; set; }
        public string TCIBDescription { get; set; }
        public Nullable<short> TCIBFlag1 { get; set; }
        public Nullable<short> TCIBFlag2 { get; set; }
        public Nullable<System.DateTime> TCIBFlag3 { get; set; }
        public string TCIBTAPNCode { get; set; }
        public string TCIBGuideName { get; set; }
        public string TCIBTCnMTCntNo { get; set; }
        /// <summary>
        /// Being nullable, this reference can be absent, unlike TCIBLn, which is a plain int and
        /// reads 0 when unset.
        /// </summary>
        public Nullable<int> TCIBTCnMLn { get; set; }
    }
}
