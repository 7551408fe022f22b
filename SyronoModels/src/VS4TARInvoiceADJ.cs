/*
 * Holds one VS4TARInvoiceADJ record of nullable values: decimal totals, arrears and net payments,
 * double quantities, string references and the flag trio. No value is worked out from another
 * inside the class.
 */
using System;
namespace Syrono.Models
{
    public partial class VS4TARInvoiceADJ
    {
        public string TIvANo { get; set; }
        public Nullable<short> TIvAType { get; set; }
        public Nullable<decimal> TIvAIVTotal { get; set; }
        public Nullable<decimal> TIvACNTotal { get; set; }
        public Nullable<decimal> TIvADBTotal { get; set; }
        /// <summary>
        /// These two quantities are double while the totals around them are decimal. Any product or
        /// sum across the two types needs an explicit cast, which throws OverflowException for NaN
        /// or infinity.
        /// </summary>
        public Nullable<double> TIvANetQuantity { get; set; }
        public Nullable<double> TIvAPayQuantity { get; set; }
        public string TIvARefCN { get; set; }
        public string TIvARefDB { get; set; }
        public string TIvARefPayment { get; set; }
        public Nullable<decimal> TIvATotalArrear { get; set; }
        public Nullable<decimal> TIvAIVArrear { get; set; }
        public Nullable<decimal> TIvACNArrear { get; set; }
        public Nullable<decimal> TIvADBArrear { get; set; }
        public Nullable<decimal> TIvAIVNetPayment { get; set; }
        public Nullable<decimal> TIvACNNetPayment { get; set; }
        public Nullable<decimal> TIvADBNetPayment { get; set; }
        public Nullable<short> TIvAFlag1 { get; set; }
        public Nullable<short> TIvAFlag2 { get; set; }
        public Nullable<System.DateTime> TIvAFlag3 { get; set; }
    }
}
