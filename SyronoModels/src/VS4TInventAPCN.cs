/*
 * Links line TIPITInMLn of one numbered document to line TIPITPCMLn of another. Each side is a
 * string number plus a non-nullable int line that defaults to 0.
 */
using System;

namespace Syrono.Models
{
    public class VS4TInventAPCN
    {
        public string TIPITInMTInvNo { get; set; }
        public int TIPITInMLn { get; set; }
        public string TIPITPCMTPCNNo { get; set; }
        public int TIPITPCMLn { get; set; }
        public Nullable<short> TIPIFlag1 { get; set; }
        public Nullable<short> TIPIFlag2 { get; set; }
        public Nullable<System.DateTime> TIPIFlag3 { get; set; }
    }
}
