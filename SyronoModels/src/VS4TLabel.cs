/*
 * Plain holder for a code, two names and three flags, with no logic. TLblFlag3 is a DateTime?,
 * while TLblFlag1 and TLblFlag2 are short?.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TLabel
    {
        public string TLblCode { get; set; }
        public string TLblName { get; set; }
        public string TLblName2 { get; set; }
        public Nullable<short> TLblFlag1 { get; set; }
        public Nullable<short> TLblFlag2 { get; set; }
        public Nullable<System.DateTime> TLblFlag3 { get; set; }
    }
}
