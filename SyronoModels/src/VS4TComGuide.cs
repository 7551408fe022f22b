/*
 * Plain data holder shaped like VS4TComEmployee under TCGi names: a short line number, a base, a
 * string rate, an amount, a net payment and an arrear, with no computation between them.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TComGuide
    {
        public string TCGiTComNo { get; set; }
        public short TCGiLn { get; set; }
        public string TCGiTAPNCode { get; set; }
        public Nullable<decimal> TCGiBase { get; set; }
        public string TCGiRate { get; set; }
        public Nullable<decimal> TCGiAmount { get; set; }
        public Nullable<decimal> TCGiNetPayment { get; set; }
        public Nullable<decimal> TCGiArrear { get; set; }
        public string TCGiNote { get; set; }
        public Nullable<short> TCGiFlag1 { get; set; }
        public Nullable<short> TCGiFlag2 { get; set; }
        public Nullable<System.DateTime> TCGiFlag3 { get; set; }
    }
}
