/*
 * Holds one record's settings as plain auto-properties plus a collection of VS4TAsset objects. The
 * constructor fills that collection with an empty HashSet, so callers can Add to a new instance
 * without a null check.
 */
namespace Syrono.Models
{
    using System;
    using System.Collections.Generic;
    
    public partial class VS4TAssetSection
    {
        public VS4TAssetSection()
        {
            // The public setter can still replace the set, even with null, so an instance received
            // from elsewhere is not guaranteed a non-null collection.
            this.VS4TAsset = new HashSet<VS4TAsset>();
        }
    
        public string TAseCode { get; set; }
        public string TAseName { get; set; }
        public string TAseName2 { get; set; }
        public string TAseTAsTCode { get; set; }
        public Nullable<short> TAseAge { get; set; }
        public Nullable<short> TAseSort { get; set; }
        public Nullable<short> TAseMode { get; set; }
        public Nullable<short> TAseCalcDepreciate { get; set; }
        public string TAseDocCode { get; set; }
        public string TAseTACCCode { get; set; }
        public string TAseDebitCode { get; set; }
        public string TAseCreditCode { get; set; }
        public Nullable<short> TAseFlag1 { get; set; }
        public Nullable<short> TAseFlag2 { get; set; }
        public Nullable<System.DateTime> TAseFlag3 { get; set; }
        public string TAseCustomName1 { get; set; }
        public string TAseCustomName2 { get; set; }
        public string TAseCustomName3 { get; set; }
        public string TAseCustomName4 { get; set; }
        public string TAseCustomName5 { get; set; }
        /// <summary>
        /// TAseMaxDepreciate is decimal? while TAseAge is short?. Combining them promotes the short
        /// to decimal, and the result is null if either one is null.
        /// </summary>
        public Nullable<decimal> TAseMaxDepreciate { get; set; }
    
        public virtual ICollection<VS4TAsset> VS4TAsset { get; set; }
    }
}
