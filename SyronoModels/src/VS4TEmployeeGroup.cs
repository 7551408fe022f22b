/*
 * Holds a code, a name and flags plus a collection of VS4TEmployeeGrpMB objects. The constructor
 * starts that collection as an empty HashSet, so items can be added at once without a null check.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public partial class VS4TEmployeeGroup
    {
        public VS4TEmployeeGroup()
        {
            this.VS4TEmployeeGrpMB = new HashSet<VS4TEmployeeGrpMB>();
        }
    
        public string TEmGCode { get; set; }
        public string TEmGName { get; set; }
        public Nullable<short> TEmGFlag1 { get; set; }
        public Nullable<short> TEmGFlag2 { get; set; }
        public Nullable<System.DateTime> TEmGFlag3 { get; set; }
    
        public virtual ICollection<VS4TEmployeeGrpMB> VS4TEmployeeGrpMB { get; set; }
    }
}
