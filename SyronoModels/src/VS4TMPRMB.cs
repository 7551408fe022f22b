/*
 * Holds one line record as auto-properties with two navigation references, one to its VS4TMPR
 * header and one to a VS4TPosition. Both references start as null, and nothing here syncs them
 * with the string codes TMPMTMPRNo and TMPMTPstCode.
 */
using System;

namespace Syrono.Models
{
    public class VS4TMPRMB
    {
        public string TMPMTMPRNo { get; set; }
        public int TMPMLn { get; set; }
        public string TMPMTPstCode { get; set; }
        public string TMPMPositionCode { get; set; }
        public string TMPMPositionName { get; set; }
        public Nullable<System.DateTime> TMPMRequestDate { get; set; }
        public Nullable<short> TMPMSex { get; set; }
        /// <summary>
        /// Byte limits this value to 0 through 255. Casting an int of 256 to byte in an unchecked
        /// context wraps it to 0.
        /// </summary>
        public Nullable<byte> TMPMTotal { get; set; }
        public Nullable<short> TMPMGet { get; set; }
        public Nullable<short> TMPMMore { get; set; }
        public Nullable<short> TMPMStatus { get; set; }
        public string TMPMNote { get; set; }
        public Nullable<short> TMPMFlag1 { get; set; }
        public Nullable<short> TMPMFlag2 { get; set; }
        public Nullable<System.DateTime> TMPMFlag3 { get; set; }
    
        /// <summary>
        /// Setting this back-reference does not add the line to the header's VS4TMPRMB collection.
        /// </summary>
        public virtual VS4TMPR VS4TMPR { get; set; }
        public virtual VS4TPosition VS4TPosition { get; set; }
    }
}
