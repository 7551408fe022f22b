/*
 * Plain data holder for a line record keyed by TCmBTComNo and TCmBLn, with headcounts, sale
 * amounts and commission amounts of the same kinds as VS4TComDoc under TCmB names. Nothing here
 * links a line to a VS4TComDoc object or sums lines into its totals. Matching TCmBTComNo to TComNo
 * and rolling lines up are left to the code that uses these classes.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TComDocMB
    {
        public string TCmBTComNo { get; set; }
        /// <summary>
        /// TCmBLn is a plain int, so two new lines both carry 0 until numbered. Keeping line
        /// numbers distinct within one TCmBTComNo is not enforced here.
        /// </summary>
        public int TCmBLn { get; set; }
        public Nullable<short> TCmBShopID { get; set; }
        public Nullable<short> TCmBShopType { get; set; }
        public string TCmBTARNCode { get; set; }
        public string TCmBCustomerName { get; set; }
        public Nullable<System.DateTime> TCmBDate { get; set; }
        public string TCmBParkNo { get; set; }
        public Nullable<short> TCmBSaveFrom { get; set; }
        public string TCmBTPDLCode { get; set; }
        public string TCmBTPSeCode { get; set; }
        public string TCmBTPs2Code { get; set; }
        public string TCmBTPdtCode { get; set; }
        public Nullable<short> TCmBTotalPAX { get; set; }
        public Nullable<short> TCmBTourLeader { get; set; }
        public Nullable<short> TCmBTotalMale { get; set; }
        public Nullable<short> TCmBTotalFemale { get; set; }
        public Nullable<short> TCmBTotalChild { get; set; }
        public Nullable<short> TCmBTotalQVehicle { get; set; }
        public Nullable<decimal> TCmBTotalSale { get; set; }
        public Nullable<decimal> TCmBTotalPremium { get; set; }
        public Nullable<decimal> TCmBTotalDiscount { get; set; }
        public Nullable<decimal> TCmBFlightFee { get; set; }
        public Nullable<decimal> TCmBTotalDriver { get; set; }
        public Nullable<decimal> TCmBTotalGPark { get; set; }
        public Nullable<decimal> TCmBComBase { get; set; }
        public Nullable<decimal> TCmBComBaseCom { get; set; }
        public Nullable<decimal> TCmBComBaseEmp { get; set; }
        public Nullable<decimal> TCmBComBaseCus { get; set; }
        public Nullable<decimal> TCmBComBaseSale { get; set; }
        public Nullable<decimal> TCmBComCOM { get; set; }
        public Nullable<decimal> TCmBComKB { get; set; }
        public Nullable<decimal> TCmBComGD { get; set; }
        public Nullable<decimal> TCmBComTG { get; set; }
        public Nullable<decimal> TCmBComTour { get; set; }
        public Nullable<decimal> TCmBComGuide { get; set; }
        public Nullable<decimal> TCmBComEmp { get; set; }
        public Nullable<decimal> TCmBComSaleman { get; set; }
        public Nullable<decimal> TCmBComCustomer { get; set; }
        public Nullable<decimal> TCmBComTL { get; set; }
        /// <summary>
        /// As on the header, the rate is a string and the commission is Nullable&lt;decimal&gt;, so
        /// deriving one from the other needs both parsing and null handling.
        /// </summary>
        public string TCmBCommissionRate { get; set; }
        public Nullable<decimal> TCmBCommission { get; set; }
        public string TCmBLicenseNoList { get; set; }
        public string TCmBDescription { get; set; }
        public Nullable<short> TCmBFlag1 { get; set; }
        public Nullable<short> TCmBFlag2 { get; set; }
        public Nullable<System.DateTime> TCmBFlag3 { get; set; }
        public string TCmBTNalCode { get; set; }
        public string TCmBTCnMTCntNo { get; set; }
        /// <summary>
        /// This is a plain int, whereas the similarly named TCIBTCnMLn on VS4TComInputMB is
        /// Nullable&lt;int&gt;. Copying from that class needs a default such as
        /// GetValueOrDefault(), which turns null into 0.
        /// </summary>
        public int TCmBTCnMLn { get; set; }
    }
}
