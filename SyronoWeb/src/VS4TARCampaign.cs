/*
 * Entity class for one VS4TARCampaign row: its columns as properties and collections of the VS4TSO
 * and VS4TQuotation entities linked to it.
 */
namespace Syrono.Web
{
    using System;
    using System.Collections.Generic;
    
    public class VS4TARCampaign
    {
        public VS4TARCampaign()
        {
            // Both collections start as empty HashSets so related items can be added at once;
            // HashSet compares by reference unless the entities override Equals, so the same
            // object added twice is kept once.
            this.VS4TSO = new HashSet<VS4TSO>();
            this.VS4TQuotation = new HashSet<VS4TQuotation>();
        }
    
        public string TRCACode { get; set; }
        public Nullable<short> TRCAMode { get; set; }
        public string TRCAName { get; set; }
        public string TRCAName2 { get; set; }
        public string TRCANote { get; set; }
        public Nullable<System.DateTime> TRCAStartDate { get; set; }
        public Nullable<System.DateTime> TRCAEndDate { get; set; }
        public Nullable<System.DateTime> TRCAEditDate { get; set; }
        public string TRCATEmpCode { get; set; }
        /// <summary>
        /// Money fields are nullable decimals, so null means no amount rather than zero.
        /// </summary>
        public Nullable<decimal> TRCABudget { get; set; }
        public Nullable<decimal> TRCASaleOnEvent { get; set; }
        public Nullable<decimal> TRCAAfterSale { get; set; }
        /// <summary>
        /// TRCATotalSale is a string, unlike the decimal sale amounts around it, so arithmetic on
        /// it needs parsing first.
        /// </summary>
        public string TRCATotalSale { get; set; }
        public Nullable<decimal> TRCAProfit { get; set; }
        public Nullable<decimal> TRCACost { get; set; }
        public Nullable<decimal> TRCANetProfit { get; set; }
        public Nullable<short> TRCASOAuto { get; set; }
        public Nullable<short> TRCAStatus { get; set; }
        public string TRCAImage1 { get; set; }
        public string TRCAImage2 { get; set; }
        public string TRCAImage3 { get; set; }
        public string TRCAImage4 { get; set; }
        public string TRCAImage5 { get; set; }
        public string TRCAImage6 { get; set; }
        public string TRCAImage7 { get; set; }
        public string TRCAImage8 { get; set; }
        public Nullable<short> TRCAFlag1 { get; set; }
        public Nullable<short> TRCAFlag2 { get; set; }
        /// <summary>
        /// TRCAFlag3 is a nullable DateTime while the other two flags are shorts.
        /// </summary>
        public Nullable<System.DateTime> TRCAFlag3 { get; set; }
        public string TRCATARNCode { get; set; }
    
        public virtual ICollection<VS4TSO> VS4TSO { get; set; }
        public virtual ICollection<VS4TQuotation> VS4TQuotation { get; set; }
    }
}
