/*
 * Names one group by alias and holds its VS4TInventoryInit entries in a collection that the
 * constructor creates.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public class VS4TInventoryInitG
    {
        public VS4TInventoryInitG()
        {
            // Starts empty so that Add works at once. The HashSet compares entries by reference
            // here, so two separate entries with equal values are both kept.
            this.VS4TInventoryInit = new HashSet<VS4TInventoryInit>();
        }
    
        public string TInGAlias { get; set; }
        public string TInGName { get; set; }
        public Nullable<short> TInGFlag1 { get; set; }
        public Nullable<short> TInGFlag2 { get; set; }
        public Nullable<System.DateTime> TInGFlag3 { get; set; }
    
        public virtual ICollection<VS4TInventoryInit> VS4TInventoryInit { get; set; }
    }
}
