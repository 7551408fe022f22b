/*
 * Entity class for one VS4TAR row, holding its columns as properties plus collections of related
 * VS4TPoint, VS4TSO and VS4TQuotation entities. Entity Framework fills the properties when reading
 * and writes them back on save; the constructor gives each collection an empty set so related
 * items can be added before anything is loaded.
 */
namespace Syrono.Web
{
    using System;
    using System.Collections.Generic;
    
    public class VS4TAR
    {
        public VS4TAR()
        {
            // Starting with empty sets lets code call Add right after new VS4TAR(); the public
            // setters still allow assigning null, after which Add throws a NullReferenceException.
            this.VS4TPoint = new HashSet<VS4TPoint>();
            this.VS4TSO = new HashSet<VS4TSO>();
            this.VS4TQuotation = new HashSet<VS4TQuotation>();
        }
    
        /// <summary>
        /// String properties stay null until set or loaded, so a missing value reads as null rather
        /// than as an empty string.
        /// </summary>
        public string TARNCode { get; set; }
        public string TARNTCmpCode { get; set; }
        public string TARNTARTCode { get; set; }
        public string TARNIntro { get; set; }
        public string TARNName { get; set; }
        public string TARNName2 { get; set; }
        public string TARNIntroName { get; set; }
        /// <summary>
        /// Nullable&lt;short&gt; properties carry null for an absent value; reading .Value on one
        /// that has none throws InvalidOperationException, so use HasValue or GetValueOrDefault,
        /// which returns 0.
        /// </summary>
        public Nullable<short> TARNType { get; set; }
        public string TARNOwnerName { get; set; }
        public string TARNDocCode { get; set; }
        public string TARNContactName { get; set; }
        public string TARNTaxNo { get; set; }
        public string TARNAccountCode { get; set; }
        public string TARNTARGCode { get; set; }
        public string TARNAddressBill { get; set; }
        public string TARNAddressDeliver { get; set; }
        public string TARNAddress { get; set; }
        public string TARNAddress2 { get; set; }
        public string TARNSubProvince { get; set; }
        public string TARNCity { get; set; }
        public string TARNPostalCode { get; set; }
        public string TARNStaCode { get; set; }
        public string TARNTCouCode { get; set; }
        public string TARNWebsite { get; set; }
        public string TARNEmail { get; set; }
        public string TARNPhone { get; set; }
        public string TARNFax { get; set; }
        public string TARNMobile { get; set; }
        public string TARNImage1 { get; set; }
        /// <summary>
        /// The credit amounts are decimal and keep exact base-ten values; TARNDiscountPC below is a
        /// float and TARNSpecialTaxRate a double, which are binary and can round, for example 0.1f
        /// is stored as about 0.100000001.
        /// </summary>
        public Nullable<decimal> TARNCreditLimit { get; set; }
        public Nullable<decimal> TARNCreditUseBal { get; set; }
        public Nullable<decimal> TARNCreditUse { get; set; }
        public Nullable<decimal> TARNCreditBalance { get; set; }
        public Nullable<decimal> TARNCreditAvaiBal { get; set; }
        public Nullable<int> TARNTotalOrderBal { get; set; }
        public Nullable<short> TARNPriceChannel { get; set; }
        public Nullable<float> TARNDiscountPC { get; set; }
        public Nullable<short> TARNDiscountDay { get; set; }
        public Nullable<short> TARNCreditDay { get; set; }
        public string TARNLimitTCurCode { get; set; }
        public Nullable<double> TARNSpecialTaxRate { get; set; }
        public string TARNPaymentNote { get; set; }
        public string TARNStatementNote { get; set; }
        public string TARNDeliveryNote { get; set; }
        public string TARNMapFile { get; set; }
        public Nullable<int> TARNTimeToOrder { get; set; }
        /// <summary>
        /// Dates are Nullable&lt;DateTime&gt;; null stands for no date stored, which is distinct
        /// from DateTime.MinValue.
        /// </summary>
        public Nullable<System.DateTime> TARNLastDueDate { get; set; }
        public Nullable<System.DateTime> TARNFirstOrderDate { get; set; }
        public Nullable<System.DateTime> TARNLastOrderDate { get; set; }
        public string TARNTARSAlias { get; set; }
        public string TARNTBsTCode { get; set; }
        public string TARNTSAeCode { get; set; }
        public Nullable<short> TARNNeedBill { get; set; }
        public Nullable<short> TARNBillDay1 { get; set; }
        public Nullable<short> TARNBillDay2 { get; set; }
        public Nullable<short> TARNBillDay3 { get; set; }
        public Nullable<short> TARNBillDay4 { get; set; }
        public Nullable<short> TARNBillMove { get; set; }
        public Nullable<short> TARNBillAdjust { get; set; }
        public string TARNNote { get; set; }
        public string TARNCreateCode { get; set; }
        public Nullable<System.DateTime> TARNCreateDate { get; set; }
        public string TARNEditCode { get; set; }
        public Nullable<System.DateTime> TARNEditDate { get; set; }
        public string TARNTextSort { get; set; }
        public Nullable<short> TARNFlag1 { get; set; }
        public Nullable<short> TARNFlag2 { get; set; }
        /// <summary>
        /// Unlike TARNFlag1 and TARNFlag2, which are short, TARNFlag3 holds a nullable DateTime.
        /// </summary>
        public Nullable<System.DateTime> TARNFlag3 { get; set; }
        /// <summary>
        /// TARNDiscount is a string, separate from the numeric TARNDiscountPC, and is not parsed or
        /// checked here.
        /// </summary>
        public string TARNDiscount { get; set; }
        public string TARNAddressBill2 { get; set; }
        public string TARNTBraCode { get; set; }
        public Nullable<short> TARNChequeDay { get; set; }
        public Nullable<short> TARNChequeAddMonth { get; set; }
        public Nullable<System.DateTime> TARNRegisterDate { get; set; }
        public Nullable<short> TARNMode { get; set; }
        public string TARNIECNo { get; set; }
        public string TARNCardNo { get; set; }
        public string TARNLineId { get; set; }
        public string TARNIECCode { get; set; }
        public string TARNMakerCode { get; set; }
        public string TARNTRG2Code { get; set; }
        public string TARNVirtualAccNo { get; set; }
    
        /// <summary>
        /// Virtual navigation collections let Entity Framework proxies load related rows on first
        /// access when lazy loading is enabled; such access after the context is disposed throws.
        /// </summary>
        public virtual ICollection<VS4TPoint> VS4TPoint { get; set; }
        public virtual ICollection<VS4TSO> VS4TSO { get; set; }
        public virtual ICollection<VS4TQuotation> VS4TQuotation { get; set; }
    }
}
