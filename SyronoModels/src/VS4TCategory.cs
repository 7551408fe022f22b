/*
 * Holds a category record with a code, two names, a description, icon and image strings and the
 * flag trio. Its constructor seeds VS4TCategoryMB as an empty set, and each VS4TCategoryMB joins
 * this category to one VS4TPOS.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public partial class VS4TCategory
    {
        public VS4TCategory()
        {
            this.VS4TCategoryMB = new HashSet<VS4TCategoryMB>();
        }
    
        public string TCatCode { get; set; }
        public string TCatName { get; set; }
        public string TCatName2 { get; set; }
        public string TCatDescription { get; set; }
        public string TCatIcon1 { get; set; }
        public string TCatImage1 { get; set; }
        public Nullable<short> TCatFlag1 { get; set; }
        public Nullable<short> TCatFlag2 { get; set; }
        public Nullable<System.DateTime> TCatFlag3 { get; set; }
    
        public virtual ICollection<VS4TCategoryMB> VS4TCategoryMB { get; set; }
    }
}
