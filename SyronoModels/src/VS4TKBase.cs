/*
 * Carries one record of text, date and flag values plus a reference to a VS4TKBaseGroup, and does
 * nothing beyond storing them. TKBsLn is a non-nullable int that starts at 0. The TKBsTKBGCode
 * string and the VS4TKBaseGroup reference are set separately, so assigning one does not update the
 * other.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TKBase
    {
        public string TKBsNo { get; set; }
        public int TKBsLn { get; set; }
        public Nullable<short> TKBsMode { get; set; }
        public string TKBsTKBGCode { get; set; }
        public string TKBsPostBy { get; set; }
        public Nullable<System.DateTime> TKBsDateTime { get; set; }
        public string TKBsReplyEmail { get; set; }
        public string TKBsTitle { get; set; }
        public string TKBsMessage { get; set; }
        public string TKBsSpecialist { get; set; }
        public string TKBsFileLink { get; set; }
        public Nullable<short> TKBsFlag1 { get; set; }
        public Nullable<short> TKBsFlag2 { get; set; }
        public Nullable<System.DateTime> TKBsFlag3 { get; set; }
    
        public virtual VS4TKBaseGroup VS4TKBaseGroup { get; set; }
    }
}
