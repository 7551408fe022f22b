/*
 * Stores one group's text and flag values and the set of VS4TKBase objects that point to it. The
 * constructor fills that set with an empty HashSet, so a new group never starts with a null
 * collection.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public partial class VS4TKBaseGroup
    {
        public VS4TKBaseGroup()
        {
            this.VS4TKBase = new HashSet<VS4TKBase>();
        }
    
        public string TKBGCode { get; set; }
        public string TKBGName { get; set; }
        public string TKBGName2 { get; set; }
        public string TKBGKeyWord { get; set; }
        public Nullable<short> TKBGFlag1 { get; set; }
        public Nullable<short> TKBGFlag2 { get; set; }
        public Nullable<System.DateTime> TKBGFlag3 { get; set; }
    
        public virtual ICollection<VS4TKBase> VS4TKBase { get; set; }
    }
}
