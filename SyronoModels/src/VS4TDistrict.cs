/*
 * Holds one VS4TDistrict with names, a postal code and a VS4TAR2 collection, which the constructor
 * starts empty.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public partial class VS4TDistrict
    {
        public VS4TDistrict()
        {
            // Starting empty keeps VS4TAR2 non-null on a new instance. TSPvPostalCode is a string,
            // so a code such as 01000 keeps its leading zero.
            this.VS4TAR2 = new HashSet<VS4TAR2>();
        }

        public string TSPVCode { get; set; }
        public string TSPvName { get; set; }
        public string TSPvName2 { get; set; }
        public string TSPvTPrvCode { get; set; }
        public string TSPvPostalCode { get; set; }
        public Nullable<short> TSPvFlag1 { get; set; }
        public Nullable<short> TSPvFlag2 { get; set; }
        public Nullable<System.DateTime> TSPvFlag3 { get; set; }
        public virtual ICollection<VS4TAR2> VS4TAR2 { get; set; }
    }
}
