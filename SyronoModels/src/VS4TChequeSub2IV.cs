/*
 * Links one VS4TChequeSub, named in TS2ITCHSNo and reached through its VS4TChequeSub property, to
 * a row given by TS2ITPIPTIAPNo and the non-nullable int TS2ITPIPLn.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TChequeSub2IV
    {
        public string TS2ITCHSNo { get; set; }
        public string TS2ITPIPTIAPNo { get; set; }
        public int TS2ITPIPLn { get; set; }
        public string TS2ITBnkCode { get; set; }
        public Nullable<short> TS2IFlag1 { get; set; }
        public Nullable<short> TS2IFlag2 { get; set; }
        public Nullable<System.DateTime> TS2IFlag3 { get; set; }
    
        public virtual VS4TChequeSub VS4TChequeSub { get; set; }
    }
}
