/*
 * Stores a code, an alias string, names, start and end dates and flags, plus VS4TMemberGroupMB
 * objects in a collection the constructor creates empty. Nothing checks that TMbrEndDate falls
 * after TMbrStartDate, or that either is set.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public partial class VS4TMember
    {
        public VS4TMember()
        {
            this.VS4TMemberGroupMB = new HashSet<VS4TMemberGroupMB>();
        }
    
        public string TMbrCode { get; set; }
        public string TMbrTMbTAlias { get; set; }
        public string TMbrName { get; set; }
        public string TMbrName2 { get; set; }
        public Nullable<System.DateTime> TMbrStartDate { get; set; }
        public Nullable<System.DateTime> TMbrEndDate { get; set; }
        public Nullable<short> TMbrFlag1 { get; set; }
        public Nullable<short> TMbrFlag2 { get; set; }
        public Nullable<System.DateTime> TMbrFlag3 { get; set; }
    
        public virtual ICollection<VS4TMemberGroupMB> VS4TMemberGroupMB { get; set; }
    }
}
