/*
 * Has the same shape as VS4TChequeRec2IV, a TR2PTCHRNo string with a string and int pair and a
 * bank code. Unlike it, this class declares no navigation property.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TChequeRec2POS
    {
        public string TR2PTCHRNo { get; set; }
        public string TR2PTPPyTPTANo { get; set; }
        public int TR2PTPPyLn { get; set; }
        public string TR2PTBnkCode { get; set; }
        public Nullable<short> TR2PFlag1 { get; set; }
        public Nullable<short> TR2PFlag2 { get; set; }
        public Nullable<System.DateTime> TR2PFlag3 { get; set; }
    }
}
