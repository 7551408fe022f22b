/*
 * Holds an alias, a name and flags, and owns the collection of VS4TSystem records that each point
 * back to a group.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public class VS4TSystemGroup
    {
        /// <summary>
        /// Starting with an empty HashSet lets callers add members at once without a null check.
        /// VS4TSystem does not override Equals, so duplicates are detected by reference only.
        /// </summary>
        public VS4TSystemGroup()
        {
            this.VS4TSystem = new HashSet<VS4TSystem>();
        }
    
        public string TSyGAlias { get; set; }
        public string TSyGName { get; set; }
        public Nullable<short> TSyGFlag1 { get; set; }
        public Nullable<short> TSyGFlag2 { get; set; }
        public Nullable<System.DateTime> TSyGFlag3 { get; set; }
    
        public virtual ICollection<VS4TSystem> VS4TSystem { get; set; }
    }
}
