/*
 * Holds one record's settings as plain auto-properties plus a collection of VS4TAsset objects. The
 * constructor sets that collection to an empty HashSet, so a new instance can take Add calls at
 * once.
 */
namespace Syrono.Models
{
    using System;
    using System.Collections.Generic;
    
    public partial class VS4TAssetType
    {
        public VS4TAssetType()
        {
            this.VS4TAsset = new HashSet<VS4TAsset>();
        }
    
        public string TAsTCode { get; set; }
        public string TAstName { get; set; }
        public string TAstName2 { get; set; }
        public Nullable<short> TAstMode { get; set; }
        public Nullable<short> TAstCalcDepreciate { get; set; }
        /// <summary>
        /// TAstAge is float? and TAstFlag2 is int?, while the same-named fields on VS4TAssetSection
        /// and the Flag2 properties of the other classes here are short?.
        /// </summary>
        public Nullable<float> TAstAge { get; set; }
        public string TAstTUntCode { get; set; }
        public string TAstTACCCode { get; set; }
        public string TAstDocCode { get; set; }
        public Nullable<int> TAstSort { get; set; }
        public Nullable<short> TAstFlag1 { get; set; }
        public Nullable<int> TAstFlag2 { get; set; }
        public Nullable<System.DateTime> TAstFlag3 { get; set; }
        public Nullable<decimal> TAstMaxDepreciate { get; set; }
    
        public virtual ICollection<VS4TAsset> VS4TAsset { get; set; }
    }
}
