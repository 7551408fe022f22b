/*
 * Links one VS4TChequeSub, named in TS2PTCHSNo and reached through its VS4TChequeSub property, to
 * a row given by TS2PTPVPTAPVNo and the non-nullable int TS2PTPVPLn.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TChequeSub2PV
    {
        public string TS2PTCHSNo { get; set; }
        public string TS2PTPVPTAPVNo { get; set; }
        public int TS2PTPVPLn { get; set; }
        public string TS2PTBnkCode { get; set; }
        public Nullable<short> TS2PFlag1 { get; set; }
        public Nullable<short> TS2PFlag2 { get; set; }
        public Nullable<System.DateTime> TS2PFlag3 { get; set; }
    
        public virtual VS4TChequeSub VS4TChequeSub { get; set; }
    }
}
