/*
 * Plain data holder for a line keyed by TCmETComNo and TCmELn, with a base, a string rate, an
 * amount, a net payment and an arrear, and no logic tying them together.
 */
using System;

namespace Syrono.Models
{
    public partial class VS4TComEmployee
    {
        public string TCmETComNo { get; set; }
        /// <summary>
        /// TCmELn is a short, so line numbers top out at 32767 and read 0 until assigned.
        /// </summary>
        public short TCmELn { get; set; }
        public string TCmETEmpCode { get; set; }
        public string TCmETPstCode { get; set; }
        public string TCmEPositionAlias { get; set; }
        public string TCmETEmGCode { get; set; }
        public Nullable<decimal> TCmEBase { get; set; }
        public string TCmERate { get; set; }
        public Nullable<decimal> TCmEAmount { get; set; }
        public Nullable<decimal> TCmENetPayment { get; set; }
        public Nullable<decimal> TCmEArrear { get; set; }
        public string TCmENote { get; set; }
        public Nullable<short> TCmEFlag1 { get; set; }
        public Nullable<short> TCmEFlag2 { get; set; }
        public Nullable<System.DateTime> TCmEFlag3 { get; set; }
    }
}
