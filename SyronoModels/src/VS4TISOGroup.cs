/*
 * Holds a group's values and the set of VS4TISO objects tied to it. The constructor fills that set
 * with an empty HashSet, so callers can add to it at once without a null check.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public class VS4TISOGroup
    {
        public VS4TISOGroup()
        {
            this.VS4TISO = new HashSet<VS4TISO>();
        }

        public string TISGCode { get; set; }
        public string TISGName { get; set; }
        public string TISGName2 { get; set; }
        public Nullable<short> TISGFlag1 { get; set; }
        public Nullable<short> TISGFlag2 { get; set; }
        public Nullable<System.DateTime> TISGFlag3 { get; set; }

        /// <summary>
        /// Adding a VS4TISO here leaves that object's VS4TISOGroup property unset, because each
        /// side is assigned on its own.
        /// </summary>
        public virtual ICollection<VS4TISO> VS4TISO { get; set; }
    }
}
