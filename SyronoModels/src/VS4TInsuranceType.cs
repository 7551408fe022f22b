/*
 * Holds a coded type with two names and a set of the VS4TInsurance records grouped under it.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public class VS4TInsuranceType
    {
        /// <summary>
        /// The set starts empty, and each record's own type reference and code must be set
        /// separately.
        /// </summary>
        public VS4TInsuranceType()
        {
            this.VS4TInsurance = new HashSet<VS4TInsurance>();
        }
    
        public string TIsTCode { get; set; }
        public string TIsTName { get; set; }
        public string TIsTName2 { get; set; }
        public Nullable<short> TIsTFlag1 { get; set; }
        public Nullable<short> TIsTFlag2 { get; set; }
        public Nullable<System.DateTime> TIsTFlag3 { get; set; }
    
        public virtual ICollection<VS4TInsurance> VS4TInsurance { get; set; }
    }
}
