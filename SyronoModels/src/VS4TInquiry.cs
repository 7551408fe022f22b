/*
 * Holds a coded item that sits under one VS4TInquiryGroup and owns a set of VS4TInquiryChoice
 * rows. TIQRTIQGCode carries the group code as a string beside the group reference, and a template
 * string is stored as given.
 */
using System;
using System.Collections.Generic;

namespace Syrono.Models
{
    public class VS4TInquiry
    {
        /// <summary>
        /// The child set begins empty, so enumerating a new instance yields nothing rather than
        /// throwing.
        /// </summary>
        public VS4TInquiry()
        {
            this.VS4TInquiryChoice = new HashSet<VS4TInquiryChoice>();
        }
    
        public string TIQRCode { get; set; }
        public string TIQRName { get; set; }
        public string TIQRName2 { get; set; }
        public string TIQRTIQGCode { get; set; }
        public Nullable<short> TIQRFlag1 { get; set; }
        public Nullable<short> TIQRFlag2 { get; set; }
        public Nullable<System.DateTime> TIQRFlag3 { get; set; }
        public string TIQRTemplate { get; set; }
    
        public virtual ICollection<VS4TInquiryChoice> VS4TInquiryChoice { get; set; }
        public virtual VS4TInquiryGroup VS4TInquiryGroup { get; set; }
    }
}
