/*
 * Stores a group code, names and flags, and the VS4TMemberGroupMB objects linked to it. With
 * VS4TMember, this forms a many-to-many link in which each VS4TMemberGroupMB points to one member
 * and one group.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public partial class VS4TMemberGroup
    {
        public VS4TMemberGroup()
        {
            this.VS4TMemberGroupMB = new HashSet<VS4TMemberGroupMB>();
        }
    
        public string TMbGCode { get; set; }
        public string TMbGName { get; set; }
        public string TMbGName2 { get; set; }
        public Nullable<short> TMbGFlag1 { get; set; }
        public Nullable<short> TMbGFlag2 { get; set; }
        public Nullable<System.DateTime> TMbGFlag3 { get; set; }
    
        public virtual ICollection<VS4TMemberGroupMB> VS4TMemberGroupMB { get; set; }
    }
}
