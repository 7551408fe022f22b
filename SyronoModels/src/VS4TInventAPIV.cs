/*
 * Pairs a document number and int line with a second document number and int line. Both int lines
 * read 0 when unset, and both strings may be null.
 */
using System;

namespace Syrono.Models
{
    public class VS4TInventAPIV
    {
        public string TIPVTIoMTInvNo { get; set; }
        public int TIPVTIoMLn { get; set; }
        public string TIPVTIPMTIAPNo { get; set; }
        public int TIPVTIPMLn { get; set; }
        public Nullable<short> TIPVFlag1 { get; set; }
        public Nullable<short> TIPVFlag2 { get; set; }
        public Nullable<System.DateTime> TIPVFlag3 { get; set; }
    }
}
