/*
 * Holds one flat record of get/set properties and a collection of VS4TEmpHisPunish objects. The
 * constructor creates that collection empty, so it is not null on a new instance.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public partial class VS4TEmpPunish
    {
        public VS4TEmpPunish()
        {
            this.VS4TEmpHisPunish = new HashSet<VS4TEmpHisPunish>();
        }
    
        public string TEPNCode { get; set; }
        public string TEPNTAmyCode { get; set; }
        public string TEPNName { get; set; }
        public string TEPNName2 { get; set; }
        public Nullable<short> TEPNFlag1 { get; set; }
        public Nullable<short> TEPNFlag2 { get; set; }
        public Nullable<System.DateTime> TEPNFlag3 { get; set; }
    
        public virtual ICollection<VS4TEmpHisPunish> VS4TEmpHisPunish { get; set; }
    }
}
