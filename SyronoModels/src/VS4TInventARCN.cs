/*
 * Joins line TIRCTInMLn of one document to line TIRCTRCMLn of another, using two string numbers
 * and two non-nullable int lines.
 */
using System;

namespace Syrono.Models
{
    public class VS4TInventARCN
    {
        public string TIRCTInMTInvNo { get; set; }
        public int TIRCTInMLn { get; set; }
        public string TIRCTRCMTRCNNo { get; set; }
        public int TIRCTRCMLn { get; set; }
        public Nullable<short> TIRCFlag1 { get; set; }
        public Nullable<short> TIRCFlag2 { get; set; }
        public Nullable<System.DateTime> TIRCFlag3 { get; set; }
    }
}
