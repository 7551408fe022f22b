/*
 * Plain holder for a code, names, a description and flags, plus a VS4TARMedia collection. The
 * constructor starts that collection as an empty HashSet, so adding to a new instance needs no
 * null check.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public partial class VS4TMedia
    {
        public VS4TMedia()
        {
            this.VS4TARMedia = new HashSet<VS4TARMedia>();
        }
    
        public string TMedCode { get; set; }
        public string TMedName { get; set; }
        public string TMedName2 { get; set; }
        public Nullable<short> TMedFlag1 { get; set; }
        public Nullable<short> TMedFlag2 { get; set; }
        public Nullable<System.DateTime> TMedFlag3 { get; set; }
        public string TMedDescription { get; set; }
    
        public virtual ICollection<VS4TARMedia> VS4TARMedia { get; set; }
    }
}
