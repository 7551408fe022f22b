/*
 * Holds a VS4TSystemGroup record keyed by an alias string, with a name, flags and the set of
 * VS4TSystem records in the group.
 */
namespace Syrono.Web
{
    using System;
    using System.Collections.Generic;
    
    public partial class VS4TSystemGroup
    {
        public VS4TSystemGroup()
        {
            // Starts empty, so members can be added right after construction without a null check.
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
