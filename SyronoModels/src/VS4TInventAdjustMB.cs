/*
 * Holds one adjustment line keyed by a document number and an int line. It carries balance and
 * adjust quantities in three parallel double sets, decimal amounts, a type, and new-value fields.
 */
using System;

namespace Syrono.Models
{
    public class VS4TInventAdjustMB
    {
        public string TIjMTIjtNo { get; set; }
        public int TIjMLn { get; set; }
        /// <summary>
        /// Quantities are double and amounts are decimal. C# has no implicit conversion between the
        /// two, so arithmetic that mixes them needs an explicit cast.
        /// </summary>
        public Nullable<double> TIjMQuantityBal { get; set; }
        public Nullable<double> TIjMQuantityAdj { get; set; }
        public Nullable<double> TIjMQuantityBal2 { get; set; }
        public Nullable<double> TIjMQuantityAdj2 { get; set; }
        public Nullable<double> TIjMQuantityBal3 { get; set; }
        public Nullable<double> TIjMQuantityAdj3 { get; set; }
        public Nullable<decimal> TIjMAmountAdj { get; set; }
        public Nullable<decimal> TIjMAmountBal { get; set; }
        public Nullable<short> TIjMFlag1 { get; set; }
        public Nullable<short> TIjMFlag2 { get; set; }
        public Nullable<System.DateTime> TIjMFlag3 { get; set; }
        /// <summary>
        /// The New fields are stored separately and no code here derives them from the balance and
        /// adjust fields, so they can disagree.
        /// </summary>
        public Nullable<double> TIjMQuantityNew { get; set; }
        public Nullable<double> TIjMQuantityNew2 { get; set; }
        public Nullable<double> TIjMQuantityNew3 { get; set; }
        public Nullable<short> TIjMType { get; set; }
        public Nullable<decimal> TIjMAmountNew { get; set; }
    }
}
