/*
 * Holds a coded group with two names and a type, and owns a set of VS4TInquiry rows. Each row also
 * has its own VS4TInquiryGroup reference, and adding a row to this set does not set that
 * reference.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public class VS4TInquiryGroup
    {
        /// <summary>
        /// The set starts empty, so it can be filled straight after construction.
        /// </summary>
        public VS4TInquiryGroup()
        {
            this.VS4TInquiry = new HashSet<VS4TInquiry>();
        }
    
        public string TIQGCode { get; set; }
        public string TIQGName { get; set; }
        public string TIQGName2 { get; set; }
        public Nullable<short> TIQGFlag1 { get; set; }
        public Nullable<short> TIQGFlag2 { get; set; }
        public Nullable<System.DateTime> TIQGFlag3 { get; set; }
        public Nullable<short> TIQGType { get; set; }
    
        public virtual ICollection<VS4TInquiry> VS4TInquiry { get; set; }
    }
}
