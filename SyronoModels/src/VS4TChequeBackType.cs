/*
 * Holds a code-and-name lookup record with two names, a nullable short TCQBBaseStatus and the flag
 * trio; it has no behaviour or navigation properties.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TChequeBackType
    {
        public string TCQBCode { get; set; }
        public string TCQBName { get; set; }
        public string TCQBName2 { get; set; }
        public Nullable<short> TCQBBaseStatus { get; set; }
        public Nullable<short> TCQBFlag1 { get; set; }
        public Nullable<short> TCQBFlag2 { get; set; }
        public Nullable<System.DateTime> TCQBFlag3 { get; set; }
    }
}
